Imports System.Configuration

''' <summary>
''' The state that the panels share: the configured pilot and the flight being prepared.
''' </summary>
Public Module Variables
    Public cadenaConexion As String = ConfigurationManager.AppSettings("cadenaConexion")
    Public UserID As String = ConfigurationManager.AppSettings("UserID")
    ''' <summary>The program's folder, ending with a separator.</summary>
    Public CarpetaEjecucion As String = My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar

    Public MiAeropuerto1, SimbriefID, VatsimID, IvaoID, NivelUsuario, Pdf As String
    Public Icao, FlotaID, N_vuelo, Origen, Destino, Alternativo, Ruta, Altitud, Combustible, CI As String
    Public BandOr, BanDes, Velocidad, DistanciaMillas As String
    Public TourID, RutaTourID, Rutas_carreraID, EventosID, VueloID As String
    Public Libre1, Carrera1, HayReserva, DeCarrera, DeCarreraSimbrief As Boolean
End Module
