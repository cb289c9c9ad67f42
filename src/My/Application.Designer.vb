Namespace My
    ' The application framework opens the default instance of FormPrincipal as the main form.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SydeRia.FormPrincipal
        End Sub
    End Class
End Namespace
