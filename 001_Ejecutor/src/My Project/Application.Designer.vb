Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Ejecutor.SplashForm
        End Sub
    End Class
End Namespace
