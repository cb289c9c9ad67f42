''' <summary>
''' The tour list of Tour, whose click sets TourID and opens TourSimbrief2, the leg booked through the planning page.
''' </summary>
Public Class TourSimbrief
    Inherits Tour

    Protected Overrides Sub DataGridView1_Click(sender As Object, e As EventArgs)
        TourID = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString
        AbrirPanel(Of TourSimbrief2)()
        Me.Close()
    End Sub
End Class
