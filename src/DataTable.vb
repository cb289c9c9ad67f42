''' <summary>
''' The forms read query results as table(row)(column): this default property gives them the row.
''' </summary>
Public Class DataTable
    Inherits System.Data.DataTable

    Default Public ReadOnly Property Item(fila As Integer) As DataRow
        Get
            Return Rows(fila)
        End Get
    End Property
End Class
