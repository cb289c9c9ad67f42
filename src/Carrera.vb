''' <summary>
''' Lets the user pick an aircraft type parked at the current airport (MiAeropuerto1), choose one of
''' that type's routes from rutas_carrera, and submit a "carrera" reservation. Loading the form or
''' changing ComboBox1 sets Icao, fills the route grid through LoadData and picks an aircraft into
''' FlotaID. The user's own aircraft of the type are offered in ComboBox2; otherwise one random
''' rentable aircraft is picked. A grid click copies the chosen route and the country codes of its
''' endpoints into shared variables. Button2 adds fuel, route and altitude, calls InsertarReserva
''' and opens Reserva.
''' </summary>
Public Class Carrera
    ''' <summary>
    ''' One connection is shared by every adapter in the form; each Fill call uses it with its own
    ''' parameters.
    ''' </summary>
    Dim connection As MySqlConnector.MySqlConnection = New MySqlConnector.MySqlConnection(cadenaConexion)
    Dim rutaID As String
    Dim ciudadOr As String
    Dim IATAor As String
    Dim ciudadDes As String
    Dim IATAdes As String
    Dim distancia As String
    ''' <summary>
    ''' Number of the user's own (propiedad = UserID) free aircraft of the selected type at this
    ''' airport; above zero, the owned-aircraft list is used instead of a rental.
    ''' </summary>
    Dim ContarComprados As Integer
    ''' <summary>
    ''' True when LoadData's count finds at least one route for Icao starting at MiAeropuerto1; it
    ''' decides whether the grid is filled or hidden.
    ''' </summary>
    Dim ContarRutas As Boolean
    ''' <summary>
    ''' Distance text of the route last clicked in the grid, read from column 8 of the route query.
    ''' </summary>
    Dim distancia1 As String
    Dim sql As String
    Private Sub Carrera_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both start hidden and are shown only by the branches below that need them.
        Panel2.Visible = False
        Label10.Visible = False
        'Llenar combobox aeronaves
        If LeerEntero("SELECT COUNT(*) from flota WHERE reservado = 0 and hangar = 0 and aeropuerto = @aeropuerto",
                      New MySqlConnector.MySqlParameter("@aeropuerto", MiAeropuerto1)) > 0 Then
            ' GROUP BY icao gives one row per aircraft type, so each type appears once in
            ' ComboBox1 however many free aircraft share it.
            Dim sql As String
            sql = "SELECT icao FROM flota WHERE reservado = 0 and hangar = 0 and aeropuerto = @aeropuerto group by icao order by icao ASC"
            Dim cmd As New MySqlConnector.MySqlDataAdapter(sql, connection)
            cmd.SelectCommand.Parameters.AddWithValue("@aeropuerto", MiAeropuerto1)
            Dim table As New DataTable()
            cmd.Fill(table)
            ' The count above was positive, so an empty table here means the fleet changed between
            ' the two queries.
            If table.Rows.Count > 0 Then
                ComboBox1.ValueMember = "icao"
                ComboBox1.DisplayMember = "icao"
                ' Bound after ValueMember, so ComboBox1_SelectedIndexChanged reads the icao text.
                ComboBox1.DataSource = table
                Icao = ComboBox1.SelectedValue.ToString
                ' LoadData filters routes by Icao, so Icao must be assigned first.
                LoadData()
                Panel1.Visible = False
            Else
                MessageBox.Show("No hay aeronave disponible. Contacte con el admin.")
                ' With no aircraft type to offer, the user is sent back to the Volar panel and
                ' this form closes.
                AbrirPanel(Of Volar)()
                Me.Close()
            End If
            'Comprobar si hay aviones comprados disponibles
            ContarComprados = LeerEntero("SELECT COUNT(*) as contar from flota WHERE icao = @icao and propiedad = @propiedad and reservado = 0 and hangar = 0 and aeropuerto = @aeropuerto",
                                         New MySqlConnector.MySqlParameter("@icao", Icao),
                                         New MySqlConnector.MySqlParameter("@propiedad", UserID),
                                         New MySqlConnector.MySqlParameter("@aeropuerto", MiAeropuerto1))
            ' Owned aircraft take precedence: a rental is looked up only when the count is zero.
            If ContarComprados > 0 Then
                ComboBox2.Visible = True
                Dim sql2 As String
                sql2 = "SELECT id,matricula FROM flota WHERE reservado = 0 and hangar = 0 and propiedad = @propiedad and icao = @icao and aeropuerto = @aeropuerto order by matricula ASC"
                Dim cmd3 As New MySqlConnector.MySqlDataAdapter(sql2, connection)
                cmd3.SelectCommand.Parameters.AddWithValue("@propiedad", UserID)
                cmd3.SelectCommand.Parameters.AddWithValue("@icao", Icao)
                cmd3.SelectCommand.Parameters.AddWithValue("@aeropuerto", MiAeropuerto1)
                Dim table3 As New DataTable
                cmd3.Fill(table3)
                ComboBox2.DataSource = table3
                ComboBox2.DisplayMember = "matricula"
                ComboBox2.ValueMember = "id"
                ' The first owned aircraft becomes the default; because the query orders by
                ' matricula, that is the lowest registration. ComboBox2_SelectedIndexChanged
                ' replaces it when the user picks another.
                FlotaID = table3(0)(0).ToString
            Else
                ComboBox2.Visible = False
                'Comprobar que aeronave icao hay disponible
                If LeerEntero("SELECT COUNT(id) from flota WHERE  icao = @icao and hangar = 0 and reservado = 0 and disponible_alquiler = 1 and aeropuerto = @aeropuerto ORDER BY RAND() LIMIT 1",
                              New MySqlConnector.MySqlParameter("@icao", Icao),
                              New MySqlConnector.MySqlParameter("@aeropuerto", MiAeropuerto1)) > 0 Then
                    ComboBox2.Visible = False
                    ' ORDER BY RAND() LIMIT 1 returns one random rentable aircraft; column 0 is
                    ' its id, stored as FlotaID, and column 1 its registration, shown in Label10.
                    sql = "SELECT id,matricula from flota WHERE icao = @icao and hangar = 0 and reservado = 0 and disponible_alquiler = 1 and aeropuerto = @aeropuerto ORDER BY RAND() LIMIT 1"
                    Dim cmd1 As New MySqlConnector.MySqlDataAdapter(sql, connection)
                    cmd1.SelectCommand.Parameters.AddWithValue("@icao", Icao)
                    cmd1.SelectCommand.Parameters.AddWithValue("@aeropuerto", MiAeropuerto1)
                    Dim table1 As New DataTable()
                    cmd1.Fill(table1)
                    FlotaID = table1(0)(0).ToString
                    Label10.Visible = True
                    Label10.Text = table1(0)(1).ToString
                Else
                    ' FlotaID 0 marks that no aircraft of this type could be assigned.
                    FlotaID = 0
                    Label10.Text = "No hay aeronave disponible"
                End If
            End If
        Else
            MessageBox.Show("no hay flota disponible")
            ' Panel2 is shown and Exit Sub returns before ComboBox1 is bound, so no type, route or
            ' aircraft is selected.
            Panel2.Visible = True
            Exit Sub
        End If



    End Sub


    ''' <summary>
    ''' Redoes Load's route loading and aircraft choice for the newly selected type, clearing the
    ''' previous route details. FlotaID is overwritten each time, so a change of type never keeps an
    ''' aircraft of the old type.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Icao = ComboBox1.SelectedValue.ToString
        Label10.Visible = False
        ' The route detail panel stays hidden until a route of the new type is clicked.
        Panel1.Visible = False
        LoadData()
        'Comprobar si hay aviones comprados disponibles
        ContarComprados = LeerEntero("SELECT COUNT(*) as contar from flota WHERE icao = @icao and propiedad = @propiedad and reservado = 0 and hangar = 0 and aeropuerto = @aeropuerto",
                                     New MySqlConnector.MySqlParameter("@icao", Icao),
                                     New MySqlConnector.MySqlParameter("@propiedad", UserID),
                                     New MySqlConnector.MySqlParameter("@aeropuerto", MiAeropuerto1))
        If ContarComprados > 0 Then
            Label10.Visible = False
            ComboBox2.Visible = True
            Label3.Visible = True
            Dim sql2 As String
            sql2 = "SELECT id,matricula FROM flota WHERE reservado = 0 and hangar = 0 and propiedad = @propiedad and icao = @icao and aeropuerto = @aeropuerto order by matricula ASC"
            Dim cmd3 As New MySqlConnector.MySqlDataAdapter(sql2, connection)
            cmd3.SelectCommand.Parameters.AddWithValue("@propiedad", UserID)
            cmd3.SelectCommand.Parameters.AddWithValue("@icao", Icao)
            cmd3.SelectCommand.Parameters.AddWithValue("@aeropuerto", MiAeropuerto1)
            Dim table3 As New DataTable
            cmd3.Fill(table3)
            ComboBox2.DataSource = table3
            ComboBox2.DisplayMember = "matricula"
            ComboBox2.ValueMember = "id"
            ' Resets FlotaID to the first owned aircraft of the new type, whatever ComboBox2
            ' showed before.
            FlotaID = table3(0)(0).ToString
            Label10.Visible = False
        Else
            'Comprobar que aeronave icao hay disponible
            If LeerEntero("SELECT COUNT(id) from flota WHERE  icao = @icao and hangar = 0 and reservado = 0 and disponible_alquiler = 1 and aeropuerto = @aeropuerto ORDER BY RAND() LIMIT 1",
                          New MySqlConnector.MySqlParameter("@icao", Icao),
                          New MySqlConnector.MySqlParameter("@aeropuerto", MiAeropuerto1)) > 0 Then
                ComboBox2.Visible = False
                Dim sql2 As String
                sql2 = "SELECT id,matricula from flota WHERE icao = @icao and hangar = 0 and reservado = 0 and disponible_alquiler = 1 and aeropuerto = @aeropuerto ORDER BY RAND() LIMIT 1"
                Dim cmd3 As New MySqlConnector.MySqlDataAdapter(sql2, connection)
                cmd3.SelectCommand.Parameters.AddWithValue("@icao", Icao)
                cmd3.SelectCommand.Parameters.AddWithValue("@aeropuerto", MiAeropuerto1)
                Dim table3 As New DataTable()
                cmd3.Fill(table3)
                FlotaID = table3(0)(0).ToString
                Label10.Visible = True
                Label10.Text = table3(0)(1).ToString
            Else
                ' Unlike Load, the "no aircraft" message is made visible here and the handler
                ' returns at once.
                FlotaID = 0
                Label10.Visible = True
                Label10.Text = "No hay aeronave disponible"
                Panel1.Visible = False
                Exit Sub
            End If
        End If


    End Sub

    ''' <summary>
    ''' Loads the clicked route: its id comes from the grid, its fields from rutas_carrera, and the
    ''' origin and destination country codes from airports.
    ''' </summary>
    Private Sub DataGridView1_Click(sender As Object, e As EventArgs) Handles DataGridView1.Click
        Panel1.Visible = True
        Label10.Visible = False

        Dim sql As String
        Icao = ComboBox1.SelectedValue.ToString
        ' Cell 0 holds the route id because LoadData's query lists id as the first column.
        rutaID = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString
        Rutas_carreraID = rutaID
        sql = "SELECT n_vuelo,origen,CiudadDEP,IATAdep,destino,CiudadDES,IATAdes,alternativo,distancia,bandOr,bandDes from rutas_carrera WHERE id = @id order by destino ASC"
        Dim cmd As New MySqlConnector.MySqlDataAdapter(sql, connection)
        cmd.SelectCommand.Parameters.AddWithValue("@id", rutaID)
        Dim table As New DataTable
        cmd.Fill(table)
        ' Indexes follow the SELECT's column order: n_vuelo 0, origen 1, CiudadDEP 2, IATAdep 3,
        ' destino 4, CiudadDES 5, IATAdes 6, alternativo 7, distancia 8.
        N_vuelo = table(0)(0).ToString
        Origen = table(0)(1).ToString
        ciudadOr = table(0)(2).ToString
        IATAor = table(0)(3).ToString
        Destino = table(0)(4).ToString
        ciudadDes = table(0)(5).ToString
        IATAdes = table(0)(6).ToString
        Alternativo = table(0)(7).ToString
        distancia1 = table(0)(8).ToString
        'BUSCAR bandera origen de la base de datos
        Dim sqlbandOrigen As String
        ' The flag comes from airports.iso_country matched on ident = Origen; if no airport
        ' matches, tableOR has no rows and indexing row 0 raises an exception.
        sqlbandOrigen = "SELECT iso_country FROM airports WHERE ident = @ident"
        Dim tableOR As New DataTable
        Dim cmdOR As New MySqlConnector.MySqlDataAdapter(sqlbandOrigen, connection)
        cmdOR.SelectCommand.Parameters.AddWithValue("@ident", Origen)
        cmdOR.Fill(tableOR)
        BandOr = tableOR(0)(0).ToString
        '......destino
        Dim sqlbandDestino As String
        ' Same lookup as the origin flag, keyed on Destino.
        sqlbandDestino = "SELECT iso_country FROM airports WHERE ident = @ident"
        Dim tableDES As New DataTable
        Dim cmdDES As New MySqlConnector.MySqlDataAdapter(sqlbandDestino, connection)
        cmdDES.SelectCommand.Parameters.AddWithValue("@ident", Destino)
        cmdDES.Fill(tableDES)
        BanDes = tableDES(0)(0).ToString
        Label9.Text = N_vuelo
        Label4.Text = "Origen: " & Origen & " " & ciudadOr & " " & IATAor
        Label5.Text = "Destino: " & Destino & " " & ciudadDes & " " & IATAdes
        Label3.Text = "Alternativo: " & Alternativo
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' ValueMember is "id", so FlotaID receives the chosen aircraft's fleet id, not its
        ' registration.
        FlotaID = ComboBox2.SelectedValue.ToString
    End Sub

    ''' <summary>
    ''' Runs a single-value query through a DataTable and returns its first cell as Int32. It
    ''' returns 0 when there are no rows or the cell is DBNull; for example a COUNT of 3 returns 3.
    ''' The ParamArray lets callers pass any number of named parameters inline.
    ''' </summary>
    Private Function LeerEntero(consulta As String, ParamArray parametros() As MySqlConnector.MySqlParameter) As Integer
        Dim adaptador As New MySqlConnector.MySqlDataAdapter(consulta, connection)
        adaptador.SelectCommand.Parameters.AddRange(parametros)
        Dim tabla As New DataTable()
        adaptador.Fill(tabla)
        If tabla.Rows.Count = 0 OrElse IsDBNull(tabla.Rows(0)(0)) Then
            Return 0
        End If
        Return Convert.ToInt32(tabla.Rows(0)(0))
    End Function

    Private Sub LoadData()
        Dim sql As String

        Panel2.Visible = False
        ' The message is set before the count is known, so it always names the current airport.
        Label1.Text = "No existen rutas para esta aeronave en " & MiAeropuerto1
        ' The query is prepared here but only run when the count below is positive.
        sql = "SELECT id,n_vuelo,origen,CiudadDEP,IATAdep,destino,CiudadDES,IATAdes from rutas_carrera WHERE icao=@icao and origen = @origen order by destino ASC"
        Dim cmd As New MySqlConnector.MySqlDataAdapter(sql, connection)
        cmd.SelectCommand.Parameters.AddWithValue("@icao", Icao)
        cmd.SelectCommand.Parameters.AddWithValue("@origen", MiAeropuerto1)
        Dim table As New DataTable()

        ' Counts routes first, so the grid is bound only when at least one route exists for this
        ' type and origin.
        If LeerEntero("SELECT COUNT(id) from rutas_carrera WHERE icao=@icao and origen = @origen",
                      New MySqlConnector.MySqlParameter("@icao", Icao),
                      New MySqlConnector.MySqlParameter("@origen", MiAeropuerto1)) > 0 Then
            ContarRutas = True
        Else
            ContarRutas = False
        End If
        If ContarRutas = True Then
            DataGridView1.Visible = True
            Panel2.Visible = False
            table.Rows.Clear()
            cmd.Fill(table)
            If table.Rows.Count > 0 Then
                DataGridView1.DataSource = table
                DataGridView1.ColumnHeadersVisible = False
                DataGridView1.RowHeadersVisible = False
                DataGridView1.AllowUserToAddRows = False
                DataGridView1.AllowUserToDeleteRows = False
                DataGridView1.ReadOnly = True
                ' Right after binding, the current row is the first row, so rutaID starts as the
                ' first route's id until a grid click changes it.
                rutaID = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("id").Value.ToString
                connection.Close()
            End If


        Else
            ' Without routes both the grid and the route detail panel are hidden, so no route can
            ' be clicked.
            Panel1.Visible = False
            DataGridView1.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Lets only digits and control keys such as Backspace reach the box; any other key is
    ''' discarded and an error message is shown.
    ''' </summary>
    Private Sub TextBoxAltitud_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxAltitud.KeyPress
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
    ''' Same digit filter as the altitude box, applied to the fuel amount.
    ''' </summary>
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
    ''' Collects the flight data into shared variables, stores the reservation and moves to the
    ''' Reserva panel; any exception in these steps is reported as missing data.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            'RESERVAR
            If TextBoxRuta.Text <> "" Then
                Combustible = TextBoxCombustible.Text
                Ruta = TextBoxRuta.Text.ToUpper
                Altitud = TextBoxAltitud.Text
                CI = "45"
                Dim altitudInt As Integer
                ' Converting the text to Integer throws when the altitude box is empty, and the
                ' Catch then shows "Faltan datos".
                altitudInt = Altitud
                ' Values below 1000 get two zeros appended: "350" becomes "35000", while "1200"
                ' stays "1200".
                If altitudInt < 1000 Then
                    Altitud = Altitud & "00"
                End If
                ' The flag is set before InsertarReserva("carrera") runs; the form closes only
                ' after FunInicio has run and Reserva has been opened.
                Carrera1 = True
                InsertarReserva("carrera")
                FunInicio()
                AbrirPanel(Of Reserva)()
                Me.Close()
            Else
                MessageBox.Show("Debe insertar la ruta")
            End If

        Catch ex As Exception
            MessageBox.Show("Faltan datos que insertar ")
        End Try
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' DeCarrera is set before MiAeropuerto opens, and this form then closes.
        DeCarrera = True
        AbrirPanel(Of MiAeropuerto)()
        Me.Close()
    End Sub

End Class
