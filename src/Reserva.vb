Imports MySqlConnector

''' <summary>
''' The pilot's booking, as reserva holds it.
''' </summary>
Public Class Reserva
    Private Sub Reserva_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim fila = Consultar("SELECT n_vuelo,origen,destino,alternativo,aeronave,matricula,ruta,altitud,combustible,pdf FROM reserva WHERE userID = @userID",
                             New MySqlParameter("@userID", UserID))(0).ItemArray
        ' A booking made through the planning page reaches Mi Simbrief from here, without FunInicio.
        Pdf = fila(9).ToString
        Label1.Text = String.Format("Vuelo: {0}" & vbCrLf & "Origen: {1}" & vbCrLf & "Destino: {2}" & vbCrLf & "Alternativo: {3}" & vbCrLf &
                                    "Aeronave: {4}  {5}" & vbCrLf & "Ruta: {6}" & vbCrLf & "Altitud: {7}" & vbCrLf & "Combustible: {8}", fila)
    End Sub
End Class
