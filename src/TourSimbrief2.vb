' Lets a pilot choose an aircraft type and an unflown leg of the current tour, then finds a
' concrete aircraft for it and opens a flight-planning request in the browser. Load reads the
' tour's category, fills the type list and calls LoadData, which lists the legs still to fly. A
' click on a leg sets the aircraft (an owned one if any, else one random rental) and the leg's
' airports. Button2 turns those into the request, and Timer1 polls until the user has a booking.
' State passes through the form's fields and the Variables module, so a leg must be clicked before
' Button2 does anything useful.
Imports MySqlConnector
Public Class TourSimbrief2
    ''' <summary>
    ''' Shared by every adapter here; Fill opens a closed connection and closes it again afterwards,
    ''' so no method has to open it first.
    ''' </summary>
    Dim connection As New MySqlConnection(Variables.cadenaConexion)
    Dim aviones_cat_id As String
    Dim Icao As String
    Dim rutaID As String
    Dim origen As String
    Dim ciudadOr As String
    Dim IATAor As String
    Dim destino As String
    Dim ciudadDes As String
    Dim IATAdes As String
    Dim alternativo As String
    ''' <summary>
    ''' Count of the user's own free aircraft of the selected type; above zero chooses the owned
    ''' path, otherwise the rental path.
    ''' </summary>
    Dim ContarComprados As Integer
    Private Sub TourSimbrief2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Variables.TourID must match a tour row, since dt(0) is read without checking the row
        ' count.
        Dim SelectTourCATID As New MySqlDataAdapter("SELECT aviones_cat_id from tours_galrotia WHERE id = @tourID", connection)
        SelectTourCATID.SelectCommand.Parameters.AddWithValue("@tourID", Variables.TourID)
        Dim dt As New DataTable
        SelectTourCATID.Fill(dt)
        aviones_cat_id = dt(0)(0).ToString
        ' Offers each type with at least one free aircraft (not reserved, not in hangar) whose
        ' category is at least the tour's; the group by gives one entry per type.
        Dim FlotaCategoria As New MySqlDataAdapter("SELECT icao FROM flota WHERE reservado = 0 and hangar = 0 and aviones_cat_id >= @catID group by icao order by icao ASC", connection)
        FlotaCategoria.SelectCommand.Parameters.AddWithValue("@catID", aviones_cat_id)
        Dim tablaFlotaCategoria As New DataTable()
        FlotaCategoria.Fill(tablaFlotaCategoria)
        ComboBox1.DataSource = tablaFlotaCategoria
        ComboBox1.ValueMember = "icao"
        ComboBox1.DisplayMember = "icao"
        ' With no type listed, SelectedValue is Nothing and so is Icao: no aircraft is found.
        Icao = ComboBox1.SelectedValue?.ToString
        LoadData()
    End Sub
    Private Sub LoadData()
        ' Hides every leg the user already filed a pirep for under any tour. For example, with
        ' legs 10, 11 and 12 and a pirep for 10, the grid shows 11 and 12, and the first of them,
        ' 11, becomes the current leg.
        Dim Selecttour As New MySqlDataAdapter("SELECT id,n_vuelo,origen,destino from rutas_tours WHERE toursID = @tourID and id NOT IN(SELECT rutaTourID from pireps WHERE toursID != 0 and userID = @userID) order by id ASC", connection)
        Selecttour.SelectCommand.Parameters.AddWithValue("@tourID", Variables.TourID)
        Selecttour.SelectCommand.Parameters.AddWithValue("@userID", Variables.UserID)
        Dim dt As New DataTable
        DataGridView1.Visible = True
        dt.Rows.Clear()
        Selecttour.Fill(dt)
        If dt.Rows.Count > 0 Then
            DataGridView1.DataSource = dt
            DataGridView1.ColumnHeadersVisible = False
            DataGridView1.RowHeadersVisible = False

            DataGridView1.AllowUserToAddRows = False
            DataGridView1.AllowUserToDeleteRows = False
            DataGridView1.ReadOnly = True

            ' Right after binding, CurrentRow is the first row, so rutaID and N_vuelo both
            ' describe that first leg.
            rutaID = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("id").Value.ToString
            Variables.RutaTourID = rutaID
            Variables.N_vuelo = dt(0)(1)
            connection.Close()
        End If
    End Sub
    Private Sub DataGridView1_Click(sender As Object, e As EventArgs) Handles DataGridView1.Click
        ' With every leg flown the grid is empty and there is nothing to show.
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        Panel1.Visible = True
#Region "DISPONIBLIDAD DE AERONAVE"
        ' Counts only the user's own aircraft of the selected type that are not reserved and not
        ' in the hangar.
        ContarComprados = MYSQL.MysqlLeerInt("SELECT COUNT(*) as contar from flota WHERE icao = '" & Icao & "' and propiedad = " & Variables.UserID & " and reservado = 0 and hangar = 0")
        ' The clicked row replaces the leg that LoadData preselected.
        rutaID = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("id").Value.ToString
        Variables.RutaTourID = rutaID
        Label9.Text = Variables.N_vuelo


        If ContarComprados > 0 Then
            ComboBox2.Visible = True
            Dim FlotaComprada As New MySqlDataAdapter("SELECT id,matricula FROM flota WHERE reservado = 0 and hangar = 0 and propiedad = @userID and icao = @icao order by matricula ASC", connection)
            FlotaComprada.SelectCommand.Parameters.AddWithValue("@userID", Variables.UserID)
            FlotaComprada.SelectCommand.Parameters.AddWithValue("@icao", Icao)
            Dim tablaFlotaComprada As New DataTable()
            FlotaComprada.Fill(tablaFlotaComprada)
            ComboBox2.DataSource = tablaFlotaComprada
            ComboBox2.DisplayMember = "matricula"
            ComboBox2.ValueMember = "id"
            ' Defaults to the first owned aircraft in registration order until the pilot picks
            ' another one.
            Variables.FlotaID = tablaFlotaComprada(0)(0).ToString
        Else
            ComboBox2.Visible = False
            ' COUNT returns one row whatever the ORDER BY and LIMIT, so this only tests whether
            ' any rentable aircraft of the type is free.
            If MYSQL.MysqlLeerInt("SELECT COUNT(id) from flota WHERE  icao = '" & Icao & "' and hangar = 0 and reservado = 0 and disponible_alquiler = 1 ORDER BY RAND() LIMIT 1") > 0 Then
                ComboBox2.Visible = False
                ' RAND picks a different rental on each click when several qualify, and the label
                ' shows whichever one was picked.
                Dim FlotaDisponible As New MySqlDataAdapter("SELECT id,matricula from flota WHERE icao = @icao and hangar = 0 and reservado = 0 and disponible_alquiler = 1 ORDER BY RAND() LIMIT 1", connection)
                FlotaDisponible.SelectCommand.Parameters.AddWithValue("@icao", Icao)
                Dim tablaFlotaDisponible As New DataTable()
                FlotaDisponible.Fill(tablaFlotaDisponible)
                Variables.FlotaID = tablaFlotaDisponible(0)(0).ToString
                Label10.Visible = True
                Label10.Text = tablaFlotaDisponible(0)(1).ToString
            Else
                Variables.FlotaID = 0
                Label10.Text = "No hay aeronave disponible"
            End If
        End If
#End Region

        ' Reloads the clicked leg by id. Its origin, destination and alternate are kept in fields
        ' because Button2 builds the request from them.
        Dim SelectDatosVuelos As New MySqlDataAdapter("SELECT id,n_vuelo,origen,destino,alternativo from rutas_tours WHERE id = @rutaID", connection)
        SelectDatosVuelos.SelectCommand.Parameters.AddWithValue("@rutaID", rutaID)
        Dim tablaVuelos As New DataTable()
        SelectDatosVuelos.Fill(tablaVuelos)
        Variables.N_vuelo = tablaVuelos(0)(1)

        origen = tablaVuelos(0)(2)
        destino = tablaVuelos(0)(3)
        alternativo = tablaVuelos(0)(4)

        Label9.Text = Variables.N_vuelo
        Label4.Text = "Origen: " & origen
        Label5.Text = "Destino: " & destino
        Label3.Text = "Alternativo: " & alternativo
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' A new type hides the panel. The pilot has to click a leg again to choose an aircraft of
        ' that type.
        Panel1.Visible = False
        Icao = ComboBox1.SelectedValue.ToString
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' The owned aircraft the pilot picks replaces the first one.
        Variables.FlotaID = ComboBox2.SelectedValue.ToString
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim Matricula As String
        Dim Type As String = "IFR"
        Dim Selcal As String
        Dim Fin As String
        Dim idSimbrief As String
        Dim Aviones_cat_id As String

        Dim selectmatricula As New MySqlDataAdapter("SELECT matricula,selcal,fin,id_simbrief,aviones_cat_id,aviones_op_id FROM flota WHERE id = @flotaID", connection)
        selectmatricula.SelectCommand.Parameters.AddWithValue("@flotaID", Variables.FlotaID)
        Dim dt As New DataTable()

        selectmatricula.Fill(dt)
        ' FlotaID 0 finds no row: no aircraft of this type is available.
        If dt.Rows.Count = 0 Then
            MessageBox.Show("No hay aeronave disponible")
            Exit Sub
        End If
        'Cogemos la aeronave de la BD
        Matricula = dt(0)(0).ToString
        Selcal = dt(0)(1).ToString
        Fin = dt(0)(2).ToString
        idSimbrief = dt(0)(3).ToString
        Aviones_cat_id = dt(0)(4).ToString


        'Rellenamos los datos necesarios
        Dim units As String = "KGS"
        Dim contpct As String = "AUTO"
        Dim resvrule As String = "45"
        Dim navlog As String = "1"
        Dim etops As String = "1"
        Dim stepclimbs As String = "1"
        Dim tlr As String = "1"
        Dim notams As String = "1"
        Dim firnot As String = "0"
        Dim maps As String = "detail"
        Dim airline As String = "GALROTIA"
        ' Takes characters 4 to 7 of the flight number. "ABC1234" gives "1234", and a shorter
        ' value such as "ABC12" gives "12".
        Dim fltnum As String = Mid(Variables.N_vuelo, 4, 4)
        Dim civalue As String = "AUTO"
        ' Departure is set 20 minutes after the current UTC time. At 23:50 this gives deph "00"
        ' and depm "10", and the date string moves forward to the next day.
        Dim Fecha20 = DateTime.UtcNow
        Fecha20 = Fecha20.AddMinutes(20)
        Dim InReal = Fecha20.ToString("yyyy-MM-dd HH:mm:ss")
        Dim date2 = Fecha20.ToString("ddMMyy")
        Dim depH = Fecha20.ToString("HH")
        Dim depM = Fecha20.ToString("mm")

        ' Uses the aircraft's own planner identifier when one is stored, and otherwise the type
        ' code.
        Dim ofp = Icao
        If Not idSimbrief = "" Then
            ofp = idSimbrief
        End If


        ' Collects the user and network ids, the tour and leg from Variables, the airports from
        ' the last click and the aircraft's registration into one query string.
        Dim link = "http://flightops.example/SydeRia/Simbrief.php?ops=1&idioma=es&userID=" & Variables.UserID & "&simbriefID=" & Variables.SimbriefID & "&vatsimID='" & Variables.VatsimID & "'&ivaoID=" & Variables.IvaoID & "&nivelUsuario=" & Variables.NivelUsuario & "&toursID=" & Variables.TourID & "&rutaTourID=" & Variables.RutaTourID & "&type=" & ofp & "&orig=" & origen & "&dest=" & destino & "&units=" & units & "&contpct=" & contpct & "&resvrule=" & resvrule & "&navlog=" & navlog & "&etops=" & etops & "&stepclimbs=" & stepclimbs & "&tlr=" & tlr & "&notams=" & notams & "&firnot=" & firnot & "&maps=" & maps & "&airline=" & airline & "&fltnum=" & fltnum & "&civalue=" & civalue & "&date=" & date2 & "&deph=" & depH & "&depm=" & depM & "&reg=" & Matricula & "&sesion=tour"
        Dim objProcess As New Process
        objProcess.StartInfo.FileName = link
        ' With shell execute the link opens in the default browser and does not run as a program.
        objProcess.StartInfo.UseShellExecute = True
        objProcess.Start()
        ' The form now polls for the booking that the opened page is expected to create.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Any booking row for the user satisfies this check, whatever tour it belongs to.
        If MYSQL.MysqlLeerInt("SELECT COUNT(*) from reserva WHERE userID = " & Variables.UserID & "") > 0 Then
            FormPrincipal.btnVolar.Enabled = False
            FormPrincipal.btnXSNacars.Enabled = True
            FormPrincipal.btnSimbrief.Enabled = True
            AbrirPanel(Of Reserva)()
            ' The timer is stopped before the form closes so that no further ticks run against it.
            Timer1.Enabled = False
            Me.Close()
        End If
    End Sub
End Class
