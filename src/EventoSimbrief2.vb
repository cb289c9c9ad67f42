' Lets the user pick an aircraft type and airframe, check a route between two airport codes, and
' then open an external flight-planning page for an event. Load and ComboBox1_SelectedIndexChanged
' fill the type list and choose an aircraft, either one of the user's own or a random rentable
' one, and store its id in the shared FlotaID. Button1_Click resolves both airports, shows
' distance and flight time, and only then reveals Button2. Button2_Click builds the planning link
' from the chosen aircraft, opens it and starts Timer1, which polls the reserva table and hands
' over to the Reserva panel once a row for the user appears.
Imports System
Imports System.Linq
Imports MySqlConnector

Public Class EventoSimbrief2
    Dim Icao As String
    Dim ContarComprados As Integer
    Dim origen As String
    Dim destino As String

    ''' <summary>
    ''' One connection serves every query in the form. Data adapters open and close it themselves
    ''' when it is closed, and LeerEntero puts it back in whatever state it found it.
    ''' </summary>
    Dim connection As New MySqlConnection(cadenaConexion)

    Private Sub EventoSimbrief2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Lists each aircraft type once, and only types with at least one airframe that is neither
        ' reserved nor in the hangar.
        Dim adaptador = New MySqlDataAdapter("SELECT icao FROM flota WHERE reservado = 0 and hangar = 0 group by icao order by icao ASC", connection)
        Dim tabla As DataTable = New DataTable()
        adaptador.Fill(tabla)

        ComboBox1.DataSource = tabla
        ComboBox1.ValueMember = "icao"
        ComboBox1.DisplayMember = "icao"
        ' Binding selects the first row, so Icao starts as the alphabetically first free type; with
        ' none, Icao is Nothing and no aircraft is found.
        Icao = ComboBox1.SelectedValue?.ToString()

        ' Counts the user's own free airframes of the selected type; a nonzero count lets them
        ' choose among them, otherwise a rental is looked for.
        ContarComprados = LeerEntero("SELECT COUNT(*) as contar from flota WHERE icao = @icao and propiedad = @userID and reservado = 0 and hangar = 0", New MySqlParameter("@icao", Icao), New MySqlParameter("@userID", UserID))
        If ContarComprados > 0 Then
            ComboBox2.Visible = True
            Dim adaptador1 = New MySqlDataAdapter("SELECT id,matricula FROM flota WHERE reservado = 0 and hangar = 0 and propiedad = @userID and icao = @icao order by matricula ASC", connection)
            adaptador1.SelectCommand.Parameters.AddWithValue("@userID", UserID)
            adaptador1.SelectCommand.Parameters.AddWithValue("@icao", Icao)
            Dim tabla1 As DataTable = New DataTable()
            adaptador1.Fill(tabla1)
            ComboBox2.DataSource = tabla1
            ComboBox2.DisplayMember = "matricula"
            ComboBox2.ValueMember = "id"
            ' Defaults FlotaID to the first registration in the list, so a route can be planned
            ' without touching ComboBox2; the positive count above means row 0 exists.
            FlotaID = tabla1(0)(0).ToString
            Panel1.Visible = True
            Label1.Visible = False

        Else

            ' The count query returns a single row, so its ORDER BY and LIMIT do not cap it; the
            ' result is the number of free rentable airframes of the type.
            If LeerEntero("SELECT COUNT(id) from flota WHERE  icao = @icao and hangar = 0 and reservado = 0 and disponible_alquiler = 1 ORDER BY RAND() LIMIT 1", New MySqlParameter("@icao", Icao)) > 0 Then
                ComboBox2.Visible = False
                ' Picks one rentable airframe at random, so reopening the form or reselecting the
                ' type can offer a different registration; the user sees it in Label1 but cannot
                ' choose another.
                Dim adaptador2 = New MySqlDataAdapter("SELECT id,matricula from flota WHERE icao = @icao and hangar = 0 and reservado = 0 and disponible_alquiler = 1 ORDER BY RAND() LIMIT 1", connection)
                adaptador2.SelectCommand.Parameters.AddWithValue("@icao", Icao)
                Dim tabla2 As DataTable = New DataTable()
                adaptador2.Fill(tabla2)
                FlotaID = tabla2(0)(0).ToString
                Label1.Visible = True
                Label1.Text = tabla2(0)(1).ToString
                Panel1.Visible = True
            Else
                ' With no owned or rentable airframe, FlotaID is cleared and Panel1 hidden,
                ' keeping the route and planning controls out of reach.
                FlotaID = 0
                Label1.Text = "No hay aeronave disponible"
                Label1.Visible = True
                Panel1.Visible = False

            End If
        End If
    End Sub

    ''' <summary>
    ''' Repeats the choice made on load for the newly selected type and also shows Label3; a change
    ''' to one of these two handlers needs mirroring in the other.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Icao = ComboBox1.SelectedValue.ToString()
        ContarComprados = LeerEntero("SELECT COUNT(*) as contar from flota WHERE icao = @icao and propiedad = @userID and reservado = 0 and hangar = 0", New MySqlParameter("@icao", Icao), New MySqlParameter("@userID", UserID))
        If ContarComprados > 0 Then
            ComboBox2.Visible = True
            Label3.Visible = True
            Dim adaptador1 As New MySqlDataAdapter("SELECT id,matricula FROM flota WHERE reservado = 0 and hangar = 0 and propiedad = @userID and icao = @icao order by matricula ASC", connection)
            adaptador1.SelectCommand.Parameters.AddWithValue("@userID", UserID)
            adaptador1.SelectCommand.Parameters.AddWithValue("@icao", Icao)
            Dim tabla1 As New DataTable()
            adaptador1.Fill(tabla1)
            ComboBox2.DataSource = tabla1
            ComboBox2.DisplayMember = "matricula"
            ComboBox2.ValueMember = "id"
            FlotaID = tabla1(0)(0).ToString
            Label1.Visible = False
            Panel1.Visible = True

        Else

            If LeerEntero("SELECT COUNT(id) from flota WHERE  icao = @icao and hangar = 0 and reservado = 0 and disponible_alquiler = 1 ORDER BY RAND() LIMIT 1", New MySqlParameter("@icao", Icao)) > 0 Then
                ComboBox2.Visible = False
                Dim adaptador2 As New MySqlDataAdapter("SELECT id,matricula from flota WHERE icao = @icao and hangar = 0 and reservado = 0 and disponible_alquiler = 1 ORDER BY RAND() LIMIT 1", connection)
                adaptador2.SelectCommand.Parameters.AddWithValue("@icao", Icao)
                Dim tabla2 As New DataTable()
                adaptador2.Fill(tabla2)
                FlotaID = tabla2(0)(0).ToString
                Label1.Visible = True
                Label1.Text = tabla2(0)(1).ToString
                Panel1.Visible = True
            Else
                FlotaID = 0
                Label1.Text = "No hay aeronave disponible"
                Label1.Visible = True
                Panel1.Visible = False

            End If
        End If
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' ValueMember is id, so this stores the database id of the chosen registration, not the
        ' text shown.
        FlotaID = ComboBox2.SelectedValue.ToString()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Uppercasing matches the stored airport idents, and the uppercased codes are written back
        ' into the boxes once both airports resolve.
        origen = TextBoxOrigen.Text.ToUpper
        destino = TextBoxDestino.Text.ToUpper
        Dim AeropuertoOrigen, AeropuertoDestino As Boolean
        Dim LatOrigen, LongOrigen, LatDestino, LongDestino As Double

        ' When ComprobarIcao accepts the code, the airport row gives the label text (town / IATA
        ' code) and the coordinates used for the distance.
        If ComprobarIcao(origen) = True Then
            Dim adaptador = New MySqlDataAdapter("SELECT municipality,iata_code,latitude_deg,longitude_deg FROM airports WHERE ident = @ident", connection)
            adaptador.SelectCommand.Parameters.AddWithValue("@ident", origen)
            Dim tabla As New DataTable()
            adaptador.Fill(tabla)
            LabelOrigen.Visible = True
            LabelOrigen.Text = tabla(0)(0).ToString + " / " + tabla(0)(1).ToString
            ' Column values are assigned to Double by implicit conversion.
            LatOrigen = tabla(0)(2)
            LongOrigen = tabla(0)(3)
            AeropuertoOrigen = True
        Else
            LabelOrigen.Visible = True
            LabelOrigen.Text = "Error: El aeropuerto no exite"
        End If
        If ComprobarIcao(destino) = True Then
            Dim adaptador = New MySqlDataAdapter("SELECT municipality,iata_code,latitude_deg,longitude_deg FROM airports WHERE ident = @ident", connection)
            adaptador.SelectCommand.Parameters.AddWithValue("@ident", destino)
            Dim tabla As New DataTable()
            adaptador.Fill(tabla)
            LabelDestino.Visible = True
            LabelDestino.Text = tabla(0)(0).ToString + " / " + tabla(0)(1).ToString
            LatDestino = tabla(0)(2)
            LongDestino = tabla(0)(3)
            AeropuertoDestino = True
        Else
            LabelDestino.Visible = True
            LabelDestino.Text = "Error: El aeropuerto no exite"
        End If
        ' Hidden first, so Button2 appears only when both airports resolved in this click; a
        ' failed check leaves it hidden even if an earlier click succeeded.
        Button2.Visible = False
        If AeropuertoOrigen = True And AeropuertoDestino = True Then
            Button2.Visible = True
            TextBoxOrigen.Text = origen
            TextBoxDestino.Text = destino

            ' Cruise speed comes in two steps: the airframe row gives its aviones_op_id, whose
            ' aviones_op row holds tas; Tiempo combines it with the rounded distance.
            Dim adaptador As New MySqlDataAdapter("SELECT aviones_op_id FROM flota WHERE id = @id", connection)
            adaptador.SelectCommand.Parameters.AddWithValue("@id", FlotaID)
            Dim tabla As New DataTable()
            adaptador.Fill(tabla)
            Dim aviones_op_id As String = tabla(0)(0).ToString

            Dim adaptador2 As New MySqlDataAdapter("SELECT tas FROM aviones_op WHERE id = @id", connection)
            adaptador2.SelectCommand.Parameters.AddWithValue("@id", aviones_op_id)
            Dim tabla2 As New DataTable()
            adaptador2.Fill(tabla2)
            Dim tas As String = tabla2(0)(0).ToString

            LabelDistancia.Visible = True
            ' Math.Round uses banker's rounding by default: 812.6 becomes 813 but 812.5 becomes
            ' 812.
            Dim distancia = Math.Round(distance(LatOrigen, LongOrigen, LatDestino, LongDestino, "N"c)).ToString
            Dim tiempoVuelo$ = Tiempo(tas, distancia)
            LabelDistancia.Text = distancia + " Millas - " + tiempoVuelo + " Horas"
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim fltnum As String
        Dim UserID_int As Integer = UserID
        Dim typevuelo As String = "IFR"
        ' Pads the user number to two digits: user 7 gives flight GALROTIA07E and fltnum 07E,
        ' while user 123 gives GALROTIA123E and 123E.
        If UserID_int < 10 Then
            N_vuelo = "GALROTIA" + "0" + UserID + "E"
            fltnum = "0" + UserID + "E"
        End If
        If UserID_int >= 10 Then
            N_vuelo = "GALROTIA" + UserID + "E"
            fltnum = UserID + "E"
        End If

        ' Reads registration, SELCAL, id_simbrief and related columns of the airframe held in
        ' FlotaID.
        Dim adaptador = New MySqlDataAdapter("SELECT matricula,selcal,fin,id_simbrief,aviones_cat_id,aviones_op_id FROM flota WHERE id = @id", connection)
        adaptador.SelectCommand.Parameters.AddWithValue("@id", FlotaID)
        Dim tabla As New DataTable()
        adaptador.Fill(tabla)

        Dim registro As String = tabla(0)(0).ToString
        Dim selcal As String = tabla(0)(1).ToString
        Dim fin As String = tabla(0)(2).ToString
        Dim simbrief As String = tabla(0)(3).ToString
        Dim categoria As String = tabla(0)(4).ToString

        ' Fixed option values sent with every request, whatever the route or aircraft.
        Dim units = "KGS"
        Dim contpct = "AUTO"
        Dim resvrule As String = "45"
        Dim navlog = "1"
        Dim etops = "1"
        Dim step_climbs = "1"
        Dim tlr = "1"
        Dim notams_id = "1"
        Dim firnot = "0"
        Dim maps = "detail"
        Dim airline = "GALROTIA"
        Dim civalue = "AUTO"

        ' Departure is set 20 minutes after the current UTC time, and date, hour and minute all
        ' come from that shifted value, so 23:50 UTC on the 4th sends the date of the 5th with
        ' deph 00 and depm 10.
        Dim fecha As DateTime = DateTime.UtcNow
        fecha = fecha.AddMinutes(20)
        Dim fechaFormateada = fecha.ToString("yyyy-MM-dd HH:mm:ss")
        Dim fecha1 As String = fecha.ToString("ddMMyy")
        Dim hora As String = fecha.ToString("HH")
        Dim minutos As String = fecha.ToString("mm")
        Dim accode As String = Icao
        ' An airframe's id_simbrief, when present, replaces the plain type code sent as the
        ' aircraft type.
        If simbrief <> "" Then accode = simbrief
        ' Carries user identities, the fixed options, the departure time, registration and flight
        ' number, and tags the request as an event session with EventosID.
        Dim link As String = "http://aerolinea.example/SydeRia/Simbrief.php?ops=1&idioma=es&userID=" + UserID + "&simbriefID=" + SimbriefID + "&vatsimID='" + VatsimID + "'&ivaoID=" + IvaoID + "&nivelUsuario=" + NivelUsuario +
                    "&type=" + accode + "&orig=" + origen + "&dest=" + destino + "&units=" + units +
                    "&contpct=" + contpct + "&resvrule=" + resvrule + "&navlog=" + navlog +
                    "&etops=" + etops + "&stepclimbs=" + step_climbs + "&tlr=" + tlr +
                    "&notams=" + notams_id + "&firnot=" + firnot + "&maps=" + maps +
                    "&airline=" + airline + "&fltnum=" + fltnum + "&civalue=" + civalue +
                    "&date=" + fecha1 + "&deph=" + hora + "&depm=" + minutos + "&reg=" + registro +
                    "&sesion=evento" +
                    "&eventosID=" + EventosID

        'abre el web browser con el link creado
        Dim objProcess As New Process()
        objProcess.StartInfo.FileName = link
        ' With shell execution the link opens in the default browser; on .NET Core and later the
        ' default is False, and starting a URL that way fails.
        objProcess.StartInfo.UseShellExecute = True
        objProcess.Start()
        ' Starts polling for the booking that the web page is expected to create.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Any reserva row for the user counts, not only one from this event. On success the main
        ' form switches from planning to flying buttons, the Reserva panel opens, and the timer is
        ' stopped before closing so no further tick runs.
        If LeerEntero("SELECT COUNT(*) from reserva WHERE userID = @userID", New MySqlParameter("@userID", UserID)) > 0 Then
            FormPrincipal.btnVolar.Enabled = False
            FormPrincipal.btnXSNacars.Enabled = True
            FormPrincipal.btnSimbrief.Enabled = True
            AbrirPanel(Of Reserva)()
            Timer1.Enabled = False
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs a scalar query on the shared connection and returns it as Integer. It opens the
    ''' connection only if it was closed and closes it again afterward, so it works whether or not
    ''' other work already holds the connection open. Convert.ToInt32 maps a Nothing result to 0.
    ''' </summary>
    Private Function LeerEntero(consulta As String, ParamArray parametros() As MySqlParameter) As Integer
        Using comando As New MySqlCommand(consulta, connection)
            comando.Parameters.AddRange(parametros)
            Dim abierta As Boolean = connection.State = ConnectionState.Open
            If Not abierta Then connection.Open()
            Try
                Return Convert.ToInt32(comando.ExecuteScalar())
            Finally
                If Not abierta Then connection.Close()
            End Try
        End Using
    End Function
End Class
