' Lets a pilot book the next leg of a tour. On load it reads the tour's aircraft category, lists
' the free aircraft types of that category in ComboBox1 and fills DataGridView1 with the tour legs
' the pilot has not yet reported. Clicking a leg picks an aircraft of the chosen type, preferring
' one the pilot owns and otherwise a random rental, and loads the leg's airports into shared
' values. Button2 then records the booking from the typed route, fuel and altitude, while Timer1
' polls for an existing booking and switches to the Reserva panel once one appears. The selected
' type, leg and aircraft pass between handlers through shared variables such as Icao, N_vuelo and
' FlotaID.
Imports MySqlConnector

Public Class Tour2

    ''' <summary>
    ''' One connection object serves every query in the form; each adapter's Fill opens it when it
    ''' is closed.
    ''' </summary>
    Dim connection As New MySqlConnection(cadenaConexion)
    Dim aviones_cat_id As String
    ''' <summary>
    ''' Id of the selected tour leg; DataGridView1_Click reads it to load that leg's airports and
    ''' distance.
    ''' </summary>
    Dim rutaID As String
    Dim ciudadOr As String
    Dim IATAor As String
    Dim ciudadDes As String
    Dim IATAdes As String
    ''' <summary>
    ''' Number of free aircraft of the chosen type the pilot owns; zero sends DataGridView1_Click to
    ''' the rental search.
    ''' </summary>
    Dim ContarComprados As Integer
    Dim distancia1 As String

    Private Sub Tour2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Assumes the tour exists: with no row for TourID, reading the first row fails.
        Dim cn As New MySqlDataAdapter("SELECT aviones_cat_id from tours_galrotia WHERE id = @tourID", connection)
        cn.SelectCommand.Parameters.AddWithValue("@tourID", TourID)
        Dim dt As New DataTable
        cn.Fill(dt)
        aviones_cat_id = dt(0)(0).ToString

        ' Grouping returns each free type once, so ComboBox1 lists aircraft types rather than
        ' single aircraft, sorted by icao.
        Dim cn1 As New MySqlDataAdapter("SELECT icao FROM flota WHERE reservado = 0 and hangar = 0 and aviones_cat_id = @catID group by icao order by icao ASC", connection)
        cn1.SelectCommand.Parameters.AddWithValue("@catID", aviones_cat_id)
        Dim dt1 As New DataTable
        cn1.Fill(dt1)

        ComboBox1.DataSource = dt1
        ComboBox1.ValueMember = "icao"
        ComboBox1.DisplayMember = "icao"
        ' Read again after ValueMember is set, so Icao holds the icao text of the first entry. With
        ' no type listed, Icao is Nothing and no aircraft is found.
        Icao = ComboBox1.SelectedValue?.ToString

        LoadData()
    End Sub

    Private Sub LoadData()
        ' Excludes legs whose id the pilot already has in a tour PIREP, so the grid shows only
        ' legs still to fly, in id order.
        Dim cnRutas As New MySqlDataAdapter("SELECT id,n_vuelo,origen,destino from rutas_tours WHERE toursID = @tourID and id NOT IN(SELECT rutaTourID from pireps WHERE toursID != 0 and userID = @userID) order by id ASC", connection)
        cnRutas.SelectCommand.Parameters.AddWithValue("@tourID", TourID)
        cnRutas.SelectCommand.Parameters.AddWithValue("@userID", UserID)
        Dim dtRutas As New DataTable
        DataGridView1.Visible = True
        dtRutas.Rows.Clear()
        cnRutas.Fill(dtRutas)
        ' With no legs left the grid gets no data source, and rutaID and N_vuelo keep their
        ' earlier values.
        If dtRutas.Rows.Count > 0 Then
            DataGridView1.DataSource = dtRutas
            DataGridView1.ColumnHeadersVisible = False
            DataGridView1.RowHeadersVisible = False
            DataGridView1.AllowUserToAddRows = False
            DataGridView1.AllowUserToDeleteRows = False
            DataGridView1.ReadOnly = True
            ' rutaID comes from the grid's current row, while N_vuelo below comes from the first
            ' row of the table.
            rutaID = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("id").Value.ToString
            N_vuelo = dtRutas(0)(1)
            connection.Close()
        End If
    End Sub

    Private Sub DataGridView1_Click(sender As Object, e As EventArgs) Handles DataGridView1.Click
        ' With every leg flown the grid is empty and there is nothing to show.
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        Panel1.Visible = True
        ' Counts aircraft of the chosen type that the pilot owns and that are neither reserved nor
        ' in the hangar.
        Dim cnContar As New MySqlDataAdapter("SELECT COUNT(*) as contar from flota WHERE icao = @icao and propiedad = @userID and reservado = 0 and hangar = 0", connection)
        cnContar.SelectCommand.Parameters.AddWithValue("@icao", Icao)
        cnContar.SelectCommand.Parameters.AddWithValue("@userID", UserID)
        Dim dtContar As New DataTable
        cnContar.Fill(dtContar)
        ContarComprados = Convert.ToInt32(dtContar(0)(0))

        rutaID = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("id").Value.ToString
        Label9.Text = N_vuelo
        If ContarComprados > 0 Then

            ComboBox2.Visible = True
            Dim cb_flota As New MySqlDataAdapter("SELECT id,matricula FROM flota WHERE reservado = 0 and hangar = 0 and propiedad = @userID and icao = @icao order by matricula ASC", connection)
            cb_flota.SelectCommand.Parameters.AddWithValue("@userID", UserID)
            cb_flota.SelectCommand.Parameters.AddWithValue("@icao", Icao)
            Dim dtb_flota As New DataTable
            cb_flota.Fill(dtb_flota)

            ComboBox2.DataSource = dtb_flota
            ComboBox2.DisplayMember = "matricula"
            ComboBox2.ValueMember = "id"
            ' Assigned after binding, so the first registration's id is the last value written,
            ' whatever ComboBox2's change handler stored during binding.
            FlotaID = dtb_flota(0)(0).ToString

        Else
            ComboBox2.Visible = False
            ' The pilot owns none, so look for any free aircraft of this type offered for rent.
            Dim cnAlquiler As New MySqlDataAdapter("SELECT COUNT(id) from flota WHERE  icao = @icao and hangar = 0 and reservado = 0 and disponible_alquiler = 1 ORDER BY RAND() LIMIT 1", connection)
            cnAlquiler.SelectCommand.Parameters.AddWithValue("@icao", Icao)
            Dim dtAlquiler As New DataTable
            cnAlquiler.Fill(dtAlquiler)
            If Convert.ToInt32(dtAlquiler(0)(0)) > 0 Then
                ComboBox2.Visible = False
                ' ORDER BY RAND() LIMIT 1 picks one rentable aircraft at random, so repeated
                ' clicks can offer a different registration.
                Dim cnAvionAlquiler As New MySqlDataAdapter("SELECT id,matricula from flota WHERE icao = @icao and hangar = 0 and reservado = 0 and disponible_alquiler = 1 ORDER BY RAND() LIMIT 1", connection)
                cnAvionAlquiler.SelectCommand.Parameters.AddWithValue("@icao", Icao)
                Dim dtAvionAlquiler As New DataTable
                cnAvionAlquiler.Fill(dtAvionAlquiler)
                FlotaID = dtAvionAlquiler(0)(0).ToString
                Label10.Visible = True
                Label10.Text = dtAvionAlquiler(0)(1).ToString
            Else
                ' Button2_Click compares FlotaID with "0" and refuses to book.
                FlotaID = 0
                Label10.Text = "No hay aeronave disponible"
            End If
        End If

        ' Reloads the chosen leg by id and copies its fields into the shared values shown below.
        Dim cnRuta As New MySqlDataAdapter("SELECT id,n_vuelo,origen,destino,alternativo,distancia from rutas_tours WHERE id = @rutaID", connection)
        cnRuta.SelectCommand.Parameters.AddWithValue("@rutaID", rutaID)
        Dim dtRuta As New DataTable
        cnRuta.Fill(dtRuta)

        RutaTourID = dtRuta(0)(0)
        N_vuelo = dtRuta(0)(1)
        Origen = dtRuta(0)(2)
        Destino = dtRuta(0)(3)
        Alternativo = dtRuta(0)(4)
        distancia1 = dtRuta(0)(5)

        Label9.Text = N_vuelo
        Label4.Text = "Origen: " & Origen
        Label5.Text = "Destino: " & Destino
        Label3.Text = "Alternativo: " & Alternativo

        ' The origin and destination idents are looked up for their country codes in BandOr and
        ' BanDes; an ident missing from airports makes the first-row read fail.
        Dim cnBandOr As New MySqlDataAdapter("SELECT iso_country FROM airports WHERE ident = @ident", connection)
        cnBandOr.SelectCommand.Parameters.AddWithValue("@ident", Origen)
        Dim dtBandOr As New DataTable
        cnBandOr.Fill(dtBandOr)

        BandOr = dtBandOr(0)(0).ToString

        Dim cnBanDes As New MySqlDataAdapter("SELECT iso_country FROM airports WHERE ident = @ident", connection)
        cnBanDes.SelectCommand.Parameters.AddWithValue("@ident", Destino)
        Dim dtBanDes As New DataTable
        cnBanDes.Fill(dtBanDes)

        BanDes = dtBanDes(0)(0).ToString
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Hides the leg details so an aircraft found for the previous type is not shown; clicking
        ' a leg again searches for the new type.
        Panel1.Visible = False
        Icao = ComboBox1.SelectedValue.ToString
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' The owned aircraft the pilot picks replaces the first one.
        FlotaID = ComboBox2.SelectedValue.ToString
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' FlotaID 0: no aircraft of this type is available to book.
        If FlotaID = "0" Then
            MessageBox.Show("No hay aeronave disponible")
            Exit Sub
        End If
        If TextBoxRuta.Text <> "" Then
            Combustible = TextBoxCombustible.Text
            Ruta = TextBoxRuta.Text.ToUpper
            Altitud = TextBoxAltitud.Text
            ' The cost index is fixed at 45 for tour bookings.
            CI = "45"
            Dim valor As Integer
            ' Empty or out-of-range altitude text fails TryParse and stops the booking.
            If Not Integer.TryParse(Altitud, valor) Then
                MessageBox.Show("Faltan datos que insertar")
                Exit Sub
            End If
            ' A short altitude is taken as a flight level: 350 becomes "35000", while 12000 is
            ' kept as typed.
            If valor < 1000 Then
                Altitud = Altitud + "00"
            End If
            ' The booking is stored before the main view is reset and the Reserva panel opened;
            ' this form closes last.
            InsertarReserva("tour")
            FunInicio()
            AbrirPanel(Of Reserva)()
            Me.Close()
        Else
            MessageBox.Show("Debe insertar la ruta")
        End If
    End Sub

    Private Sub TextBoxCombustible_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxCombustible.KeyPress
        ' Only digits and control keys such as Backspace reach the box; any other key is swallowed
        ' and a warning shown.
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            MessageBox.Show("Sólo Números", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub TextBoxAltitud_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxAltitud.KeyPress
        ' Same digit-only rule as the fuel box.
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            MessageBox.Show("Sólo Números", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Polls for any booking the pilot holds, whichever screen created it.
        Dim cnReserva As New MySqlDataAdapter("SELECT COUNT(*) from reserva WHERE userID = @userID", connection)
        cnReserva.SelectCommand.Parameters.AddWithValue("@userID", UserID)
        Dim dtReserva As New DataTable
        cnReserva.Fill(dtReserva)
        If Convert.ToInt32(dtReserva(0)(0)) > 0 Then
            ' With a booking in place the main form blocks a new flight and enables btnXSNacars
            ' and btnSimbrief.
            FormPrincipal.btnVolar.Enabled = False
            FormPrincipal.btnXSNacars.Enabled = True
            FormPrincipal.btnSimbrief.Enabled = True
            AbrirPanel(Of Reserva)()


            ' The timer stops before the form closes so the poll does not run again.
            Timer1.Enabled = False
            Me.Close()
        End If
    End Sub
End Class
