Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.plot32.m2plot
        End Sub
    End Class
End Namespace
