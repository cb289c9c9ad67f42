''' <summary>
''' Borderless main window: on load it sets the thread culture to es-CO with yyyy/MM/dd short dates
''' and period decimal, comma group separators, then calls FunInicio. Sidebar buttons pass a panel
''' type to AbrirPanel, the title bar drags the window through native calls, and other buttons
''' close, minimize or launch outside programs.
''' </summary>
Public Class FormPrincipal
    Private Declare Sub ReleaseCapture Lib "user32.DLL" ()
    Private Declare Sub SendMessage Lib "user32.DLL" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)

    Private Sub FormPrincipal_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The culture object is replaced first, because the overrides below change this new
        ' instance and would be lost if it were assigned afterwards.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-CO")
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "yyyy/MM/dd"
        ' With these separators, 1234.5 formatted as N2 gives 1,234.50 rather than the Colombian
        ' default of 1.234,50.
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ","

        FunInicio()
    End Sub


    ''' <summary>
    ''' The window has no border, so dragging the title bar sends WM_SYSCOMMAND (&amp;H112) with
    ''' SC_MOVE plus HTCAPTION (&amp;HF012); capture is released first so the system move loop gets
    ''' the mouse. Only a move with the left button held is a drag; a plain hover moves nothing.
    ''' </summary>
    Private Sub PanelBarraTitulo_MouseMove(sender As Object, e As MouseEventArgs) Handles PanelBarraTitulo.MouseMove
        If e.Button = MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Handle, &H112, &HF012, 0)
        End If
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        ' Application.Exit ends the whole application, not only this form.
        Application.Exit()
    End Sub

    Private Sub btnMinimizar_Click(sender As Object, e As EventArgs) Handles btnMinimizar.Click
        WindowState = FormWindowState.Minimized

    End Sub


    Private Sub btnInicio_Click(sender As Object, e As EventArgs) Handles btnInicio.Click
        ' FunInicio runs again here, as it does on load, before the Inicio panel opens.
        FunInicio()
        AbrirPanel(Of Inicio)()
    End Sub

    Private Sub btnVolar_Click(sender As Object, e As EventArgs) Handles btnVolar.Click
        AbrirPanel(Of Volar)()
    End Sub


    Private Sub btnMisDatos_Click(sender As Object, e As EventArgs) Handles btnMisDatos.Click
        AbrirPanel(Of MisDatos)()
    End Sub

    Private Sub btnReserva_Click(sender As Object, e As EventArgs) Handles btnReserva.Click
        ' When HayReserva is false the click does nothing and shows no message.
        If HayReserva Then
            AbrirPanel(Of Reserva)()
        End If

    End Sub


    Private Sub btnXSNacars_Click(sender As Object, e As EventArgs) Handles btnXSNacars.Click
        Try
            Dim Ejecutable As New System.Diagnostics.Process
            ' The path is built by plain string concatenation, so CarpetaEjecucion needs a
            ' trailing separator for ".." to be read as its own segment.
            Ejecutable.StartInfo.FileName = CarpetaEjecucion & "..\XSNacars\XSNacars.exe"
            Ejecutable.Start()
        Catch ex As Exception
            MessageBox.Show("No encuentro XSNacars.exe en su instalación por defecto")
        End Try

    End Sub

    Private Sub btnSimbrief_Click(sender As Object, e As EventArgs) Handles btnSimbrief.Click
        Dim p As New Process()
        p.StartInfo.FileName = Pdf
        ' Shell execution lets Windows open Pdf with whatever program is associated with it.
        p.StartInfo.UseShellExecute = True
        p.Start()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        AbrirPanel(Of MiFlota)()
    End Sub

End Class
