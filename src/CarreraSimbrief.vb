' Lets the user pick an aircraft type parked at their current airport, choose a career route that
' departs from there, and open an external flight-planning request in the browser. On load and on
' every type change, the chosen type drives LoadData to fill the route grid and then selects an
' airframe: one of the user's own when any match, otherwise one random rentable one. Its id is
' kept in the shared FlotaID. Clicking a route fills the origin, destination and flight-number
' fields that Button2 puts into the query string. After launch, Timer1 polls the reserva table and
' switches to the reservation panel once a row for the user appears.
Imports MySqlConnector
Imports System
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Windows

Public Class CarreraSimbrief
    ''' <summary>
    ''' One connection is shared by every query in the form. ContarFilas opens it only when it is
    ''' closed and then restores its earlier state.
    ''' </summary>
    Dim connection As New MySqlConnection(cadenaConexion)
    Private Icao As String
    Private rutaID As String
    Private origen As String
    Private ciudadOr As String
    Private IATAor As String
    Private destino As String
    Private ciudadDes As String
    Private IATAdes As String
    Private alternativo As String
    Private distancia As String
    ''' <summary>
    ''' Number of the user's own free airframes of the selected type at this airport. When it is
    ''' above zero, ComboBox2 lists them; otherwise a rental aircraft is chosen.
    ''' </summary>
    Private ContarComprados As Integer
    ''' <summary>
    ''' Set by LoadData to record whether any route exists for the selected type from the current
    ''' airport.
    ''' </summary>
    Private ContarRutas As Boolean
    Private distancia1 As String
    ''' <summary>
    ''' Only the load branch with no types at all sets this. It then decides whether the fleet panel
    ''' opens.
    ''' </summary>
    Private avionDisponible As Boolean

    Private Sub CarreraSimbrief_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Panel2.Visible = False
        Label10.Visible = False
        Try
            ' Grouping by icao lists each free aircraft type once, however many airframes of that
            ' type are parked at the airport.
            Dim dataAdapter As New MySqlDataAdapter("SELECT icao FROM flota WHERE reservado = 0 and hangar = 0 and aeropuerto = @aeropuerto group by icao order by icao ASC", connection)
            dataAdapter.SelectCommand.Parameters.AddWithValue("@aeropuerto", MiAeropuerto1)
            Dim table As New DataTable

            dataAdapter.Fill(table)

            ComboBox1.DataSource = table
            If table.Rows.Count > 0 Then

                ComboBox1.ValueMember = "icao"
                ComboBox1.DisplayMember = "icao"
                ' Read only after ValueMember is set, so SelectedValue is the icao text.
                Icao = ComboBox1.SelectedValue.ToString

                ' LoadData filters routes by Icao, so Icao must be set before this call.
                LoadData()
                Panel1.Visible = False

                ' Arguments after the query come in name/value pairs, which ContarFilas turns into
                ' parameters.
                ContarComprados = ContarFilas("SELECT COUNT(*) as contar from flota WHERE icao = @icao and propiedad = @propiedad and reservado = 0 and hangar = 0 and aeropuerto = @aeropuerto",
                                              "@icao", Icao, "@propiedad", UserID, "@aeropuerto", MiAeropuerto1)

                If (ContarComprados > 0) Then
                    ComboBox2.Visible = True

                    Dim dataAdapter12 As New MySqlDataAdapter("SELECT id,matricula FROM flota WHERE reservado = 0 and hangar = 0 and propiedad = @propiedad and icao = @icao and aeropuerto = @aeropuerto order by matricula ASC", connection)
                    dataAdapter12.SelectCommand.Parameters.AddWithValue("@propiedad", UserID)
                    dataAdapter12.SelectCommand.Parameters.AddWithValue("@icao", Icao)
                    dataAdapter12.SelectCommand.Parameters.AddWithValue("@aeropuerto", MiAeropuerto1)
                    Dim table2 As New DataTable

                    dataAdapter12.Fill(table2)
                    ComboBox2.DataSource = table2
                    ComboBox2.DisplayMember = "matricula"
                    ComboBox2.ValueMember = "id"
                    ' The first row sorted by registration is also ComboBox2's initial item, so
                    ' FlotaID matches what the combo shows until the user changes it.
                    FlotaID = table2(0)(0).ToString
                Else
                    ComboBox2.Visible = False
                    ' The count only tells whether any rentable airframe of this type is free
                    ' here. The actual pick happens in the next query.
                    If ContarFilas("SELECT COUNT(id) from flota WHERE  icao = @icao and hangar = 0 and reservado = 0 and disponible_alquiler = 1 and aeropuerto = @aeropuerto ORDER BY RAND() LIMIT 1",
                                   "@icao", Icao, "@aeropuerto", MiAeropuerto1) > 0 Then
                        ComboBox2.Visible = False
                        ' ORDER BY RAND() LIMIT 1 picks one rentable airframe at random, so each
                        ' load can offer a different registration, which Label10 then shows.
                        Dim dataAdapter4 As New MySqlDataAdapter("SELECT id,matricula from flota WHERE icao = @icao and hangar = 0 and reservado = 0 and disponible_alquiler = 1 and aeropuerto = @aeropuerto ORDER BY RAND() LIMIT 1", connection)
                        dataAdapter4.SelectCommand.Parameters.AddWithValue("@icao", Icao)
                        dataAdapter4.SelectCommand.Parameters.AddWithValue("@aeropuerto", MiAeropuerto1)
                        Dim table4 As New DataTable
                        dataAdapter4.Fill(table4)
                        FlotaID = table4(0)(0).ToString
                        Label10.Visible = True
                        Label10.Text = table4(0)(1).ToString
                    Else
                        ' Id 0 matches no flota row, so Button2 shows its "no aircraft" message
                        ' and stops.
                        FlotaID = 0
                        Label10.Text = "No hay aeronave disponible"
                    End If
                End If
            Else
                avionDisponible = False
                MessageBox.Show("No hay aeronave disponible. Contacte con el admin. " & avionDisponible.ToString)
                If avionDisponible = False Then
                    ' With no free type at this airport, the form sends the user to the fleet
                    ' panel instead.
                    Funciones.AbrirPanel(Of MiFlota)()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Repeats the load-time selection for the newly chosen type: reloads the route grid, then
    ''' picks an owned or a random rentable airframe.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        Icao = ComboBox1.SelectedValue.ToString
        Label10.Visible = False
        Panel1.Visible = False

        LoadData()

        ContarComprados = ContarFilas("SELECT COUNT(*) as contar from flota WHERE icao = @icao and propiedad = @propiedad and reservado = 0 and hangar = 0 and aeropuerto = @aeropuerto",
                                      "@icao", Icao, "@propiedad", UserID, "@aeropuerto", MiAeropuerto1)

        If (ContarComprados > 0) Then
            Label10.Visible = False
            ComboBox2.Visible = True
            Label3.Visible = True
            Dim dataAdapter12 As New MySqlDataAdapter("SELECT id,matricula FROM flota WHERE reservado = 0 and hangar = 0 and propiedad = @propiedad and icao = @icao and aeropuerto = @aeropuerto order by matricula ASC", connection)
            dataAdapter12.SelectCommand.Parameters.AddWithValue("@propiedad", UserID)
            dataAdapter12.SelectCommand.Parameters.AddWithValue("@icao", Icao)
            dataAdapter12.SelectCommand.Parameters.AddWithValue("@aeropuerto", MiAeropuerto1)
            Dim table2 As New DataTable

            dataAdapter12.Fill(table2)
            ComboBox2.DataSource = table2
            ComboBox2.DisplayMember = "matricula"
            ComboBox2.ValueMember = "id"
            FlotaID = table2(0)(0).ToString
            Label10.Visible = False
        Else

            If ContarFilas("SELECT COUNT(id) from flota WHERE  icao = @icao and hangar = 0 and reservado = 0 and disponible_alquiler = 1 and aeropuerto = @aeropuerto ORDER BY RAND() LIMIT 1",
                           "@icao", Icao, "@aeropuerto", MiAeropuerto1) > 0 Then
                ComboBox2.Visible = False
                Dim dataAdapter4 As New MySqlDataAdapter("SELECT id,matricula from flota WHERE icao = @icao and hangar = 0 and reservado = 0 and disponible_alquiler = 1 and aeropuerto = @aeropuerto ORDER BY RAND() LIMIT 1", connection)
                dataAdapter4.SelectCommand.Parameters.AddWithValue("@icao", Icao)
                dataAdapter4.SelectCommand.Parameters.AddWithValue("@aeropuerto", MiAeropuerto1)
                Dim table4 As New DataTable
                dataAdapter4.Fill(table4)
                FlotaID = table4(0)(0).ToString
                Label10.Visible = True
                Label10.Text = table4(0)(1).ToString
            Else
                ' Clears any airframe left from the previous type, so Button2 cannot plan with a
                ' type that no longer matches.
                FlotaID = 0
                Label10.Visible = True
                Label10.Text = "No hay aeronave disponible"
                Panel1.Visible = False
            End If
        End If


    End Sub

    Private Sub DataGridView1_Click(sender As Object, e As EventArgs) Handles DataGridView1.Click

        Panel1.Visible = True
        Label10.Visible = False

        Icao = ComboBox1.SelectedValue.ToString
        ' Cell 0 is the id column, since LoadData's SELECT lists id first.
        rutaID = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString

        ' Stored in the shared Rutas_carreraID, which Button2 sends as rutas_carreraID.
        Rutas_carreraID = rutaID

        Dim dataAdapter3 As New MySqlDataAdapter("SELECT n_vuelo,origen,CiudadDEP,IATAdep,destino,CiudadDES,IATAdes,alternativo,distancia from rutas_carrera WHERE id = @id order by destino ASC", connection)
        dataAdapter3.SelectCommand.Parameters.AddWithValue("@id", rutaID)
        Dim table As New DataTable
        dataAdapter3.Fill(table)
        ' Fields are read by position in the order of this SELECT, so reordering its columns
        ' changes what each variable receives.
        N_vuelo = table(0)(0)
        origen = table(0)(1)
        ciudadOr = table(0)(2)
        IATAor = table(0)(3)
        destino = table(0)(4)
        ciudadDes = table(0)(5)
        IATAdes = table(0)(6)
        alternativo = table(0)(7)
        distancia1 = table(0)(8)

        Label9.Text = N_vuelo
        Label4.Text = "Origen: " & origen & " " & ciudadOr & " " & IATAor
        Label5.Text = "Destino: " & destino & " " & ciudadDes & " " & IATAdes
        Label3.Text = "Alternativo: " & alternativo

    End Sub

    ''' <summary>
    ''' A manual choice of one of the user's own airframes replaces the default set when the list
    ''' was filled.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        FlotaID = ComboBox2.SelectedValue.ToString
    End Sub

    Private Function ContarFilas(consulta As String, ParamArray parametros() As Object) As Integer
        Using cmd As New MySqlCommand(consulta, connection)
            For i As Integer = 0 To parametros.Length - 2 Step 2
                cmd.Parameters.AddWithValue(CStr(parametros(i)), parametros(i + 1))
            Next
            ' Remembering the prior state lets a caller that already has the connection open keep
            ' it open after the count.
            Dim estabaAbierta As Boolean = connection.State = System.Data.ConnectionState.Open
            If Not estabaAbierta Then connection.Open()
            Try
                ' COUNT returns a single row, and Convert.ToInt32 turns that scalar into the
                ' integer result.
                Return Convert.ToInt32(cmd.ExecuteScalar())
            Finally
                If Not estabaAbierta Then connection.Close()
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Fills DataGridView1 with the routes for the current Icao that depart from MiAeropuerto1, or
    ''' hides the grid and the route panel when there are none.
    ''' </summary>
    Private Sub LoadData()

        Panel2.Visible = False
        Label1.Text = "No existen rutas para esta aeronave en " & MiAeropuerto1

        Dim dataAdapter2 As New MySqlDataAdapter("SELECT id,n_vuelo,origen,CiudadDEP,IATAdep,destino,CiudadDES,IATAdes from rutas_carrera WHERE icao=@icao and origen = @origen order by destino ASC", connection)
        dataAdapter2.SelectCommand.Parameters.AddWithValue("@icao", Icao)
        dataAdapter2.SelectCommand.Parameters.AddWithValue("@origen", MiAeropuerto1)
        Dim table2 As New DataTable

        ' The count runs first, so the grid is filled only when at least one route exists.
        If ContarFilas("SELECT COUNT(id) from rutas_carrera WHERE icao=@icao and origen = @origen",
                       "@icao", Icao, "@origen", MiAeropuerto1) > 0 Then
            ContarRutas = True
        Else
            ContarRutas = False
        End If

        If ContarRutas = True Then
            DataGridView1.Visible = True
            Panel2.Visible = False

            table2.Rows.Clear()

            dataAdapter2.Fill(table2)
            If table2.Rows.Count > 0 Then

                DataGridView1.DataSource = table2
                DataGridView1.ColumnHeadersVisible = False
                DataGridView1.RowHeadersVisible = False
                DataGridView1.AllowUserToAddRows = False
                DataGridView1.AllowUserToDeleteRows = False
                DataGridView1.ReadOnly = True
                ' Defaults rutaID to the grid's current row, the first route. A later click on the
                ' grid reads its own selection.
                rutaID = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("id").Value.ToString()
                connection.Close()
            End If
        Else
            Panel1.Visible = False
            DataGridView1.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Looks up the selected airframe, builds the flight-plan request from the route and aircraft
    ''' data, opens it in the browser and starts polling for the resulting reservation.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim tipoPlan As String = "IFR"
        Dim matricula As String
        Dim selcal As String
        Dim fin As String
        Dim idSimbrief As String
        Dim avionesCatID As String

        Dim dataadapter5 As New MySqlDataAdapter("SELECT matricula,selcal,fin,id_simbrief,aviones_cat_id,aviones_op_id FROM flota WHERE id = @id", connection)
        dataadapter5.SelectCommand.Parameters.AddWithValue("@id", FlotaID)
        Dim table5 As New DataTable
        ' FlotaID 0 finds no row, so no aircraft of this type is available.
        dataadapter5.Fill(table5)
        ' FlotaID 0 finds no row: no aircraft of this type is available.
        If table5.Rows.Count = 0 Then
            MessageBox.Show("No hay aeronave disponible")
            Exit Sub
        End If

        ' Columns are read by position in this SELECT's order: registration, selcal, fin, the
        ' planner type id and the category id.
        matricula = table5(0)(0).ToString
        selcal = table5(0)(1).ToString
        fin = table5(0)(2).ToString
        idSimbrief = table5(0)(3).ToString
        avionesCatID = table5(0)(4).ToString

        Dim unitsSimbrief As String = "KGS"
        Dim contpctSimbrief As String = "AUTO"
        Dim resvruleSimbrief As String = "45"
        Dim navlogSimbrief As String = "1"
        Dim etopsSimbrief As String = "1"
        Dim stepclimbsSimbrief As String = "1"
        Dim tlrSimbrief As String = "1"
        Dim notamsSimbrief As String = "1"
        Dim firnotSimbrief As String = "0"
        Dim mapsSimbrief As String = "detail"
        Dim airlineSimbrief As String = "GALROTIA"
        ' Mid is 1-based, so this takes up to four characters starting at the fourth. "ABC1234"
        ' gives "1234". A shorter value gives whatever remains.
        Dim fltnumSimbrief As String = Mid(N_vuelo, 4, 4)
        Dim civalueSimbrief As String = "AUTO"
        ' Planned departure is the current UTC time plus 20 minutes. Date, hour and minute all
        ' come from the shifted value, so 23:50 UTC gives hour 00, minute 10 and the next day's
        ' date.
        Dim Fecha As Date = DateTime.UtcNow
        Fecha = Fecha.AddMinutes(20)
        Dim MysqlFecha As String = Fecha.ToString("yyyy-MM-dd HH:mm:ss")
        Dim dateSimbrief As String = Fecha.ToString("ddMMyy")
        Dim deph As String = Fecha.ToString("HH")
        Dim depm As String = Fecha.ToString("mm")
        Dim AvionIcao As String = Icao

        ' A non-empty id_simbrief on the airframe replaces the plain ICAO type sent as the
        ' aircraft type.
        If idSimbrief <> "" Then
            AvionIcao = idSimbrief
        End If

        Dim link As String = "http://ops.example/SydeRia/Simbrief.php?ops=1" &
            "&idioma=es" &
            "&userID=" & UserID &
            "&simbriefID=" & SimbriefID &
            "&vatsimID='" & VatsimID &
            "'&ivaoID=" & IvaoID &
            "&nivelUsuario=" & NivelUsuario &
            "&rutas_carreraID=" & Variables.Rutas_carreraID &
            "&type=" & AvionIcao &
            "&orig=" & origen &
            "&dest=" & destino &
            "&units=" & unitsSimbrief &
            "&contpct=" & contpctSimbrief &
            "&resvrule=" & resvruleSimbrief &
            "&navlog=" & navlogSimbrief &
            "&etops=" & etopsSimbrief &
            "&stepclimbs=" & stepclimbsSimbrief &
            "&tlr=" & tlrSimbrief &
            "&notams=" & notamsSimbrief &
            "&firnot=" & firnotSimbrief &
            "&maps=" & mapsSimbrief &
            "&airline=" & airlineSimbrief &
            "&fltnum=" & fltnumSimbrief &
            "&civalue=" & civalueSimbrief &
            "&date=" & dateSimbrief &
            "&deph=" & deph &
            "&depm=" & depm &
            "&reg=" & matricula &
            "&sesion=carrera"

        ' UseShellExecute hands the URL to the operating system, which opens it with the default
        ' browser instead of treating it as an executable path.
        Dim objProcess As New Process
        objProcess.StartInfo.FileName = link
        objProcess.StartInfo.UseShellExecute = True
        objProcess.Start()

        ' Polling starts only after the request is opened, because the reservation row is expected
        ' to appear as a result of it.
        Timer1.Enabled = True

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Sets the shared DeCarreraSimbrief flag before the airport panel opens, then closes this
        ' form.
        DeCarreraSimbrief = True
        Funciones.AbrirPanel(Of MiAeropuerto)()
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' Any reserva row for the user counts as the booking being done.
        If ContarFilas("SELECT COUNT(*) from reserva WHERE userID = @userID", "@userID", UserID) > 0 Then

            ' Switches the main form's buttons to the booked state: flying is disabled and the
            ' tracking and planning buttons are enabled.
            FormPrincipal.btnVolar.Enabled = False
            FormPrincipal.btnXSNacars.Enabled = True
            FormPrincipal.btnSimbrief.Enabled = True

            Funciones.AbrirPanel(Of Reserva)()
            ' The timer is stopped before Close so no further tick opens the reservation panel
            ' again.
            Timer1.Enabled = False
            Me.Close()

        End If

    End Sub
End Class
