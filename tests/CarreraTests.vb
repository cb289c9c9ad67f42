''' <summary>The career and tour modes.</summary>
Public Class CarreraTests
    ''' <summary>
    ''' Columns of the pilot's booking in a fixed order, so Sql joins them into one string such as
    ''' "carrera|GRA0101|EC-GRA|LEMD|LEBL|1||", where the two trailing empty fields are the tour
    ''' columns left without a value.
    ''' </summary>
    Private Const Reserva = "SELECT tipo,n_vuelo,matricula,origen,destino,rutas_carreraID,toursID,rutaTourID FROM reserva WHERE userID = @p0"

    ''' <summary>
    ''' Flight numbers of every grid row in display order, so a whole list can be compared with one
    ''' expected array.
    ''' </summary>
    Private Shared Function Vuelos(grid As DataGridView) As IEnumerable(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("n_vuelo").Value.ToString())
    End Function

    <Fact>
    Public Sub Carrera_ListaLasRutasDelAeropuertoYReserva()
        Iniciar()
        EnUi(Sub()
                 MenuVolar().btnCarrera.PerformClick()
                 Dim carrera = DirectCast(Panel(), Carrera)
                 ' The pilot starts at LEMD, and the grid is expected to list exactly the two
                 ' career routes leaving it, in this order.
                 Assert.Equal({"GRA0101", "GRA0102"}, Vuelos(carrera.DataGridView1))
                 ClicFila(carrera.DataGridView1, 0)
                 Assert.Equal("Origen: LEMD Madrid MAD", carrera.Label4.Text)
                 ' Booking with the route box still empty must raise exactly one message box,
                 ' which the Ui module's timer closes and records in Mensajes.
                 carrera.Button2.PerformClick()
                 Assert.Equal({"Debe insertar la ruta"}, Mensajes)
                 carrera.TextBoxRuta.Text = "dct"
                 carrera.TextBoxAltitud.Text = "350"
                 carrera.TextBoxCombustible.Text = "6000"
                 carrera.Button2.PerformClick()
                 Assert.IsType(Of Reserva)(Panel())
             End Sub)
        ' This runs on the test thread after EnUi has returned, so the row is read once all UI
        ' steps are done: the first route (rutas_carreraID 1) booked on EC-GRA, with both tour
        ' columns empty.
        Assert.Equal("carrera|GRA0101|EC-GRA|LEMD|LEBL|1||", Sql(Reserva, 1))
    End Sub

    <Fact>
    Public Sub Carrera_SinFlotaCambiaDeAeropuertoYVuelveAlNuevo()
        Iniciar()
        ' Moves the pilot to LEBB in the database only; the Inicio click reloads that state, and
        ' Carrera is expected to find no fleet there and show Panel2 instead of a route list.
        Sql("UPDATE user SET situacion = @p0 WHERE id = 1", "LEBB")
        EnUi(Sub()
                 FormPrincipal.btnInicio.PerformClick()
                 MenuVolar().btnCarrera.PerformClick()
                 Dim carrera = DirectCast(Panel(), Carrera)
                 Assert.True(carrera.Panel2.Visible)
                 ' Button3 leads to MiAeropuerto; an unknown code keeps that same panel in front
                 ' and shows its error label.
                 carrera.Button3.PerformClick()
                 Dim aeropuerto = DirectCast(Panel(), MiAeropuerto)
                 aeropuerto.TextBox1.Text = "zzzz"
                 aeropuerto.Button1.PerformClick()
                 Assert.Same(aeropuerto, Panel())
                 Assert.True(aeropuerto.Label4.Visible)
                 aeropuerto.TextBox1.Text = "lemd"
                 ' A valid code, typed in lower case, must switch straight back to Carrera, now
                 ' listing the LEMD routes again.
                 aeropuerto.Button1.PerformClick()
                 Assert.Equal({"GRA0101", "GRA0102"}, Vuelos(DirectCast(Panel(), Carrera).DataGridView1))
             End Sub)
        ' Mensajes is checked only after all the steps, so the missing-fleet message must have
        ' appeared exactly once during the whole sequence.
        Assert.Equal({"no hay flota disponible"}, Mensajes)
    End Sub

    <Fact>
    Public Sub CarreraSimbrief_EnviaLaRutaAlPortalYAbreLaReserva()
        Iniciar()
        ' Takes B738 out of the rental fleet, so the first choice has no aircraft to book.
        Sql("UPDATE flota SET disponible_alquiler = 0 WHERE icao = @p0", "B738")
        EnUi(Sub()
                 MenuVolar().btnCarreraSimbrief.PerformClick()
                 Dim carrera = DirectCast(Panel(), CarreraSimbrief)
                 carrera.ComboBox1.SelectedValue = "B738"
                 ClicFila(carrera.DataGridView1, 0)
                 carrera.Button2.PerformClick()
                 ' The refusal must come as a single message and leave Timer1 disabled.
                 Assert.Equal({"No hay aeronave disponible"}, Mensajes)
                 Assert.False(carrera.Timer1.Enabled)
                 carrera.ComboBox1.SelectedValue = "A320"
                 ' Row 1 is the second route, and Label9 must show its flight number.
                 ClicFila(carrera.DataGridView1, 1)
                 Assert.Equal("GRA0102", carrera.Label9.Text)
                 carrera.Button2.PerformClick()
             End Sub)
        ' The booking through the planning page is not complete when the click returns, so
        ' EsperarReserva polls until Reserva opens before the database is read; the stored flight
        ' number differs from the grid's GRA0102.
        EsperarReserva()
        Assert.Equal("carrera|GALROTIA0102|EC-GRA|LEMD|LPPT|2||", Sql(Reserva, 1))
    End Sub

    <Fact>
    Public Sub Tour_ListaLoPendienteYReservaUnTramo()
        Iniciar()
        EnUi(Sub()
                 MenuVolar().btnTour.PerformClick()
                 Dim lista = DirectCast(Panel(), Tour)
                 ' The seeded data leaves exactly one tour with legs still pending.
                 Assert.Equal(1, lista.DataGridView1.Rows.Count)
                 ClicFila(lista.DataGridView1, 0)
                 Dim tramos = DirectCast(Panel(), Tour2)
                 ' Clicking the tour replaces the list with Tour2, which lists only the legs still
                 ' to fly.
                 Assert.Equal({"GRT0002", "GRT0003"}, Vuelos(tramos.DataGridView1))
                 ClicFila(tramos.DataGridView1, 0)
                 Assert.Equal("Origen: LEBL", tramos.Label4.Text)
                 ' ComboBox2 is set by value, and a route alone is not enough, so the first
                 ' booking attempt is refused with one message.
                 tramos.ComboBox2.SelectedValue = 6
                 tramos.TextBoxRuta.Text = "dct"
                 tramos.Button2.PerformClick()
                 Assert.Equal({"Faltan datos que insertar"}, Mensajes)
                 tramos.TextBoxAltitud.Text = "240"
                 tramos.TextBoxCombustible.Text = "5000"
                 tramos.Button2.PerformClick()
                 Assert.IsType(Of Reserva)(Panel())
             End Sub)
        ' Expected row: tour type, aircraft EC-GRF, leg LEBL to LEPA, no career route, then
        ' toursID 1 and rutaTourID 2.
        Assert.Equal("tour|GRT0002|EC-GRF|LEBL|LEPA||1|2", Sql(Reserva, 1))
    End Sub

    <Fact>
    Public Sub TourSimbrief_ElTramoElegidoPasaAlPortal()
        Iniciar()
        EnUi(Sub()
                 MenuVolar().btnTourSimbrief.PerformClick()
                 ' The first tour row opens TourSimbrief2 with the same two pending legs.
                 ClicFila(DirectCast(Panel(), TourSimbrief).DataGridView1, 0)
                 Dim tramos = DirectCast(Panel(), TourSimbrief2)
                 Assert.Equal({"GRT0002", "GRT0003"}, Vuelos(tramos.DataGridView1))
                 ' Row 1 picks the second leg, LEPA to LEMG, so rutaTourID 3 is expected.
                 ClicFila(tramos.DataGridView1, 1)
                 tramos.ComboBox2.SelectedValue = 6
                 tramos.Button2.PerformClick()
             End Sub)
        EsperarReserva()
        Assert.Equal("tour|GALROTIA0003|EC-GRF|LEPA|LEMG||1|3", Sql(Reserva, 1))
    End Sub

    <Fact>
    Public Sub TourTerminado_ElClicEnLaListaVaciaNoHaceNada()
        Iniciar()
        ' Records both pending legs as flown, which must finish the tour and leave the tour lists
        ' of both modes empty.
        Sql("INSERT INTO pireps (userID,fecha,time,n_vuelo,aeronave,origen,destino,toursID,rutaTourID) VALUES (1,'2026-12-01',1796083200,'GRT0002','A320','LEBL','LEPA',1,2),(1,'2026-12-02',1796169600,'GRT0003','A320','LEPA','LEMG',1,3)")
        EnUi(Sub()
                 For Each modo In {"btnTour", "btnTourSimbrief"}
                     AbrirModo(modo)
                     Assert.Equal(0, Hijo(Of DataGridView)("DataGridView1").Rows.Count)
                     ' Raton raises Click on the empty grid directly, because ClicFila needs an
                     ' existing row; the mode's Panel1 must stay hidden, and the mode name labels
                     ' a failure.
                     Raton(Hijo(Of DataGridView)("DataGridView1"), "Click")
                     Assert.False(Hijo(Of Panel)("Panel1").Visible, modo)
                 Next
             End Sub)
    End Sub
End Class
