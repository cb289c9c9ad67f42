Imports MySqlConnector

''' <summary>
''' What the panels share: opening a panel, loading the pilot, airport checks, distances and the booking.
''' </summary>
Public Module Funciones
    ''' <summary>Shows a new T borderless inside FormPrincipal.PanelContenedor, in front; callers close the old form themselves.</summary>
    Public Sub AbrirPanel(Of T As {Form, New})()
        Dim panel As New T With {.TopLevel = False, .FormBorderStyle = FormBorderStyle.None, .Dock = DockStyle.Fill}
        FormPrincipal.PanelContenedor.Controls.Add(panel)
        panel.Show()
        panel.BringToFront()
    End Sub

    ''' <summary>
    ''' Loads the configured pilot and the booking, and sets the menu; without a pilot it opens NuevoUsuario.
    ''' </summary>
    Public Sub FunInicio()
        Dim usuario As DataTable = If(String.IsNullOrEmpty(UserID), New DataTable,
            Consultar("SELECT situacion,simbriefID,vatsimID,ivaoID,nivelUsuario FROM user WHERE id = @id", New MySqlParameter("@id", UserID)))
        If usuario.Rows.Count = 0 Then
            AbrirPanel(Of NuevoUsuario)()
            Return
        End If
        MiAeropuerto1 = usuario(0)(0).ToString
        SimbriefID = usuario(0)(1).ToString
        VatsimID = usuario(0)(2).ToString
        IvaoID = usuario(0)(3).ToString
        NivelUsuario = usuario(0)(4).ToString

        Dim reserva = Consultar("SELECT pdf FROM reserva WHERE userID = @id", New MySqlParameter("@id", UserID))
        HayReserva = reserva.Rows.Count > 0
        Pdf = If(HayReserva, reserva(0)(0).ToString, "")
        FormPrincipal.btnVolar.Enabled = Not HayReserva
        FormPrincipal.btnXSNacars.Enabled = HayReserva
        FormPrincipal.btnSimbrief.Enabled = HayReserva
        FormPrincipal.Button1.Enabled = True
    End Sub

    Public Function ComprobarIcao(ident As String) As Boolean
        Return MysqlLeerInt("SELECT COUNT(*) FROM airports WHERE ident = @ident", New MySqlParameter("@ident", ident)) > 0
    End Function

    ''' <summary>Great-circle distance: "N"c gives nautical miles, anything else kilometres.</summary>
    Public Function distance(lat1 As Double, lon1 As Double, lat2 As Double, lon2 As Double, unit As Char) As Double
        Dim radio As Double = If(unit = "N"c, 3440.065, 6371.0)
        Dim a = Math.Sin((lat2 - lat1) * Math.PI / 360) ^ 2 +
                Math.Cos(lat1 * Math.PI / 180) * Math.Cos(lat2 * Math.PI / 180) * Math.Sin((lon2 - lon1) * Math.PI / 360) ^ 2
        Return 2 * radio * Math.Asin(Math.Sqrt(a))
    End Function

    ''' <summary>The flight time at tas knots over millas NM, as hours:minutes.</summary>
    Public Function Tiempo(tas As Double, millas As Double) As String
        Dim duracion = TimeSpan.FromHours(millas / tas)
        Return $"{Math.Floor(duracion.TotalHours)}:{duracion.Minutes:00}"
    End Function

    ''' <summary>The current UTC time as Unix seconds.</summary>
    Public Function TimeUTC() As Long
        Return DateTimeOffset.UtcNow.ToUnixTimeSeconds()
    End Function

    ''' <summary>The password hash: SHA-256 in lower-case hex.</summary>
    Public Function GetHash(texto As String) As String
        Using sha = Security.Cryptography.SHA256.Create()
            Return BitConverter.ToString(sha.ComputeHash(Text.Encoding.UTF8.GetBytes(texto))).Replace("-", "").ToLower()
        End Using
    End Function

    ''' <summary>
    ''' Stores the pilot's booking of type tipo from Variables and reserves its aircraft, so the lists leave it out.
    ''' </summary>
    Public Sub InsertarReserva(tipo As String)
        Actualizar("INSERT INTO reserva (userID,flotaID,aeronave,matricula,n_vuelo,origen,destino,alternativo,ruta,altitud,combustible,ci,bandOr,banDes,tipo,toursID,rutaTourID,rutas_carreraID,eventosID) " &
                   "VALUES (@userID,@flotaID,(SELECT icao FROM flota WHERE id = @flotaID),(SELECT matricula FROM flota WHERE id = @flotaID),@n_vuelo,@origen,@destino,@alternativo,@ruta,@altitud,@combustible,@ci,@bandOr,@banDes,@tipo,@toursID,@rutaTourID,@rutas_carreraID,@eventosID);" &
                   "UPDATE flota SET reservado = 1 WHERE id = @flotaID",
                   New MySqlParameter("@userID", UserID), New MySqlParameter("@flotaID", FlotaID), New MySqlParameter("@n_vuelo", N_vuelo),
                   New MySqlParameter("@origen", Origen), New MySqlParameter("@destino", Destino), New MySqlParameter("@alternativo", Alternativo),
                   New MySqlParameter("@ruta", Ruta), New MySqlParameter("@altitud", Altitud), New MySqlParameter("@combustible", Combustible),
                   New MySqlParameter("@ci", CI), New MySqlParameter("@bandOr", BandOr), New MySqlParameter("@banDes", BanDes), New MySqlParameter("@tipo", tipo),
                   New MySqlParameter("@toursID", If(tipo = "tour", TourID, Nothing)), New MySqlParameter("@rutaTourID", If(tipo = "tour", RutaTourID, Nothing)),
                   New MySqlParameter("@rutas_carreraID", If(tipo = "carrera", Rutas_carreraID, Nothing)), New MySqlParameter("@eventosID", If(tipo = "evento", EventosID, Nothing)))
    End Sub

    ''' <summary>The payload of the aircraft's type, 0 when there is no such aircraft.</summary>
    Public Function BuscarPayload(flotaID As String) As Integer
        Return MysqlLeerInt("SELECT COALESCE(MAX(o.payload),0) FROM flota f JOIN aviones_op o ON o.id = f.aviones_op_id WHERE f.id = @id", New MySqlParameter("@id", flotaID))
    End Function

    ''' <summary>The alternate for icao: the nearest other airport.</summary>
    Public Function BuscarAlternativo(icao As String) As String
        Return Consultar("SELECT b.ident FROM airports a JOIN airports b ON b.ident <> a.ident WHERE a.ident = @ident " &
                         "ORDER BY POW(b.latitude_deg - a.latitude_deg, 2) + POW((b.longitude_deg - a.longitude_deg) * COS(RADIANS(a.latitude_deg)), 2) LIMIT 1",
                         New MySqlParameter("@ident", icao))(0)(0).ToString
    End Function
End Module
