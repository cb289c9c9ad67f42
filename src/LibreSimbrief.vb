' Lets the user plan a free flight. First the user picks an aircraft type that has free fleet
' units, preferring the user's own aircraft over a random rental one. Then the user checks origin
' and destination airports against the airports table, which shows the distance and the flight
' time. Finally it opens a briefing URL and waits for a reservation row to appear. Icao, FlotaID,
' origen and destino carry state between handlers. Button2 is only made visible by a Button1 run
' in which both airports were found, so its URL uses codes that were looked up.
Imports MySqlConnector
Imports System.Diagnostics

Public Class LibreSimbrief
    ''' <summary>
    ''' Aircraft type code taken from ComboBox1; it is the fallback "type" value in the briefing
    ''' URL.
    ''' </summary>
    Private Icao As String
    ''' <summary>
    ''' Number of free, non-hangar aircraft of the selected type that belong to the current user; a
    ''' value above zero selects the owned-aircraft branch.
    ''' </summary>
    Private ContarComprados As Integer
    Private origen As String
    Private destino As String
    ''' <summary>
    ''' Every query in the form shares this one connection; Fill opens a closed connection and
    ''' closes it again, so no handler opens it explicitly.
    ''' </summary>
    Dim connection As New MySqlConnection(cadenaConexion)

    Private Sub LibreSimbrief_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Grouping by icao gives one entry per type that has at least one aircraft neither
        ' reserved nor in the hangar.
        Dim dba As New MySqlDataAdapter("SELECT icao FROM flota WHERE reservado = 0 and hangar = 0 group by icao order by icao ASC", connection)
        Dim dts As New DataTable
        dba.Fill(dts)
        ComboBox1.DataSource = dts
        ComboBox1.ValueMember = "icao"
        ComboBox1.DisplayMember = "icao"
        ' Load repeats the selection logic of ComboBox1_SelectedIndexChanged, so a change to one
        ' must be made in the other. With no free aircraft the list is empty and Icao is Nothing.
        Icao = ComboBox1.SelectedValue?.ToString
        ContarComprados = LeerEntero("SELECT COUNT(*) as contar from flota WHERE icao = @icao and propiedad = @propiedad and reservado = 0 and hangar = 0", New MySqlParameter("@icao", Icao), New MySqlParameter("@propiedad", UserID))
        If ContarComprados > 0 Then
            ComboBox2.Visible = True
            Dim adp As New MySqlDataAdapter("SELECT id,matricula FROM flota WHERE reservado = 0 and hangar = 0 and propiedad = @propiedad and icao = @icao order by matricula ASC", connection)
            adp.SelectCommand.Parameters.AddWithValue("@propiedad", UserID)
            adp.SelectCommand.Parameters.AddWithValue("@icao", Icao)
            Dim dst As New DataTable
            adp.Fill(dst)
            ComboBox2.DataSource = dst
            ComboBox2.DisplayMember = "matricula"
            ComboBox2.ValueMember = "id"
            ' The first owned registration becomes the default choice, so FlotaID is set even if
            ' the user never touches ComboBox2.
            FlotaID = dst(0)(0).ToString
            Panel1.Visible = True
            Label1.Visible = False
        Else
            ' The COUNT returns a single row whatever the ORDER BY and LIMIT, so this only tests
            ' whether any rental-available aircraft of the type exists.
            If LeerEntero("SELECT COUNT(id) from flota WHERE  icao = @icao and hangar = 0 and reservado = 0 and disponible_alquiler = 1 ORDER BY RAND() LIMIT 1", New MySqlParameter("@icao", Icao)) > 0 Then
                ComboBox2.Visible = False
                ' Rental path: one random matching aircraft is chosen and its registration is
                ' shown in Label1, because no list is offered.
                Dim adp As New MySqlDataAdapter("SELECT id,matricula from flota WHERE icao = @icao and hangar = 0 and reservado = 0 and disponible_alquiler = 1 ORDER BY RAND() LIMIT 1", connection)
                adp.SelectCommand.Parameters.AddWithValue("@icao", Icao)
                Dim dst As New DataTable
                adp.Fill(dst)

                FlotaID = dst(0)(0).ToString
                Label1.Visible = True
                Label1.Text = dst(0)(1).ToString
                Panel1.Visible = True
            Else
                ' Zero marks that there is no aircraft, and hiding Panel1 keeps the route controls
                ' out of reach.
                FlotaID = 0
                Label1.Visible = True
                Label1.Text = "No hay aeronave disponible"
                Panel1.Visible = False
            End If
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Icao = ComboBox1.SelectedValue.ToString
        ' The type is re-evaluated on every selection change, so FlotaID always follows the latest
        ' type choice.
        ContarComprados = LeerEntero("SELECT COUNT(*) as contar from flota WHERE icao = @icao and propiedad = @propiedad and reservado = 0 and hangar = 0", New MySqlParameter("@icao", Icao), New MySqlParameter("@propiedad", UserID))
        If ContarComprados > 0 Then
            ComboBox2.Visible = True
            Label3.Visible = True
            Dim adp As New MySqlDataAdapter("SELECT id,matricula FROM flota WHERE reservado = 0 and hangar = 0 and propiedad = @propiedad and icao = @icao order by matricula ASC", connection)
            adp.SelectCommand.Parameters.AddWithValue("@propiedad", UserID)
            adp.SelectCommand.Parameters.AddWithValue("@icao", Icao)
            Dim dst As New DataTable
            adp.Fill(dst)
            ComboBox2.DataSource = dst
            ComboBox2.DisplayMember = "matricula"
            ComboBox2.ValueMember = "id"
            FlotaID = dst(0)(0).ToString
            Label1.Visible = False
            Panel1.Visible = True
        Else
            If LeerEntero("SELECT COUNT(id) from flota WHERE  icao = @icao and hangar = 0 and reservado = 0 and disponible_alquiler = 1 ORDER BY RAND() LIMIT 1", New MySqlParameter("@icao", Icao)) > 0 Then
                ComboBox2.Visible = False
                Dim adp As New MySqlDataAdapter("SELECT id,matricula from flota WHERE icao = @icao and hangar = 0 and reservado = 0 and disponible_alquiler = 1 ORDER BY RAND() LIMIT 1", connection)
                adp.SelectCommand.Parameters.AddWithValue("@icao", Icao)
                Dim dst As New DataTable
                adp.Fill(dst)

                FlotaID = dst(0)(0).ToString
                Label1.Visible = True
                Label1.Text = dst(0)(1).ToString

                Panel1.Visible = True
            Else
                FlotaID = 0
                ComboBox2.Visible = False
                Label1.Visible = True
                Label1.Text = "No hay aeronave disponible"
                Panel1.Visible = False
            End If
        End If
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' ValueMember is "id", so this stores the fleet row id of the chosen registration.
        FlotaID = ComboBox2.SelectedValue.ToString
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' The codes are uppercased before lookup and are written back to the text boxes once both
        ' are valid.
        origen = TextBoxOrigen.Text.ToUpper
        destino = TextBoxDestino.Text.ToUpper
        Dim Correcto1 As Boolean
        Dim Correcto2 As Boolean
        Dim Latitud1 As Double
        Dim Longitud1 As Double
        Dim Latitud2 As Double
        Dim Longitud2 As Double

        ' Each airport is checked on its own so that both labels get a result. Correcto1 and
        ' Correcto2 stay False unless their lookup succeeds.
        If ComprobarIcao(origen) = True Then
            Dim adp As New MySqlDataAdapter("SELECT municipality,iata_code,latitude_deg,longitude_deg FROM airports WHERE ident = @ident", connection)
            adp.SelectCommand.Parameters.AddWithValue("@ident", origen)
            Dim dts As New DataTable
            adp.Fill(dts)
            LabelOrigen.Visible = True
            ' The label shows the municipality and the IATA code, and the latitude and longitude
            ' columns are then converted implicitly to Double.
            LabelOrigen.Text = dts(0)(0).ToString & " / " & dts(0)(1).ToString
            Latitud1 = dts(0)(2)
            Longitud1 = dts(0)(3)
            Correcto1 = True
        Else
            LabelOrigen.Visible = True
            LabelOrigen.Text = "Error: El aeropuerto no exite"
        End If

        If ComprobarIcao(destino) = True Then
            Dim adp As New MySqlDataAdapter("SELECT municipality,iata_code,latitude_deg,longitude_deg FROM airports WHERE ident = @ident", connection)
            adp.SelectCommand.Parameters.AddWithValue("@ident", destino)
            Dim dts As New DataTable
            adp.Fill(dts)
            LabelDestino.Visible = True
            LabelDestino.Text = dts(0)(0).ToString & " / " & dts(0)(1).ToString
            Latitud2 = dts(0)(2)
            Longitud2 = dts(0)(3)
            Correcto2 = True
        Else
            LabelDestino.Visible = True
            LabelDestino.Text = "Error: El aeropuerto no exite"
        End If


        ' The button is hidden first, so a failed recheck withdraws a button shown by an earlier
        ' successful check.
        Button2.Visible = False
        If Correcto1 = True And Correcto2 = True Then
            Button2.Visible = True
            TextBoxOrigen.Text = origen
            TextBoxDestino.Text = destino
            'comprobar si se ha seleccionado todo aqui comprobaremos el tas que tiene el avion'
            ' adp para saber que consulta necesito hacer'
            Dim adp As MySqlDataAdapter
            ' DataTable para saber que esperas recibir'
            Dim dts As DataTable
            'adp2 para saber que consulta necesito hacer'
            Dim adp2 As MySqlDataAdapter
            ' dts2 para saber que esperas recibir'
            Dim dts2 As DataTable
            Dim AvionesOpID As String
            Dim Velocidad As String

            ' The cruise speed takes two lookups: fleet row to aviones_op_id, then the tas column
            ' of that aviones_op row.
            adp = New MySqlDataAdapter("SELECT aviones_op_id FROM flota WHERE id = @id", connection)
            adp.SelectCommand.Parameters.AddWithValue("@id", FlotaID)
            dts = New DataTable
            adp.Fill(dts)
            AvionesOpID = dts(0)(0).ToString
            adp2 = New MySqlDataAdapter("SELECT tas FROM aviones_op WHERE id = @id", connection)
            adp2.SelectCommand.Parameters.AddWithValue("@id", AvionesOpID)
            dts2 = New DataTable
            adp2.Fill(dts2)
            Velocidad = dts2(0)(0).ToString
            LabelDistancia.Visible = True
            ' The distance is rounded to a whole number before conversion to text, and that text
            ' is passed with the speed to Tiempo; the label shows both, as miles and hours.
            Dim Millas = Math.Round(distance(Latitud1, Longitud1, Latitud2, Longitud2, "N"c)).ToString
            Dim TiempoVuelo As String = Tiempo(Velocidad, Millas)
            LabelDistancia.Text = Millas & " Millas" & " - " & TiempoVuelo & " Horas"

        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim UserIDint As Integer = UserID
        Dim UserIDConIf As String = ""
        Dim Operador As String = "IFR"

        ' The user id is padded to at least two digits. User 7 gives "GALROTIA07" and user 12
        ' gives "GALROTIA12". fltnum below takes the last two characters plus "L", so 7 gives
        ' "07L" and 123 gives "23L".
        If UserIDint < 10 Then
            UserIDConIf = "GALROTIA0" & UserID
        End If
        If UserIDint >= 10 Then
            UserIDConIf = "GALROTIA" & UserID
        End If

        ' Reads the registration and the aircraft-specific fields of the chosen fleet row; only
        ' the registration and id_simbrief reach the URL.
        Dim adp As New MySqlDataAdapter("SELECT matricula,selcal,fin,id_simbrief,aviones_cat_id,aviones_op_id FROM flota WHERE id = @id", connection)
        adp.SelectCommand.Parameters.AddWithValue("@id", FlotaID)
        Dim dts As New DataTable
        Dim matricula As String
        Dim selcal As String
        Dim fin As String
        Dim idSimbrief As String
        Dim CatID As String
        adp.Fill(dts)
        matricula = dts(0)(0).ToString
        selcal = dts(0)(1).ToString
        fin = dts(0)(2).ToString
        idSimbrief = dts(0)(3).ToString
        CatID = dts(0)(4).ToString

        ' Fixed planning options sent as URL parameters, all as text.
        Dim Units As String = "KGS"
        Dim Contpct As String = "AUTO"
        Dim Resvrule As String = "45"
        Dim Navlog As String = "1"
        Dim Etops As String = "1"
        Dim StepClimbs As String = "1"
        Dim tlr As String = "1"
        Dim Notams As String = "1"
        Dim firnot As String = "0"
        Dim Maps As String = "detail"
        Dim Airline As String = "GALROTIA"
        Dim fltnum As String = Microsoft.VisualBasic.Right(UserIDConIf, 2) & "L"
        Dim civalue As String = "AUTO"

        ' The departure is set to 20 minutes after the current UTC time. At 23:50 UTC this gives
        ' deph "00" and depm "10", and the ddMMyy date moves to the next day.
        Dim tiempoHastaSalida As DateTime = DateTime.UtcNow ' Instant attuale in UTC
        tiempoHastaSalida = tiempoHastaSalida.AddMinutes(20) ' Aggiungi 20 minuti

        ' Formatta il tempo come richiesto (yyyy-MM-dd HH:mm:ss)
        Dim Fecha As String = tiempoHastaSalida.ToString("yyyy-MM-dd HH:mm:ss")

        ' Estrai le componenti come richiesto
        Dim FechaSalida As String = tiempoHastaSalida.ToString("ddMMyy")
        Dim deph As String = tiempoHastaSalida.ToString("HH")
        Dim depm As String = tiempoHastaSalida.ToString("mm")
        Dim AvionIcao As String = Icao

        ' An aircraft-specific id, when present, replaces the generic type code in the "type"
        ' parameter.
        If idSimbrief <> "" Then AvionIcao = idSimbrief
        Dim link As String = "http://vuelos-ops.example/SydeRia/Simbrief.php?ops=1&idioma=es&userID=" & UserID & "&simbriefID=" & SimbriefID & "&vatsimID='" & VatsimID & "'&ivaoID=" & IvaoID & "&nivelUsuario=" & NivelUsuario & "&type=" & AvionIcao & "&orig=" & origen & "&dest=" & destino & "&units=" & Units & "&contpct=" & Contpct & "&resvrule=" & Resvrule & "&navlog=" & Navlog & "&etops=" & Etops & "&stepclimbs=" & StepClimbs & "&tlr=" & tlr & "&notams=" & Notams & "&firnot=" & firnot & "&maps=" & Maps & "&airline=" & Airline & "&fltnum=" & fltnum & "&civalue=" & civalue & "&date=" & FechaSalida & "&deph=" & deph & "&depm=" & depm & "&reg=" & matricula & "&sesion=libre"
        ' With UseShellExecute the URL string is handed to the shell, which opens it in the
        ' default handler for the scheme instead of running it as a program.
        Dim objProcess As New Process
        objProcess.StartInfo.FileName = link
        objProcess.StartInfo.UseShellExecute = True
        objProcess.Start()

        ' Starts polling for the reservation that the opened page is expected to create.
        Timer1.Enabled = True

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Any reservation row for the user counts, not only one made by this form.
        If LeerEntero("SELECT COUNT(*) from reserva WHERE userID = @userID", New MySqlParameter("@userID", UserID)) > 0 Then
            FormPrincipal.btnVolar.Enabled = False
            FormPrincipal.btnXSNacars.Enabled = True
            FormPrincipal.btnSimbrief.Enabled = True
            ' The main form's buttons switch from booking to flying, and the Reserva panel opens.
            AbrirPanel(Of Reserva)()

            ' The timer is stopped before the form closes so that no further tick repeats the
            ' switch.
            Timer1.Enabled = False
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs a parameterised query and returns the first column of the first row as Integer. It
    ''' suits COUNT queries, which always yield one row; a query with no rows would fail on the row
    ''' index.
    ''' </summary>
    Private Function LeerEntero(consulta As String, ParamArray valores() As MySqlParameter) As Integer
        Dim adp As New MySqlDataAdapter(consulta, connection)
        adp.SelectCommand.Parameters.AddRange(valores)
        Dim dts As New DataTable
        adp.Fill(dts)
        Return Convert.ToInt32(dts(0)(0))
    End Function


End Class
