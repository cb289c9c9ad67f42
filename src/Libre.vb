' Lets the user choose a free aircraft by type, check a route between two airports, and book it as
' a free flight. Loading the form, or changing the type in ComboBox1, picks the aircraft: one the
' user owns, chosen in ComboBox2, otherwise one rentable aircraft picked at random. The choice
' ends up in the shared FlotaID. Button1 copies the flight fields into shared variables, looks up
' both airports, and computes distance and time from the aircraft's speed. Button2 is shown only
' once both airports are found; it writes the reservation and opens the Reserva panel.
Imports MySqlConnector
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Linq
Imports System.Data
Imports System.IO.File
Imports System.Net.Mail

Public Class Libre
    ''' <summary>
    ''' Number of free aircraft of the selected type owned by UserID; when it is above zero the
    ''' owned list is used instead of a rental.
    ''' </summary>
    Dim ContarComprados As Integer
    ''' <summary>
    ''' One connection shared by every adapter on the form; DataAdapter.Fill opens and closes it
    ''' around each query when it starts closed.
    ''' </summary>
    Dim connection As New MySqlConnection(cadenaConexion)
    Private Sub Libre_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Dim da As New MySqlDataAdapter("SELECT icao FROM flota WHERE reservado = 0 and hangar = 0 group by icao order by icao ASC", connection)
        Dim dt As New DataTable

        da.Fill(dt)

        ComboBox1.DataSource = dt
        ComboBox1.ValueMember = "icao"
        ComboBox1.DisplayMember = "icao"
        ' With no free aircraft the list is empty and Icao is Nothing.
        Icao = ComboBox1.SelectedValue?.ToString

        ' A free aircraft means reservado = 0 and hangar = 0, the same filter that fills
        ' ComboBox1.
        ContarComprados = MysqlLeerInt("SELECT COUNT(*) as contar from flota WHERE icao = '" & Icao & "' and propiedad = " & UserID & " and reservado = 0 and hangar = 0")

        If ContarComprados > 0 Then


            ComboBox2.Visible = True

            Dim da2 As New MySqlDataAdapter("SELECT id,matricula FROM flota WHERE reservado = 0 and hangar = 0 and propiedad = " & UserID & " and icao = '" & Icao & "' order by matricula ASC", connection)
            Dim dt2 As New DataTable

            da2.Fill(dt2)

            ComboBox2.DataSource = dt2
            ComboBox2.DisplayMember = "matricula"
            ComboBox2.ValueMember = "id"
            ' FlotaID starts at the first row, the lowest registration, which is also the first
            ' item ComboBox2 shows.
            FlotaID = dt2(0)(0).ToString
            Label1.Visible = False


        Else 'no hay potenciales

            ' With no owned aircraft, count the free rentable ones of this type; when that count
            ' is zero, the aircraft is cleared below.
            If MysqlLeerInt("SELECT COUNT(id) from flota WHERE  icao = '" & Icao & "' and hangar = 0 and reservado = 0 and disponible_alquiler = 1 ORDER BY RAND() LIMIT 1") > 0 Then

                ComboBox2.Visible = False
                ' ORDER BY RAND() LIMIT 1 picks a single rentable aircraft at random, so reloading
                ' the form can offer a different one. Its registration is shown in Label1, since
                ' no choice is given.
                Dim da2 As New MySqlDataAdapter("SELECT id,matricula from flota WHERE icao = '" & Icao & "' and hangar = 0 and reservado = 0 and disponible_alquiler = 1 ORDER BY RAND() LIMIT 1", connection)
                Dim dt2 As New DataTable

                da2.Fill(dt2)
                FlotaID = dt2(0)(0).ToString
                Label1.Visible = True
                Label1.Text = dt2(0)(1).ToString
                Panel1.Visible = True


            Else

                ' FlotaID = 0 marks that no aircraft is selected; the route panel is hidden so no
                ' flight can be set up.
                FlotaID = 0
                Label1.Visible = True
                Label1.Text = "No hay aeronave disponible"
                Panel1.Visible = False

            End If

        End If


    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        ' Repeats the load-time choice for the newly selected type, and also shows Label3 next to
        ' the owned list.
        Icao = ComboBox1.SelectedValue.ToString
        ContarComprados = MysqlLeerInt("SELECT COUNT(*) as contar from flota WHERE icao = '" & Icao & "' and propiedad = " & UserID & " and reservado = 0 and hangar = 0")

        If ContarComprados > 0 Then


            ComboBox2.Visible = True
            Label3.Visible = True

            Dim da2 As New MySqlDataAdapter("SELECT id,matricula FROM flota WHERE reservado = 0 and hangar = 0 and propiedad = " & UserID & " and icao = '" & Icao & "' order by matricula ASC", connection)
            Dim dt2 As New DataTable

            da2.Fill(dt2)

            ComboBox2.DataSource = dt2
            ComboBox2.DisplayMember = "matricula"
            ComboBox2.ValueMember = "id"
            FlotaID = dt2(0)(0).ToString
            Label1.Visible = False

        Else 'no hay potenciales

            If MysqlLeerInt("SELECT COUNT(id) from flota WHERE  icao = '" & Icao & "' and hangar = 0 and reservado = 0 and disponible_alquiler = 1 ORDER BY RAND() LIMIT 1") > 0 Then

                ComboBox2.Visible = False

                Dim da2 As New MySqlDataAdapter("SELECT id,matricula from flota WHERE icao = '" & Icao & "' and hangar = 0 and reservado = 0 and disponible_alquiler = 1 ORDER BY RAND() LIMIT 1", connection)
                Dim dt2 As New DataTable

                da2.Fill(dt2)
                FlotaID = dt2(0)(0).ToString
                Label1.Visible = True
                Label1.Text = dt2(0)(1).ToString
                Panel1.Visible = True

            Else

                FlotaID = 0
                Label1.Visible = True
                Label1.Text = "No hay aeronave disponible"
                Panel1.Visible = False

            End If

        End If

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged

        ' Picking a different owned aircraft replaces FlotaID and reveals the panel and button
        ' used to check the route.
        FlotaID = ComboBox2.SelectedValue.ToString

        Panel1.Visible = True

        Button1.Visible = True

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Each field is copied into its shared variable and written back to its box. Origin,
        ' destination and route are upper-cased first, so the boxes show the form that the lookups
        ' use.
        Combustible = TextBoxCombustible.Text
        TextBoxCombustible.Text = Combustible

        Origen = TextBoxOrigen.Text.ToUpper

        Destino = TextBoxDestino.Text.ToUpper

        Ruta = TextBoxRuta.Text.ToUpper
        TextBoxRuta.Text = Ruta

        Altitud = TextBoxAltitud.Text
        TextBoxAltitud.Text = Altitud

        ' Runs for the selected aircraft before the airports are checked, so it runs even when an
        ' airport is not found.
        BuscarPayload(FlotaID)

        Dim comprobado_origen As Boolean
        Dim comprobado_destino As Boolean

        Dim A_origen_lat As Double
        Dim A_origen_long As Double
        Dim A_destino_lat As Double
        Dim A_destino_long As Double

        ' Each airport is checked separately. Only the first matching row is read: municipality
        ' and IATA code for the label, then the coordinates and the country code.
        If ComprobarIcao(Origen) = True Then

            Dim da As New MySqlDataAdapter("SELECT municipality,iata_code,latitude_deg,longitude_deg,iso_country FROM airports WHERE ident = @ident", connection)
            da.SelectCommand.Parameters.AddWithValue("@ident", Origen)
            Dim dt As New DataTable

            da.Fill(dt)

            LabelOrigen.Visible = True
            LabelOrigen.Text = dt(0)(0).ToString & " / " & dt(0)(1).ToString
            A_origen_lat = dt(0)(2)
            A_origen_long = dt(0)(3)
            BandOr = dt(0)(4).ToString
            comprobado_origen = True
        Else


            LabelOrigen.Visible = True
            LabelOrigen.Text = "Error: El aeropuerto no exite"

        End If

        If ComprobarIcao(Destino) = True Then

            Dim da2 As New MySqlDataAdapter("SELECT municipality,iata_code,latitude_deg,longitude_deg,iso_country FROM airports WHERE ident = @ident", connection)
            da2.SelectCommand.Parameters.AddWithValue("@ident", Destino)
            Dim dt2 As New DataTable

            da2.Fill(dt2)

            LabelDestino.Visible = True
            LabelDestino.Text = dt2(0)(0).ToString & " / " & dt2(0)(1).ToString
            A_destino_lat = dt2(0)(2)
            A_destino_long = dt2(0)(3)
            BanDes = dt2(0)(4).ToString
            comprobado_destino = True
        Else

            LabelDestino.Visible = True
            LabelDestino.Text = "Error: El aeropuerto no exite"

        End If

        ' Button2 is hidden on every check and shown again only when both airports are found, so a
        ' failed recheck blocks booking.
        Button2.Visible = False
        If comprobado_origen And comprobado_destino = True Then

            Button2.Visible = True

            TextBoxOrigen.Text = Origen
            TextBoxDestino.Text = Destino

            Dim AvionesOpID As String


            ' Cruise speed comes through two lookups: the aircraft's aviones_op_id row in flota,
            ' then that row's tas in aviones_op.
            Dim da23 As New MySqlDataAdapter("SELECT aviones_op_id FROM flota WHERE id = " & FlotaID, connection)
            Dim dt23 As New DataTable

            da23.Fill(dt23)

            AvionesOpID = dt23(0)(0).ToString

            Dim da24 As New MySqlDataAdapter("SELECT tas FROM aviones_op WHERE id = " & AvionesOpID, connection)
            Dim dt24 As New DataTable

            da24.Fill(dt24)

            Velocidad = dt24(0)(0).ToString

            LabelDistancia.Visible = True
            ' Distance is computed with unit code "N" and rounded to a whole number. That number
            ' and the speed are passed to Tiempo for the flight time.
            DistanciaMillas = Math.Round(distance(A_origen_lat, A_origen_long, A_destino_lat, A_destino_long, "N")).ToString

            Dim TiempoVuelo As String

            TiempoVuelo = Tiempo(Velocidad, DistanciaMillas)


            LabelDistancia.Text = DistanciaMillas & " Millas - " & TiempoVuelo & " Horas"

            ' Values under 1000 are read as a flight level and get two zeros appended, so "350"
            ' becomes "35000". Values of 1000 or more stay as typed, so pressing Comprobar again
            ' does not append twice; an empty altitude stays empty.
            Dim MenorAlt As Integer
            If Integer.TryParse(Altitud, MenorAlt) AndAlso MenorAlt < 1000 Then

                Altitud = Altitud & "00"
                TextBoxAltitud.Text = Altitud
            End If
        End If

    End Sub

    Private Sub TextBoxAltitud_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxAltitud.KeyPress
        ' Digits and control keys such as Backspace pass through; any other key is dropped and
        ' triggers an error box.
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            MessageBox.Show("Sólo Números", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    Private Sub TextBoxCombustible_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxCombustible.KeyPress
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            MessageBox.Show("Sólo Números", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Any exception in the booking steps shows a single "missing data" message and leaves the form
    ''' open.
    ''' </summary>
    Protected Overridable Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            ' The flight number pads the user ID to two digits: user 7 gives a number ending in
            ' 07L, user 12 one ending in 12L.
            Dim NumUsuario As Integer = CInt(UserID)

            If NumUsuario < 10 Then

                N_vuelo = "GALROTIA0" & UserID & "L"

            End If

            If NumUsuario >= 10 Then

                N_vuelo = "GALROTIA" & UserID & "L"

            End If

            Alternativo = BuscarAlternativo(Destino)

            ' CI is fixed at "45" for every free flight, and Libre1 marks the booking as free
            ' before it is written.
            CI = "45"

            Libre1 = True

            ' The reservation is inserted before FunInicio runs and before the Reserva panel
            ' opens; the form closes only after all of these succeed.
            InsertarReserva("libre")

            FunInicio()

            AbrirPanel(Of Reserva)()

            Me.Close()
        Catch ex As Exception

            MessageBox.Show("Faltan datos que insertar")

        End Try

    End Sub
End Class
