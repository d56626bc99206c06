''' <summary>
''' Finds the program that Windows associates with .HTM files and starts it with a web address as
''' its argument, reporting any failure in a message box. The association is found by writing a
''' small temporary page, asking the shell which program opens it, and then deleting that page.
''' </summary>
Module Navegador
    Const SW_SHOWNORMAL As Short = 1
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    Private Declare Function FindExecutable Lib "shell32.dll" Alias "FindExecutableA" (ByVal lpFile As String, ByVal lpDirectory As String, ByVal lpResult As String) As Integer

    ''' <summary>
    ''' Writes a throwaway .HTM file in the temporary folder so FindExecutable returns the program
    ''' tied to that extension, then opens URL with it.
    ''' </summary>
    Public Sub Navigator(ByRef hWnd As Integer, ByRef URL As String)
        Dim Pagina As String
        ' Holds the executable path written by FindExecutable. It is padded with spaces so the API
        ' gets a writable 255-character buffer.
        Dim stBrowser As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(255)
        Dim lngResult As Integer
        stBrowser.Value = Space(255)
        ' The same file name in the temp folder is reused on every call, so each call overwrites
        ' the previous page.
        Pagina = My.Computer.FileSystem.SpecialDirectories.Temp & "\M2Slide.HTM"

        Dim fn As Short
        fn = FreeFile()
        FileOpen(fn, Pagina, OpenMode.Output)
        WriteLine(fn, "<HTML> <\HTML>")
        FileClose(fn)
        ' FindExecutable only works for a file that exists. That is why the page is written first.
        lngResult = FindExecutable(Pagina, "", stBrowser.Value)
        stBrowser.Value = Trim(stBrowser.Value)
        ' Both shell calls return a value of 32 or less when they fail.
        If (lngResult <= 32) Or (IsNothing(stBrowser.Value)) Then
            MsgBox("No se localizó el navegador de internet.", MsgBoxStyle.Exclamation, "ZALVOZA")
        Else
            ' The address is passed as a command-line parameter to the browser executable, not
            ' opened directly by the shell.
            lngResult = ShellExecute(hWnd, "open", stBrowser.Value, URL, "", SW_SHOWNORMAL)
            If lngResult <= 32 Then
                MsgBox("No se pudo iniciar el navegador de internet.", MsgBoxStyle.Exclamation, "ZALVOZA")
            End If
        End If

        ' The temporary page is deleted whichever branch ran.
        Kill(Pagina)

    End Sub

End Module
