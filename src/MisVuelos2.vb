Imports MySqlConnector

''' <summary>
''' The details of the pirep clicked in MisVuelos (VueloID).
''' </summary>
Public Class MisVuelos2
    Private Sub MisVuelos2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = String.Format("Fecha: {0:d}" & vbCrLf & "Vuelo: {1}" & vbCrLf & "Aeronave: {2}" & vbCrLf & "Origen: {3}" & vbCrLf & "Destino: {4}",
            Consultar("SELECT fecha,n_vuelo,aeronave,origen,destino FROM pireps WHERE id = @id", New MySqlParameter("@id", VueloID))(0).ItemArray)
    End Sub
End Class
