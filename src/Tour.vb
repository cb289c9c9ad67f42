' Lists the tours in tours_galrotia that the current user has no tours_liq row for, newest id
' first. Clicking a row stores its id in the shared TourID, opens Tour2 and closes this form.
Imports MySqlConnector

Public Class Tour
    Private connection As New MySqlConnection(cadenaConexion)

    Private Sub Tour_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The grid is made visible only when at least one unsettled tour exists.
        If MysqlLeerInt($"SELECT COUNT(*) from tours_galrotia WHERE id NOT IN(SELECT toursID from tours_liq WHERE userID = {UserID}) order by id DESC") > 0 Then DataGridView1.Visible = True
        Dim DB As New MySqlDataAdapter("SELECT id,nombre from tours_galrotia WHERE id NOT IN(SELECT toursID from tours_liq WHERE userID = @userID) order by id DESC", connection)
        DB.SelectCommand.Parameters.AddWithValue("@userID", UserID)
        Dim DT As New DataTable
        DT.Rows.Clear()
        DB.Fill(DT)
        ' On an empty result the grid stays unbound and TourID keeps its previous value.
        If DT.Rows.Count > 0 Then
            DataGridView1.DataSource = DT
            DataGridView1.ColumnHeadersVisible = False
            DataGridView1.RowHeadersVisible = False
            DataGridView1.AllowUserToAddRows = False
            DataGridView1.AllowUserToDeleteRows = False
            DataGridView1.ReadOnly = True
            ' Presets TourID from the current row once the grid is bound.
            TourID = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("id").Value.ToString
        End If
    End Sub

    Protected Overridable Sub DataGridView1_Click(sender As Object, e As EventArgs) Handles DataGridView1.Click
        ' Cells(0) is the id because the query selects id before nombre.
        TourID = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString
        AbrirPanel(Of Tour2)()
        Me.Close()
    End Sub
End Class
