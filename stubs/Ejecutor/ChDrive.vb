' Stand-in for FileSystem.ChDrive, compiled into Ejecutor: on Linux the file system's root "/"
' is the one drive there is, and FileSystem.ChDrive rejects it.
Module Unidad
    Public Sub ChDrive(ByVal Drive As String)
        If Drive <> "/" Then FileSystem.ChDrive(Drive)
    End Sub
End Module
