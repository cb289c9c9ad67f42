''' <summary>Mis datos and its panels.</summary>
Public Class MisDatosTests
    ''' <summary>
    ''' Clicks a control, so it must run inside EnUi; it returns the menu that was put in front.
    ''' </summary>
    Private Function AbrirMisDatos() As MisDatos
        FormPrincipal.btnMisDatos.PerformClick()
        Return DirectCast(Panel(), MisDatos)
    End Function

    <Fact>
    Public Sub MisDatos_AbreSusTresPaneles()
        Iniciar()
        EnUi(Sub()
                 ' The same menu instance stays usable while each of its buttons replaces the
                 ' panel in front.
                 Dim menu = AbrirMisDatos()
                 menu.btnMiAeropuerto.PerformClick()
                 Assert.IsType(Of MiAeropuerto)(Panel())
                 menu.btnMiCuenta.PerformClick()
                 Assert.IsType(Of MiCuenta)(Panel())
                 menu.Button1.PerformClick()
                 Assert.IsType(Of MisVuelos)(Panel())
             End Sub)
    End Sub

    <Fact>
    Public Sub MiAeropuerto_CambiaDeAeropuertoYCobraElCombustible()
        Iniciar()
        EnUi(Sub()
                 AbrirMisDatos().btnMiAeropuerto.PerformClick()
                 ' Ui.Panel is written in full because the local variable named panel hides the
                 ' module function.
                 Dim panel = DirectCast(Ui.Panel(), MiAeropuerto)
                 panel.TextBox1.Text = "zzzz"
                 panel.Button1.PerformClick()
                 ' An unknown code shows Label4 and changes nothing; the valid code that follows
                 ' must hide it again.
                 Assert.True(panel.Label4.Visible)
                 panel.TextBox1.Text = "lebl"
                 panel.Button1.PerformClick()
                 Assert.False(panel.Label4.Visible)
                 ' The 261-mile move from LEMD to LEBL is expected to cost 26, shown in Label5 and
                 ' also stored as the account entry's concept.
                 Assert.Equal("Traslado de LEMD a LEBL - 261 Millas  -26", panel.Label5.Text)
                 Assert.Equal("LEBL", MiAeropuerto1)
             End Sub)
        ' Both the new situacion and the newest account entry (highest id) are read back after the
        ' UI steps, the entry as -26.00 with two decimals.
        Assert.Equal("LEBL", Sql("SELECT situacion FROM user WHERE id = @p0", 1))
        Assert.Equal("-26.00|Traslado de LEMD a LEBL - 261 Millas  -26", Sql("SELECT valor,concepto FROM cuentas WHERE userID = @p0 ORDER BY id DESC", 1))
    End Sub

    <Fact>
    Public Sub MiCuenta_MuestraLosApuntesRecientesYElSaldo()
        Iniciar()
        EnUi(Sub()
                 AbrirMisDatos().btnMiCuenta.PerformClick()
                 Dim panel = DirectCast(Ui.Panel(), MiCuenta)
                 ' The seeded data holds two entries; row 0 is expected to be the LEBL move, and
                 ' Label1 the balance with two decimals.
                 Assert.Equal(2, panel.DataGridView1.Rows.Count)
                 Assert.StartsWith("Traslado de LEBL", panel.DataGridView1.Rows(0).Cells("concepto").Value.ToString())
                 Assert.Equal("Saldo: 4974.00", panel.Label1.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub MisVuelos_ListaLosDelPilotoYAbreElDetalle()
        Iniciar()
        EnUi(Sub()
                 AbrirMisDatos().Button1.PerformClick()
                 Dim grid = DirectCast(Panel(), MisVuelos).DataGridView1
                 ' The pilot's flights are listed by their first column in descending order: 3, 2,
                 ' 1.
                 Assert.Equal({"3", "2", "1"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value.ToString()))
                 ' A Click on the grid with no row chosen must keep MisVuelos in front; only
                 ' ClicFila on row 1 opens the detail panel.
                 Raton(grid, "Click")
                 Assert.IsType(Of MisVuelos)(Panel())
                 ClicFila(grid, 1)
                 Assert.Equal("Fecha: 2026/11/20" & vbCrLf & "Vuelo: GRT0001" & vbCrLf & "Aeronave: A320" & vbCrLf & "Origen: LEMD" & vbCrLf & "Destino: LEBL",
                              DirectCast(Panel(), MisVuelos2).Label1.Text)
             End Sub)
    End Sub
End Class
