' Stand-in for Windows' Notepad: shows the file it is given by printing it to standard output.
Module Notepad
    Sub Main()
        Console.Write(IO.File.ReadAllText(Replace(Trim(Command()), "\", "/")))
    End Sub
End Module
