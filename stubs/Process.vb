' Stand-in for Windows' shell-execute, compiled in only when not building on Windows: Mono does not
' hand a URL or document to the desktop, so a shell-execute Start runs xdg-open on the target.
Public Class Process
    Inherits System.Diagnostics.Process

    Public Shadows Function Start() As Boolean
        If StartInfo.UseShellExecute Then
            StartInfo.Arguments = """" & StartInfo.FileName & """"
            StartInfo.FileName = "xdg-open"
            StartInfo.UseShellExecute = False
        End If
        Return MyBase.Start()
    End Function
End Class
