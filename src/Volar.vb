''' <summary>
''' Menu form whose eight button handlers each call Funciones.AbrirPanel with a different type as
''' the generic argument, so each button selects its target by type alone.
''' </summary>
Public Class Volar


    Private Sub btnLibreSimbrief_Click(sender As Object, e As EventArgs) Handles btnLibreSimbrief.Click
        Funciones.AbrirPanel(Of LibreSimbrief)()
        ' Close runs after AbrirPanel returns, and only this handler calls it, so LibreSimbrief is
        ' the one choice that closes this menu.
        Close()
    End Sub

    Private Sub btnLibre_Click(sender As Object, e As EventArgs) Handles btnLibre.Click
        ' Like the six handlers below, this one leaves the menu open.
        Funciones.AbrirPanel(Of Libre)()
    End Sub

    Private Sub btnCarrera_Click(sender As Object, e As EventArgs) Handles btnCarrera.Click
        Funciones.AbrirPanel(Of Carrera)()
    End Sub

    Private Sub btnCarreraSimbrief_Click(sender As Object, e As EventArgs) Handles btnCarreraSimbrief.Click
        Funciones.AbrirPanel(Of CarreraSimbrief)()
    End Sub

    Private Sub btnTourSimbrief_Click(sender As Object, e As EventArgs) Handles btnTourSimbrief.Click
        Funciones.AbrirPanel(Of TourSimbrief)()
    End Sub

    Private Sub btnTour_Click(sender As Object, e As EventArgs) Handles btnTour.Click
        Funciones.AbrirPanel(Of Tour)()
    End Sub

    Private Sub btnEventoSimbrief_Click(sender As Object, e As EventArgs) Handles btnEventoSimbrief.Click
        Funciones.AbrirPanel(Of EventoSimbrief)()
    End Sub

    Private Sub btnEvento_Click(sender As Object, e As EventArgs) Handles btnEvento.Click
        Funciones.AbrirPanel(Of Evento)()
    End Sub


End Class
