Imports System.Threading

''' <summary>The main window and its menu.</summary>
Public Class PrincipalTests
    ''' <summary>
    ''' The planning-page address stored with the booking; after Inicio, Pdf must return it
    ''' unchanged.
    ''' </summary>
    Private Const Plan = "http://vuelos-ops.example/SydeRia/ofp.php?userID=1"

    ''' <summary>A booking as the portal stores it, then Inicio to load it.</summary>
    Private Sub Reservar()
        ' Writes the booking straight into the database, as the portal would, without any panel;
        ' only the following Inicio click makes the program read it.
        Sql("INSERT INTO reserva (userID,flotaID,aeronave,matricula,n_vuelo,origen,destino,tipo,pdf) VALUES (1,2,'A320','EC-GRB',@p0,'LEMD','LEBL','libre',@p1)", "GALROTIA01L", Plan)
        EnUi(Sub() FormPrincipal.btnInicio.PerformClick())
    End Sub

    <Fact>
    Public Sub Arranque_CargaElPilotoYElMenuSigueLaReserva()
        Iniciar()
        EnUi(Sub()
                 ' Right after start, the pilot's airport and ids are loaded, and with no booking
                 ' only Volar and Mi flota are enabled.
                 Assert.Equal("LEMD", MiAeropuerto1)
                 Assert.Equal("anagarcia|1500001|600001|2", String.Join("|", SimbriefID, VatsimID, IvaoID, NivelUsuario))
                 Assert.True(FormPrincipal.btnVolar.Enabled)
                 Assert.False(FormPrincipal.btnXSNacars.Enabled Or FormPrincipal.btnSimbrief.Enabled)
                 Assert.True(FormPrincipal.Button1.Enabled)
             End Sub)
        ' Once a booking exists the menu flips: Volar is disabled, and XSNacars and Simbrief are
        ' enabled.
        Reservar()
        EnUi(Sub()
                 Assert.True(HayReserva)
                 Assert.Equal(Plan, Pdf)
                 Assert.False(FormPrincipal.btnVolar.Enabled)
                 Assert.True(FormPrincipal.btnXSNacars.Enabled And FormPrincipal.btnSimbrief.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub Minimizar_YCerrar_TerminaElPrograma()
        Iniciar()
        ' Application.Exit leaves its thread's message queue quitting, so this runs on a thread of its own.
        Dim fallo As Exception = Nothing
        ' Any exception on this thread is kept in fallo and rethrown after Join, so that a failing
        ' assertion fails the test instead of ending the process as an unhandled thread exception.
        Dim hilo As New Thread(Sub()
                                   Try
                                       Dim principal = FormPrincipal
                                       principal.Show()
                                       Raton(principal.btnMinimizar, "Click")
                                       ' Pumps messages for about three seconds (30 times 100 ms)
                                       ' so the minimize has taken effect before WindowState is
                                       ' read.
                                       For i = 1 To 30
                                           Application.DoEvents()
                                           Thread.Sleep(100)
                                       Next
                                       Assert.Equal(FormWindowState.Minimized, principal.WindowState)
                                       Raton(principal.btnCerrar, "Click")
                                       ' Closing must dispose the main form itself, not just hide
                                       ' it.
                                       Assert.True(principal.IsDisposed)
                                   Catch ex As Exception
                                       fallo = ex
                                   End Try
                               End Sub)
        hilo.Start()
        hilo.Join()
        If fallo IsNot Nothing Then Throw fallo
    End Sub

    <Fact>
    Public Sub ArrastrarLaBarraDeTitulo_NoTerminaElPrograma()
        Iniciar()
        EnUi(Sub()
                 ' MouseMove is raised with no button held, and the window must stay visible.
                 Raton(FormPrincipal.PanelBarraTitulo, "MouseMove")
                 Assert.True(FormPrincipal.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub Inicio_RecargaElEstadoYMuestraElPanel()
        Iniciar()
        ' Changes the airport only in the database; the Inicio click must reload it into
        ' MiAeropuerto1.
        Sql("UPDATE user SET situacion = @p0 WHERE id = 1", "LEBL")
        EnUi(Sub()
                 FormPrincipal.btnInicio.PerformClick()
                 Assert.IsType(Of Inicio)(Panel())
                 Assert.Equal("LEBL", MiAeropuerto1)
             End Sub)
    End Sub

    <Fact>
    Public Sub Reserva_SoloConReservaMuestraLaDelPiloto()
        Iniciar()
        EnUi(Sub()
                 ' With no booking, the Reserva button must add no Reserva panel to the container.
                 FormPrincipal.btnReserva.PerformClick()
                 Assert.Empty(FormPrincipal.PanelContenedor.Controls.OfType(Of Reserva)())
             End Sub)
        Reservar()
        EnUi(Sub()
                 FormPrincipal.btnReserva.PerformClick()
                 ' Label1 must list the booked flight and the aircraft type with its registration.
                 Dim texto = DirectCast(Panel(), Reserva).Label1.Text
                 Assert.Contains("Vuelo: GALROTIA01L", texto)
                 Assert.Contains("Aeronave: A320  EC-GRB", texto)
             End Sub)
    End Sub

    <Fact>
    Public Sub XSNacars_ArrancaElProgramaOAvisaSiFalta()
        Iniciar()
        Reservar()
        ' The file named by SYDERIA_XSNACARS is read until it holds the booking line, with the
        ' default 15-second wait, and then checked for started.
        Dim registro = IO.Path.GetTempFileName()
        Environment.SetEnvironmentVariable("SYDERIA_XSNACARS", registro)
        EnUi(Sub() FormPrincipal.btnXSNacars.PerformClick())
        Assert.True(Esperar(Function() IO.File.ReadAllText(registro).Contains("pilot 1: GALROTIA01L LEMD-LEBL EC-GRB")))
        Assert.Contains("started", IO.File.ReadAllText(registro))

        ' The executable is moved aside so that it is missing, and the Finally block moves it back
        ' even if the click throws, so later tests still find it.
        Dim ejecutable = CarpetaEjecucion & "../XSNacars/XSNacars.exe"
        IO.File.Move(ejecutable, ejecutable & ".fuera")
        Try
            EnUi(Sub() FormPrincipal.btnXSNacars.PerformClick())
        Finally
            IO.File.Move(ejecutable & ".fuera", ejecutable)
        End Try
        ' The missing program must be reported by exactly one message box.
        Assert.Equal({"No encuentro XSNacars.exe en su instalación por defecto"}, Mensajes)
    End Sub

    <Fact>
    Public Sub MiSimbrief_AbreElPlanDeVueloDeLaReserva()
        Iniciar()
        Reservar()
        ' Waits until the browser page holds the flight plan of the booking that Reservar has just
        ' loaded.
        AbrirMiSimbrief("Plan de vuelo GALROTIA01L")
    End Sub

    <Fact>
    Public Sub MiFlota_MuestraElPanelDeFlota()
        Iniciar()
        EnUi(Sub()
                 ' Button1 of the main window must open MiFlota.
                 FormPrincipal.Button1.PerformClick()
                 Assert.IsType(Of MiFlota)(Panel())
             End Sub)
    End Sub
End Class
