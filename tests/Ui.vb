Imports System.Collections.Concurrent
Imports System.Configuration
Imports System.Threading
Imports MySqlConnector

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests' steps on one UI thread, where FormPrincipal's default instance lives, with the
''' sample database loaded afresh and message boxes answered and kept.
''' </summary>
Public Module Ui
    Private ReadOnly pasos As New BlockingCollection(Of Action)
    Private hilo As Thread
    ''' <summary>What an event handler threw on the UI thread, where WinForms catches it.</summary>
    Private errorUi As Exception
    ''' <summary>The texts of the message boxes shown since Iniciar.</summary>
    Public ReadOnly Mensajes As New List(Of String)

    ''' <summary>Runs accion on the UI thread and rethrows what it throws.</summary>
    Public Sub EnUi(accion As Action)
        If hilo Is Nothing Then
            hilo = New Thread(Sub()
                                  AddHandler Application.ThreadException, Sub(o, e) errorUi = e.Exception
                                  Dim cerrar As New Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
                                  AddHandler cerrar.Tick, AddressOf CerrarMensajes
                                  For Each paso In pasos.GetConsumingEnumerable()
                                      paso()
                                  Next
                              End Sub) With {.IsBackground = True}
            hilo.SetApartmentState(ApartmentState.STA)
            hilo.Start()
        End If
        Dim fallo As Exception = Nothing
        Using hecho As New ManualResetEventSlim()
            pasos.Add(Sub()
                          Try
                              accion()
                              If errorUi IsNot Nothing Then Throw errorUi
                          Catch ex As Exception
                              fallo = ex
                          End Try
                          hecho.Set()
                      End Sub)
            hecho.Wait()
        End Using
        errorUi = Nothing
        If fallo IsNot Nothing Then Throw New Exception(fallo.ToString(), fallo)
    End Sub

    ''' <summary>Loads the sample data and shows a new FormPrincipal for the configured pilot, or for piloto.</summary>
    Public Sub Iniciar(Optional piloto As String = Nothing)
        Dim db = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "db")
        Actualizar(IO.File.ReadAllText(IO.Path.Combine(db, "schema.sql")) & IO.File.ReadAllText(IO.Path.Combine(db, "datos.sql")))
        UserID = If(piloto, ConfigurationManager.AppSettings("UserID"))
        DeCarrera = False
        DeCarreraSimbrief = False
        Mensajes.Clear()
        EnUi(Sub()
                 FormPrincipal.Close()
                 FormPrincipal.Show()
             End Sub)
    End Sub

    ''' <summary>Answers every open message box, keeping its text.</summary>
    Private Sub CerrarMensajes(sender As Object, e As EventArgs)
        For Each caja In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            Mensajes.Add(caja.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(caja).ToString())
            caja.Close()
        Next
    End Sub

    ''' <summary>Pumps the UI thread's messages until hecho holds, for at most the given seconds.</summary>
    Public Function Esperar(hecho As Func(Of Boolean), Optional segundos As Integer = 15) As Boolean
        Dim limite = Date.Now.AddSeconds(segundos)
        Dim resultado = False
        Do
            EnUi(Sub()
                     Application.DoEvents()
                     resultado = hecho()
                 End Sub)
            If resultado OrElse Date.Now > limite Then Return resultado
            Thread.Sleep(100)
        Loop
    End Function

    ''' <summary>The panel in front of FormPrincipal's container.</summary>
    Public Function Panel() As Form
        Return DirectCast(FormPrincipal.PanelContenedor.Controls(0), Form)
    End Function

    ''' <summary>Opens the Volar menu.</summary>
    Public Function MenuVolar() As Volar
        FormPrincipal.btnVolar.PerformClick()
        Return DirectCast(Panel(), Volar)
    End Function

    ''' <summary>Waits for a planning-page booking: Reserva opens and the menu switches.</summary>
    Public Sub EsperarReserva()
        Assert.True(Esperar(Function() TypeOf Panel() Is Reserva), "Reserva did not open")
        EnUi(Sub()
                 Assert.False(FormPrincipal.btnVolar.Enabled)
                 Assert.True(FormPrincipal.btnXSNacars.Enabled And FormPrincipal.btnSimbrief.Enabled)
             End Sub)
    End Sub

    ''' <summary>Clicks Mi Simbrief and waits until the browser stand-in holds a page with texto.</summary>
    Public Sub AbrirMiSimbrief(texto As String)
        Dim pagina = IO.Path.GetTempFileName()
        IO.File.Delete(pagina)
        Environment.SetEnvironmentVariable("SYDERIA_NAVEGADOR", pagina)
        EnUi(Sub() FormPrincipal.btnSimbrief.PerformClick())
        Assert.True(Esperar(Function() IO.File.Exists(pagina) AndAlso IO.File.ReadAllText(pagina).Contains(texto)), "Mi Simbrief did not open " & texto)
    End Sub

    ''' <summary>Raises a control's event as the user's mouse does, by name: "Click", "MouseMove".</summary>
    Public Sub Raton(control As Control, evento As String)
        Dim argumentos As EventArgs = If(evento = "Click", EventArgs.Empty, New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
        GetType(Control).GetMethod("On" & evento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {argumentos})
    End Sub

    ''' <summary>Clicks row fila of a grid: its cell, then the grid.</summary>
    Public Sub ClicFila(grid As DataGridView, fila As Integer)
        grid.CurrentCell = grid.Rows(fila).Cells(1)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(1, fila)})
        Raton(grid, "Click")
    End Sub

    ''' <summary>The control called nombre on the panel in front.</summary>
    Public Function Hijo(Of T As Control)(nombre As String) As T
        Return DirectCast(Panel().Controls.Find(nombre, True)(0), T)
    End Function

    ''' <summary>Opens a flight mode from a new Volar menu by its button's name, through a list's first row where it has one.</summary>
    Public Sub AbrirModo(boton As String)
        MenuVolar()
        Hijo(Of Button)(boton).PerformClick()
        If TypeOf Panel() Is Tour OrElse TypeOf Panel() Is EventoSimbrief Then ClicFila(Hijo(Of DataGridView)("DataGridView1"), 0)
    End Sub

    ''' <summary>Runs texto and gives its first row, the values joined by "|"; @p0, @p1... take valores.</summary>
    Public Function Sql(texto As String, ParamArray valores() As Object) As String
        Dim tabla = Consultar(texto, valores.Select(Function(v, i) New MySqlParameter("@p" & i, v)).ToArray())
        Return If(tabla.Rows.Count = 0, Nothing, String.Join("|", tabla(0).ItemArray))
    End Function
End Module
