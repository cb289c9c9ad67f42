''' <summary>Registration of a new pilot.</summary>
Public Class NuevoUsuarioTests
    <Fact>
    Public Sub SinPiloto_ElNuevoSeRegistraYSigueComoEl()
        ' An empty pilot id starts the program on the registration form rather than on Inicio.
        Iniciar("")
        EnUi(Sub()
                 Dim alta = DirectCast(Panel(), NuevoUsuario)
                 ' Three countries are offered, and index 1 is expected to show the PT flag.
                 Assert.Equal(3, alta.ComboBox1.Items.Count)
                 alta.ComboBox1.SelectedIndex = 1
                 Assert.EndsWith("/flags/PT.png", alta.PictureBox2.ImageLocation)
                 alta.txtNombre.Text = "Luis"
                 alta.txtApellidos.Text = "Costa"
                 alta.txtEmail.Text = "luis@example.com"
                 alta.txtSimbrief.Text = "luiscosta"
                 alta.txtVatsim.Text = "1500003"
                 alta.txtIvao.Text = "600003"
                 ' The confirmation box and Label7 appear only once a first password is typed;
                 ' Label10 shows while the two boxes differ, and Button3 leaves the form in front
                 ' for either mismatch, whichever box was changed.
                 Assert.False(alta.txtPass2.Visible)
                 alta.txtPass1.Text = "secreto"
                 Assert.True(alta.txtPass2.Visible And alta.Label7.Visible)
                 alta.txtPass2.Text = "otro"
                 Assert.True(alta.Label10.Visible)
                 alta.Button3.PerformClick()
                 Assert.Same(alta, Panel())
                 alta.txtPass2.Text = "secreto"
                 Assert.False(alta.Label10.Visible)
                 alta.txtPass1.Text = "secretos"
                 Assert.True(alta.Label10.Visible)
                 alta.Button3.PerformClick()
                 Assert.Same(alta, Panel())
                 alta.txtPass1.Text = "secreto"
                 Assert.False(alta.Label10.Visible)
                 ' With matching passwords the pilot is stored as id 3, becomes the current user
                 ' and starts at LEMD.
                 alta.Button3.PerformClick()
                 Assert.IsType(Of Inicio)(Panel())
                 Assert.Equal("3", UserID)
                 Assert.Equal("LEMD|luiscosta", MiAeropuerto1 & "|" & SimbriefID)
             End Sub)
        ' The password column must hold the expected hex value, not the typed text.
        Assert.Equal("Luis|Costa|luis@example.com|1500003|600003|2|PT|df733656293a19c54f69093ba916f0a1a2a3c151fc95c13f3a794c2631eeb3a6",
                     Sql("SELECT nombre,apellidos,email,vatsimID,ivaoID,country_id,iso,password FROM user WHERE id = @p0", 3))
    End Sub
End Class
