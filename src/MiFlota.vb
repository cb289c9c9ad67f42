''' <summary>
''' Declares an empty class with no members or handlers of its own.
''' </summary>
Public Class MiFlota

End Class
