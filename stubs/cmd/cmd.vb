' Stand-in for Windows' command interpreter: runs nothing and prints the lines of the batch file
' given after /c, so that what would be sent to the plotter is seen.
Module Interprete
    Sub Main()
        For Each linea As String In IO.File.ReadAllLines(Replace(Trim(Mid(Trim(Command()), 3)), "\", "/"))
            Console.WriteLine(linea)
        Next
    End Sub
End Module
