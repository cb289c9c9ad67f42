''' <summary>
''' The airline's events; a click sets EventosID and opens EventoSimbrief2 for it.
''' </summary>
Public Class EventoSimbrief
    Private Sub EventoSimbrief_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridView1.DataSource = Consultar("SELECT id,nombre FROM eventos ORDER BY id DESC")
    End Sub

    Private Sub DataGridView1_Click(sender As Object, e As EventArgs) Handles DataGridView1.Click
        ' With no events the grid is empty and there is nothing to open.
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        EventosID = DataGridView1.CurrentRow.Cells(0).Value.ToString
        AbrirPanel(Of EventoSimbrief2)()
        Me.Close()
    End Sub
End Class
