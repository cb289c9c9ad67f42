Imports MySqlConnector

Public Class MiAeropuerto

    Dim connection As New MySqlConnection(cadenaConexion)
    Private Sub MiAeropuerto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label2.Text = MiAeropuerto1
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Upper-casing means the same code is looked up and stored.
        Dim icao As String = TextBox1.Text.ToUpper()

        If ComprobarIcao(icao) = True Then

            Label4.Visible = False

            Dim adapterLatLonOrigen = New MySqlDataAdapter("SELECT latitude_deg,longitude_deg FROM airports WHERE ident = @ident", connection)
            adapterLatLonOrigen.SelectCommand.Parameters.AddWithValue("@ident", MiAeropuerto1)
            Dim tableLatLonOrigen = New DataTable()
            adapterLatLonOrigen.Fill(tableLatLonOrigen)

            ' The query must return a row; an empty table makes this indexing throw.
            Dim latitudOrigen As Double = tableLatLonOrigen(0)(0)
            Dim longitudOrigen As Double = tableLatLonOrigen(0)(1)


            Dim adapterLatLonDestino = New MySqlDataAdapter("SELECT latitude_deg,longitude_deg FROM airports WHERE ident = @ident", connection)
            adapterLatLonDestino.SelectCommand.Parameters.AddWithValue("@ident", icao)
            Dim tableLatLonDestino = New DataTable()
            adapterLatLonDestino.Fill(tableLatLonDestino)

            Dim latitudDestino As Double = tableLatLonDestino(0)(0)
            Dim longitudDestino As Double = tableLatLonDestino(0)(1)

            Dim distancia As Double = Math.Round(distance(latitudOrigen, longitudOrigen, latitudDestino, longitudDestino, "N"c))

            MYSQL.Actualizar("UPDATE user set situacion ='" & MySqlHelper.EscapeString(icao) & "' WHERE id=" & UserID)
            Label2.Text = icao
            TextBox1.Text = ""

            Dim pagoCombustibleKilo As Double = 0.1
            ' The sign makes the fuel cost a debit: 250 NM × 0.1 = 25, stored as -25.
            Dim totalCombustible As Double = Math.Round(distancia * pagoCombustibleKilo * -1)
            ' MiAeropuerto1 still holds the previous airport here; it takes the new one once the
            ' entry is stored, so Carrera and CarreraSimbrief open at the new airport.
            Dim concepto = "Traslado de " & MiAeropuerto1 & " a " & icao & " - " & distancia.ToString & " Millas  " & totalCombustible.ToString
            Dim timereport As String = TimeUTC()
            MYSQL.Actualizar("INSERT INTO cuentas (userID,timereport,valor,concepto) VALUES (" & UserID & "," & timereport & "," & totalCombustible & ",'" & MySqlHelper.EscapeString(concepto) & "')")
            MiAeropuerto1 = icao
            Label5.Visible = True
            Label5.Text = concepto
        Else
            ' An invalid code keeps this screen, and its flag, until a valid one is entered.
            Label4.Visible = True
            Exit Sub
        End If

        ' This runs once the airport has changed. Each flag is cleared before its panel opens, so a
        ' later open of this screen does not redirect again.
        If DeCarrera = True Then
            DeCarrera = False
            AbrirPanel(Of Carrera)()
            Me.Close()
        End If
        If DeCarreraSimbrief = True Then
            DeCarreraSimbrief = False
            AbrirPanel(Of CarreraSimbrief)()
            Me.Close()
        End If
    End Sub
End Class
