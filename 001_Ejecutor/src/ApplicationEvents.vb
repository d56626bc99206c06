Namespace My
    Partial Friend Class MyApplication
        ' A critical error shows Ayuda; the program then ends.
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Ayuda.ShowDialog()
        End Sub
    End Class
End Namespace
