''' <summary>
''' The home panel: like MiFlota, the designer sets its whole look.
''' </summary>
Public Class Inicio

End Class
