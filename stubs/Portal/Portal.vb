' Stand-in for the airline's planning portal, which is not here: a small web server on this
' machine, and the proxy that the start command points the program and the browser stand-in at, so
' that the portal's hosts lead here.
' - /SydeRia/Simbrief.php stores the booking from the request's own values, as the program's
'   InsertarReserva does, with a link to /SydeRia/ofp.php, a plain flight-plan page made from the
'   stored booking. It plans nothing: planning the flight is the outside planner's work.
' - /imagenes/flags/ answers with a blank placeholder for the country's flag.
' Use: mono Portal.exe PORT CONNECTION-STRING
Imports System.Net.Sockets
Imports MySqlConnector

Module Portal
    Private conexion As String

    Sub Main(args As String())
        conexion = args(1)
        Dim servidor As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        servidor.Start()
        Do
            Using cliente = servidor.AcceptTcpClient()
                Try
                    Servir(cliente.GetStream())
                Catch ex As Exception
                    ' A client that goes away, or asks for nothing, ends only its own connection.
                End Try
            End Using
        Loop
    End Sub

    Private Sub Servir(flujo As IO.Stream)
        Dim lector As New IO.StreamReader(flujo)
        ' The request line names the target in full when it comes as a proxy request.
        Dim destino = New Uri(New Uri("http://localhost/"), lector.ReadLine().Split(" "c)(1))
        Do While lector.ReadLine() <> ""
        Loop
        Dim tipo = "text/html; charset=utf-8", estado = "200 OK", cuerpo As Byte()
        Try
            cuerpo = Atender(destino, tipo)
        Catch ex As Exception
            estado = "500 Error"
            cuerpo = Text.Encoding.UTF8.GetBytes(ex.Message)
        End Try
        If cuerpo Is Nothing Then estado = "404 Not Found" : cuerpo = {}
        Dim cabecera = Text.Encoding.ASCII.GetBytes($"HTTP/1.0 {estado}{vbCrLf}Content-Type: {tipo}{vbCrLf}Content-Length: {cuerpo.Length}{vbCrLf}Connection: close{vbCrLf}{vbCrLf}")
        flujo.Write(cabecera, 0, cabecera.Length)
        flujo.Write(cuerpo, 0, cuerpo.Length)
    End Sub

    Private Function Atender(destino As Uri, ByRef tipo As String) As Byte()
        Dim q = Web.HttpUtility.ParseQueryString(destino.Query)
        Dim valor = Function(nombre As String) If(String.IsNullOrEmpty(q(nombre)), Nothing, q(nombre))
        Select Case destino.AbsolutePath
            Case "/SydeRia/Simbrief.php"
                Dim pdf = $"http://{destino.Authority}/SydeRia/ofp.php?userID={q("userID")}"
                Using conn As New MySqlConnection(conexion), cmd As New MySqlCommand(
                    "INSERT INTO reserva (userID,flotaID,aeronave,matricula,n_vuelo,origen,destino,tipo,toursID,rutaTourID,rutas_carreraID,eventosID,pdf) " &
                    "SELECT @userID,id,icao,matricula,@n_vuelo,@origen,@destino,@tipo,@toursID,@rutaTourID,@rutas_carreraID,@eventosID,@pdf FROM flota WHERE matricula = @reg;" &
                    "UPDATE flota SET reservado = 1 WHERE matricula = @reg", conn)
                    cmd.Parameters.AddWithValue("@userID", q("userID"))
                    cmd.Parameters.AddWithValue("@n_vuelo", q("airline") & q("fltnum"))
                    cmd.Parameters.AddWithValue("@origen", q("orig"))
                    cmd.Parameters.AddWithValue("@destino", q("dest"))
                    cmd.Parameters.AddWithValue("@reg", q("reg"))
                    cmd.Parameters.AddWithValue("@tipo", q("sesion"))
                    cmd.Parameters.AddWithValue("@toursID", valor("toursID"))
                    cmd.Parameters.AddWithValue("@rutaTourID", valor("rutaTourID"))
                    cmd.Parameters.AddWithValue("@rutas_carreraID", valor("rutas_carreraID"))
                    cmd.Parameters.AddWithValue("@eventosID", valor("eventosID"))
                    cmd.Parameters.AddWithValue("@pdf", pdf)
                    conn.Open()
                    cmd.ExecuteNonQuery()
                End Using
                Return Html("Reserva guardada", $"{q("airline")}{q("fltnum")}: {q("orig")} - {q("dest")}, {q("reg")}. <a href=""{pdf}"">Plan de vuelo</a>")
            Case "/SydeRia/ofp.php"
                Using conn As New MySqlConnection(conexion), cmd As New MySqlCommand("SELECT n_vuelo,origen,destino,aeronave,matricula FROM reserva WHERE userID = @userID", conn)
                    cmd.Parameters.AddWithValue("@userID", q("userID"))
                    conn.Open()
                    Using r = cmd.ExecuteReader()
                        If Not r.Read() Then Return Nothing
                        Return Html("Plan de vuelo " & r.GetString(0), $"{r.GetString(1)} - {r.GetString(2)}, {r.GetString(3)} {r.GetString(4)}")
                    End Using
                End Using
        End Select
        If Not destino.AbsolutePath.StartsWith("/imagenes/flags/") Then Return Nothing
        tipo = "image/png"
        Using imagen As New Drawing.Bitmap(24, 16), pincel = Drawing.Graphics.FromImage(imagen), datos As New IO.MemoryStream()
            pincel.Clear(Drawing.Color.Gainsboro)
            imagen.Save(datos, Drawing.Imaging.ImageFormat.Png)
            Return datos.ToArray()
        End Using
    End Function

    Private Function Html(titulo As String, cuerpo As String) As Byte()
        Return Text.Encoding.UTF8.GetBytes($"<html><head><title>{titulo}</title></head><body><h1>{titulo}</h1><p>{cuerpo}</p></body></html>")
    End Function
End Module
