Imports MySqlConnector

''' <summary>
''' Queries on cadenaConexion that open and close their own connection.
''' </summary>
Public Module MYSQL
    Public Function Consultar(sql As String, ParamArray parametros() As MySqlParameter) As DataTable
        Using adaptador As New MySqlDataAdapter(sql, cadenaConexion)
            adaptador.SelectCommand.Parameters.AddRange(parametros)
            Dim tabla As New DataTable
            adaptador.Fill(tabla)
            Return tabla
        End Using
    End Function

    ''' <summary>The first value of a query, such as a COUNT.</summary>
    Public Function MysqlLeerInt(sql As String, ParamArray parametros() As MySqlParameter) As Integer
        Return Convert.ToInt32(Consultar(sql, parametros)(0)(0))
    End Function

    ''' <summary>Runs an UPDATE or INSERT.</summary>
    Public Sub Actualizar(sql As String, ParamArray parametros() As MySqlParameter)
        Using conexion As New MySqlConnection(cadenaConexion), comando As New MySqlCommand(sql, conexion)
            comando.Parameters.AddRange(parametros)
            conexion.Open()
            comando.ExecuteNonQuery()
        End Using
    End Sub
End Module
