''' <summary>
''' Routes three button clicks to panels, each handler passing a panel type to Funciones.AbrirPanel
''' and doing nothing else.
''' </summary>
Public Class MisDatos

    Private Sub btnMiAeropuerto_Click(sender As Object, e As EventArgs) Handles btnMiAeropuerto.Click
        Funciones.AbrirPanel(Of MiAeropuerto)()
    End Sub

    Private Sub btnMiCuenta_Click(sender As Object, e As EventArgs) Handles btnMiCuenta.Click
        Funciones.AbrirPanel(Of MiCuenta)()
    End Sub

    ''' <summary>
    ''' Button1 opens the flights list, MisVuelos.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Funciones.AbrirPanel(Of MisVuelos)()

    End Sub
End Class
