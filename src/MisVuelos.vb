' Loads up to twenty pireps rows for UserID into a read-only grid when the form loads, and hides
' the grid when no rows come back. A cell click stores that row's first column in the shared
' VueloID, then opens MisVuelos2.
Imports MySqlConnector

Public Class MisVuelos
    Private connection As New MySqlConnection(cadenaConexion)
    Dim contarVuelos As Boolean

    ''' <summary>
    ''' Sorted by time, newest first, and capped at 20 rows; id stays in column 0, which the click
    ''' handler reads.
    ''' </summary>
    Dim adapter2 As New MySqlDataAdapter("SELECT id,fecha,n_vuelo as vuelo,aeronave,origen,destino from pireps WHERE userID = @userID order by time DESC limit 20", connection)
    Dim table2 As New DataTable()

    Private Sub MisVuelos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Parameters are cleared first so that reloading does not leave a duplicate @userID.
        adapter2.SelectCommand.Parameters.Clear()
        adapter2.SelectCommand.Parameters.AddWithValue("@userID", UserID)
        table2.Rows.Clear()
        adapter2.Fill(table2)

        If table2.Rows.Count > 0 Then

            DataGridView1.ClearSelection()
            DataGridView1.Visible = True
            DataGridView1.DataSource = table2
            DataGridView1.ColumnHeadersVisible = True
            DataGridView1.RowHeadersVisible = False
            DataGridView1.AllowUserToAddRows = False
            DataGridView1.AllowUserToDeleteRows = False
            DataGridView1.ReadOnly = True
            connection.Close()
        Else
            DataGridView1.Visible = False

        End If

    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' VueloID is set from the clicked row before the details panel opens; a click on the
        ' column headers (row -1) or below the rows opens nothing.
        If e.RowIndex < 0 Then Exit Sub
        VueloID = DataGridView1.Rows.Item(e.RowIndex).Cells(0).Value.ToString()
        AbrirPanel(Of MisVuelos2)()
    End Sub
End Class
