' Implements a sign-up form for a new pilot. Load fills the country list and shows the first
' country's flag, and each later pick updates countryID, ISO and the flag. Typing in the two
' password boxes stores a hash in passNueva only while both boxes match. Button3 reads these
' fields, inserts the user with them, keeps the new id in UserID, and then moves on to the Inicio
' panel.
Imports MySqlConnector

Public Class NuevoUsuario
    Dim connection As New MySqlConnection(Variables.cadenaConexion)
    Dim idSimbrief As String
    Dim email As String
    Dim nombre As String
    Dim apellidos As String
    Dim countryID As String
    Dim CountryIDint As Integer
    Dim ISO As String
    Dim idIvao As String
    Dim idVatsim As String
    Dim avatar As String
    Dim emailNuevo As String
    Dim bandera As String
    Dim pass1 As String
    Dim pass2 As String
    Dim passNueva As String
    Dim cambiarPass As Boolean
    Dim correoCorrecto As Boolean
    Private Sub NuevoUsuario_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sqladp As New MySqlDataAdapter("SELECT country_id, short_name, iso2 FROM country_t", connection)
        Dim dtTabla As New DataTable()
        sqladp.Fill(dtTabla)

        ComboBox1.DataSource = dtTabla
        ' CountryIDint is never assigned in this class, so it is 0 here and the first country row
        ' is selected.
        ComboBox1.SelectedIndex = CountryIDint

        ComboBox1.ValueMember = "country_id"
        ComboBox1.DisplayMember = "short_name"

        ' This is read after ValueMember is set, so it is the row's country_id rather than the row
        ' object itself.
        countryID = ComboBox1.SelectedValue.ToString

        Dim sqladp3 As New MySqlDataAdapter("SELECT iso2 FROM country_t WHERE country_id = @countryID", connection)
        sqladp3.SelectCommand.Parameters.AddWithValue("@countryID", countryID)
        Dim dtTabla3 As New DataTable()
        sqladp3.Fill(dtTabla3)
        ' If no country row matches, indexing row 0 throws, and nothing in Load catches it.
        ISO = dtTabla3(0)(0).ToString
        ' The flag is the selected country's.
        PictureBox2.ImageLocation = "http://va-portal.example/imagenes/flags/" + ISO + ".png"

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Keeps countryID and ISO in step with the visible choice, since Button3 inserts whichever
        ' values were set last.
        countryID = ComboBox1.SelectedValue.ToString
        Try
            Dim sqladp3 As New MySqlDataAdapter("SELECT iso2 FROM country_t WHERE country_id = @countryID", connection)
            sqladp3.SelectCommand.Parameters.AddWithValue("@countryID", countryID)
            Dim dtTabla3 As New DataTable()
            sqladp3.Fill(dtTabla3)
            ISO = dtTabla3(0)(0).ToString
            PictureBox2.ImageLocation = "http://va-portal.example/imagenes/flags/" + ISO + ".png"

        Catch ex As Exception
        End Try
    End Sub


    Private Sub txtPass1_TextChanged(sender As Object, e As EventArgs) Handles txtPass1.TextChanged
        ' The confirmation box shows once a password is typed.
        txtPass2.Visible = True
        Label7.Visible = True
        ' Once a confirmation is typed, an edit here is checked against it again.
        If txtPass2.Text <> "" Then txtPass2_TextChanged(sender, e)
    End Sub

    ''' <summary>
    ''' For example, "ab" in both boxes stores the hash of "ab". If "c" is then added to the first
    ''' box, the recheck from txtPass1 clears the hash again.
    ''' </summary>
    Private Sub txtPass2_TextChanged(sender As Object, e As EventArgs) Handles txtPass2.TextChanged
        pass1 = txtPass1.Text
        pass2 = txtPass2.Text
        ' While the boxes differ there is no hash to store.
        If pass1 <> pass2 Then
            Label10.Visible = True
            passNueva = Nothing
        Else
            Label10.Visible = False
            ' The hash is recomputed on every matching keystroke, so it always reflects the
            ' current text.
            passNueva = Funciones.GetHash(pass1)
            cambiarPass = True
        End If
    End Sub


    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The ids are stored exactly as typed, and empty boxes go through as empty strings.
        idSimbrief = txtSimbrief.Text
        email = txtEmail.Text
        nombre = txtNombre.Text
        apellidos = txtApellidos.Text
        idIvao = txtIvao.Text
        idVatsim = txtVatsim.Text
        ' passNueva holds the hash, and is Nothing unless the two boxes match.
        If passNueva Is Nothing Then
            Label10.Visible = True
            Return
        End If

        ' The new pilot is stored, and this run goes on as that pilot.
        UserID = MysqlLeerInt("INSERT INTO user (nombre,apellidos,email,simbriefID,vatsimID,ivaoID,country_id,iso,password) " &
                              "VALUES (@nombre,@apellidos,@email,@simbriefID,@vatsimID,@ivaoID,@country_id,@iso,@password); SELECT LAST_INSERT_ID()",
                              New MySqlParameter("@nombre", nombre), New MySqlParameter("@apellidos", apellidos), New MySqlParameter("@email", email),
                              New MySqlParameter("@simbriefID", idSimbrief), New MySqlParameter("@vatsimID", idVatsim), New MySqlParameter("@ivaoID", idIvao),
                              New MySqlParameter("@country_id", countryID), New MySqlParameter("@iso", ISO), New MySqlParameter("@password", passNueva)).ToString
        ' This runs only after UserID holds the new id.
        FunInicio()
        AbrirPanel(Of Inicio)()
        ' The Inicio panel is opened before this form closes.
        Me.Close()

    End Sub
End Class
