Imports MySqlConnector

''' <summary>
''' The event flight booked by hand, as Libre is to LibreSimbrief: the pilot picks the event, then
''' Libre's aircraft, airports and Comprobar; Reservar books it under the event's flight number.
''' </summary>
Public Class Evento
    Private Sub Evento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBoxEvento.DisplayMember = "nombre"
        ComboBoxEvento.ValueMember = "id"
        ComboBoxEvento.DataSource = Consultar("SELECT id,nombre FROM eventos ORDER BY id DESC")
    End Sub

    Private Sub ComboBoxEvento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxEvento.SelectedIndexChanged
        EventosID = ComboBoxEvento.SelectedValue?.ToString
    End Sub

    ''' <summary>
    ''' The flight number is the one EventoSimbrief2 builds: user 7 gives GALROTIA07E.
    ''' </summary>
    Protected Overrides Sub Button2_Click(sender As Object, e As EventArgs)
        Try
            N_vuelo = "GALROTIA" & If(CInt(UserID) < 10, "0", "") & UserID & "E"
            Alternativo = BuscarAlternativo(Destino)
            CI = "45"
            InsertarReserva("evento")
            FunInicio()
            AbrirPanel(Of Reserva)()
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Faltan datos que insertar")
        End Try
    End Sub
End Class
