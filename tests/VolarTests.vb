''' <summary>Volar and the free and event modes.</summary>
Public Class VolarTests
    ''' <summary>
    ''' Booking columns read back through Sql; eventosID comes last, so a trailing empty field, as
    ''' in "libre|GALROTIA01L|EC-GRA|LEMD|LEBL|", means no event.
    ''' </summary>
    Private Const Reserva = "SELECT tipo,n_vuelo,matricula,origen,destino,eventosID FROM reserva WHERE userID = @p0"

    <Fact>
    Public Sub Volar_CadaBotonAbreSuModo()
        Iniciar()
        EnUi(Sub()
                 ' One Volar instance serves all eight buttons, and each click must put a panel of
                 ' exactly the paired type in front, since the check compares GetType values
                 ' rather than testing for a subtype.
                 Dim menu = MenuVolar()
                 For Each modo In {(menu.btnLibre, GetType(Libre)), (menu.btnCarrera, GetType(Carrera)), (menu.btnCarreraSimbrief, GetType(CarreraSimbrief)),
                                   (menu.btnTour, GetType(Tour)), (menu.btnTourSimbrief, GetType(TourSimbrief)), (menu.btnEvento, GetType(Evento)),
                                   (menu.btnEventoSimbrief, GetType(EventoSimbrief)), (menu.btnLibreSimbrief, GetType(LibreSimbrief))}
                     modo.Item1.PerformClick()
                     Assert.Equal(modo.Item2, Panel().GetType())
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub Libre_CompruebaYReservaUnAvionDeAlquiler()
        Iniciar()
        EnUi(Sub()
                 MenuVolar().btnLibre.PerformClick()
                 Dim libre = DirectCast(Panel(), Libre)
                 ' Opening Libre already selects flota 1, before any choice is made.
                 Assert.Equal("1", FlotaID)
                 ' Choosing B738 must show its registration, EC-GRC, in Label1.
                 libre.ComboBox1.SelectedValue = "B738"
                 Assert.Equal("EC-GRC", libre.Label1.Text)
                 libre.TextBoxOrigen.Text = "lemd"
                 libre.TextBoxDestino.Text = "lebl"
                 ' Button1 checks the airports: LEMD to LEBL gives 261 miles and 0:34 hours, and
                 ' an empty altitude stays empty.
                 libre.Button1.PerformClick()
                 Assert.Equal("261 Millas - 0:34 Horas", libre.LabelDistancia.Text)
                 Assert.Equal("", libre.TextBoxAltitud.Text)
                 ' An unknown destination shows the error and hides Button2; nothing is stored
                 ' yet, so Sql returns Nothing for lack of rows.
                 libre.TextBoxDestino.Text = "zzzz"
                 libre.Button1.PerformClick()
                 Assert.Equal("Error: El aeropuerto no exite", libre.LabelDestino.Text)
                 Assert.True(libre.LabelDestino.Visible)
                 Assert.False(libre.Button2.Visible)
                 Assert.Null(Sql(Reserva, 1))
                 libre.TextBoxDestino.Text = "lebl"
                 ' An altitude typed as 350 must read 35000 after the check, the figure later
                 ' stored with the booking.
                 libre.TextBoxAltitud.Text = "350"
                 libre.Button1.PerformClick()
                 Assert.Equal("35000", libre.TextBoxAltitud.Text)
                 ' The first booking attempt lacks fuel and route and must give exactly one
                 ' message.
                 libre.Button2.PerformClick()
                 Assert.Equal({"Faltan datos que insertar"}, Mensajes)
                 libre.TextBoxCombustible.Text = "6000"
                 ' The route typed in lower case as "dct bcn" is expected to be stored as DCT BCN.
                 libre.TextBoxRuta.Text = "dct bcn"
                 libre.Button1.PerformClick()
                 libre.Button2.PerformClick()
                 Assert.IsType(Of Reserva)(Panel())
                 Assert.False(FormPrincipal.btnVolar.Enabled)
             End Sub)
        ' Replace inserts the extra columns before FROM, so after the empty eventosID come the
        ' alternate, route, altitude, fuel and both flag columns.
        Assert.Equal("libre|GALROTIA01L|EC-GRC|LEMD|LEBL||LEPA|DCT BCN|35000|6000|ES|ES",
                     Sql(Reserva.Replace(" FROM", ",alternativo,ruta,altitud,combustible,bandOr,banDes FROM"), 1))
        ' The rented aircraft must be marked as reserved in flota.
        Assert.Equal("1", Sql("SELECT reservado FROM flota WHERE matricula = @p0", "EC-GRC"))
    End Sub

    <Fact>
    Public Sub LibreSimbrief_EnviaAlPortalYAbreLaReserva()
        Iniciar()
        EnUi(Sub()
                 MenuVolar().btnLibreSimbrief.PerformClick()
                 Dim libre = DirectCast(Panel(), LibreSimbrief)
                 libre.TextBoxOrigen.Text = "lemd"
                 libre.TextBoxDestino.Text = "lebl"
                 libre.Button1.PerformClick()
                 Assert.Equal("261 Millas - 0:34 Horas", libre.LabelDistancia.Text)
                 libre.TextBoxDestino.Text = "zzzz"
                 libre.Button1.PerformClick()
                 ' An unknown destination hides Button2, and a valid destination must bring it
                 ' back before the send.
                 Assert.False(libre.Button2.Visible)
                 libre.TextBoxDestino.Text = "lebl"
                 libre.Button1.PerformClick()
                 libre.Button2.PerformClick()
             End Sub)
        ' The send returns before the booking exists, so EsperarReserva polls until Reserva opens
        ' and the menu has switched.
        EsperarReserva()
        ' The last field is eventosID, empty for a free flight, and the aircraft is EC-GRA
        ' although the test never chose one.
        Assert.Equal("libre|GALROTIA01L|EC-GRA|LEMD|LEBL|", Sql(Reserva, 1))
        ' Mi Simbrief straight after the planning page, with no Inicio in between.
        AbrirMiSimbrief("Plan de vuelo GALROTIA01L")
    End Sub

    <Fact>
    Public Sub Evento_ReservaElVueloDelEventoElegido()
        Iniciar()
        EnUi(Sub()
                 MenuVolar().btnEvento.PerformClick()
                 Dim evento = DirectCast(Panel(), Evento)
                 ' Opening Evento selects event 2; choosing 1 instead must store eventosID 1.
                 Assert.Equal("2", EventosID)
                 evento.ComboBoxEvento.SelectedValue = 1
                 evento.TextBoxOrigen.Text = "lemd"
                 evento.TextBoxDestino.Text = "lepa"
                 evento.TextBoxAltitud.Text = "280"
                 evento.TextBoxCombustible.Text = "7000"
                 evento.TextBoxRuta.Text = "dct"
                 evento.Button1.PerformClick()
                 evento.Button2.PerformClick()
                 Assert.IsType(Of Reserva)(Panel())
             End Sub)
        Assert.Equal("evento|GALROTIA01E|EC-GRA|LEMD|LEPA|1", Sql(Reserva, 1))
    End Sub

    <Fact>
    Public Sub EventoSimbrief_ElEventoElegidoPasaAlPortal()
        Iniciar()
        EnUi(Sub()
                 MenuVolar().btnEventoSimbrief.PerformClick()
                 Dim lista = DirectCast(Panel(), EventoSimbrief)
                 ' Two events are listed, and row 1 must open EventoSimbrief2 and store eventosID
                 ' 1.
                 Assert.Equal(2, lista.DataGridView1.Rows.Count)
                 ClicFila(lista.DataGridView1, 1)
                 Dim plan = DirectCast(Panel(), EventoSimbrief2)
                 plan.TextBoxOrigen.Text = "lexx"
                 plan.TextBoxDestino.Text = "lepa"
                 plan.Button1.PerformClick()
                 ' Each Button1 check tests both airports again: an unknown origin or destination
                 ' hides Button2, and it shows only when both are valid.
                 Assert.True(plan.LabelOrigen.Visible)
                 Assert.Equal("Error: El aeropuerto no exite", plan.LabelOrigen.Text)
                 Assert.False(plan.Button2.Visible)
                 plan.TextBoxOrigen.Text = "lemd"
                 plan.Button1.PerformClick()
                 Assert.True(plan.Button2.Visible)
                 plan.TextBoxDestino.Text = "zzzz"
                 plan.Button1.PerformClick()
                 Assert.False(plan.Button2.Visible)
                 plan.TextBoxDestino.Text = "lepa"
                 plan.Button1.PerformClick()
                 plan.Button2.PerformClick()
             End Sub)
        EsperarReserva()
        Assert.Equal("evento|GALROTIA01E|EC-GRA|LEMD|LEPA|1", Sql(Reserva, 1))
    End Sub

    <Fact>
    Public Sub CadaModo_NoOfreceElAvionPropioQueEstaEnElHangar()
        Iniciar()
        ' Puts the aircraft with propiedad 1 in the hangar, so every mode must still end up on
        ' flota 2.
        Sql("UPDATE flota SET hangar = 1 WHERE propiedad = @p0", 1)
        EnUi(Sub()
                 For Each modo In {"btnLibre", "btnLibreSimbrief", "btnEvento", "btnEventoSimbrief", "btnCarrera", "btnCarreraSimbrief", "btnTour", "btnTourSimbrief"}
                     AbrirModo(modo)
                     ' Setting B738 and then A320 forces a real change of selection even if A320
                     ' was already selected.
                     Hijo(Of ComboBox)("ComboBox1").SelectedValue = "B738"
                     Hijo(Of ComboBox)("ComboBox1").SelectedValue = "A320"
                     ' The tour modes take an aircraft only once a leg is clicked.
                     If TypeOf Panel() Is Tour2 OrElse TypeOf Panel() Is TourSimbrief2 Then ClicFila(Hijo(Of DataGridView)("DataGridView1"), 0)
                     ' One loop covers all eight modes, so the failure message names the mode and
                     ' the aircraft it took.
                     Assert.True("2" = FlotaID, modo & " took aircraft " & FlotaID)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub SinAviones_NingunModoOfreceComprobarNiEnvia()
        Iniciar()
        ' Marks every aircraft as reserved; the two career modes are not part of this loop.
        Sql("UPDATE flota SET reservado = 1")
        EnUi(Sub()
                 For Each modo In {"btnLibre", "btnLibreSimbrief", "btnEvento", "btnEventoSimbrief", "btnTour", "btnTourSimbrief"}
                     AbrirModo(modo)
                     ' In the tour modes the leg list still opens, and Button2 refuses with one
                     ' message, which is cleared so the next mode again expects exactly one; the
                     ' other modes must keep Panel1 hidden.
                     If TypeOf Panel() Is Tour2 OrElse TypeOf Panel() Is TourSimbrief2 Then
                         ClicFila(Hijo(Of DataGridView)("DataGridView1"), 0)
                         Hijo(Of Button)("Button2").PerformClick()
                         Assert.Equal({"No hay aeronave disponible"}, Mensajes)
                         Mensajes.Clear()
                     Else
                         Assert.False(Hijo(Of Panel)("Panel1").Visible, modo)
                     End If
                 Next
             End Sub)
        ' No mode may have stored a booking.
        Assert.Null(Sql(Reserva, 1))
    End Sub

    <Fact>
    Public Sub SoloDeAlquiler_ElPanelDeComprobarSeMuestra()
        Iniciar()
        ' Only the propiedad 1 aircraft are reserved, so the rental EC-GRB remains, and both free
        ' modes must show Panel1 with it.
        Sql("UPDATE flota SET reservado = 1 WHERE propiedad = @p0", 1)
        EnUi(Sub()
                 For Each modo In {"btnLibre", "btnLibreSimbrief"}
                     AbrirModo(modo)
                     Assert.Equal("EC-GRB", Hijo(Of Label)("Label1").Text)
                     Assert.True(Hijo(Of Panel)("Panel1").Visible, modo)
                 Next
             End Sub)
    End Sub
End Class
