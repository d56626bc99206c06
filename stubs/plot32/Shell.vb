' Stand-in for Interaction.Shell, compiled into plot32: Windows starts a .bat through the command
' interpreter that ComSpec names, while Mono's Shell starts only programs.
Module Interprete
    Public Function Shell(ByVal PathName As String, ByVal Style As AppWinStyle) As Integer
        If LCase(Right(PathName, 4)) = ".bat" Then PathName = Environ("ComSpec") & " /c " & PathName
        Return Interaction.Shell(PathName, Style)
    End Function
End Module
