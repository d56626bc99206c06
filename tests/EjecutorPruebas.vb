Imports System.IO
Imports Xunit

''' <summary>
''' xUnit builds a new instance for each test and disposes it afterwards, so every test gets its own
''' empty folder under the temporary path.
''' </summary>
Public Class EjecutorPruebas
    Implements IDisposable
    Private ReadOnly carpeta As String = Path.Combine(Path.GetTempPath(), "ejecutor-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Kept so that Dispose can return to this folder before deleting carpeta; a working folder
    ''' left inside carpeta would otherwise outlive the test and affect the next one.
    ''' </summary>
    Private ReadOnly actual As String = CurDir()

    Public Sub New()
        Directory.CreateDirectory(carpeta)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ChDir(actual)
        ' Cleared here as well because a failing assertion in
        ' NavigatorAbreLaDireccionEnElNavegador would skip that test's own reset of BROWSER.
        Environment.SetEnvironmentVariable("BROWSER", Nothing)
        Directory.Delete(carpeta, True)
    End Sub

    ' Waits for a started program to make the file.
    Private Function Hecho(ByVal archivo As String, Optional ByVal veces As Integer = 100) As Boolean
        ' Returns as soon as the file exists, since the started program runs on its own; with the
        ' default 100 tries of 50 ms it waits at most about 5 s, and the last check reports
        ' whether the file ever appeared.
        For i = 1 To veces
            If File.Exists(archivo) Then Exit For
            Threading.Thread.Sleep(50)
        Next
        Return File.Exists(archivo)
    End Function

    <Fact>
    Public Sub EjecutaLaLineaEnLaCarpeta()
        Assert.True(Ejecutor.principal.EJECUTA(carpeta, "touch lanzado.txt", "No se pudo iniciar"))
        Assert.True(Hecho(Path.Combine(carpeta, "lanzado.txt")))
        ' The second call passes the folder with a trailing slash, and Dialogos answers any
        ' message box so the call cannot block.
        Using New Dialogos()
            Assert.True(Ejecutor.principal.EJECUTA(carpeta & "/", "touch otro.txt", "No se pudo iniciar"))
        End Using
        Assert.True(Hecho(Path.Combine(carpeta, "otro.txt")))
    End Sub

    ' The program started with a parameter file whose path has a space, so it comes in quotes.
    <Fact>
    Public Sub ArrancaConLosParametrosEntreComillas()
        Dim obra = Directory.CreateDirectory(Path.Combine(carpeta, "obra.2026")).FullName
        Dim parametros = Path.Combine(carpeta, "mis parametros.txt")
        File.WriteAllLines(parametros, {obra, "touch lanzado.txt", "x", "No se pudo iniciar"})
        Using p = Process.Start("mono", Path.Combine(My.Application.Info.DirectoryPath, "Ejecutor.exe") & " """ & parametros & """")
            ' 400 tries allow about 20 s for the separate process to start and run the command; it
            ' is killed if still running, so it never outlives the test.
            Dim lanzado = Hecho(Path.Combine(obra, "lanzado.txt"), 400)
            If Not p.HasExited Then p.Kill()
            Assert.True(lanzado)
        End Using
    End Sub

    <Fact>
    Public Sub UnaCarpetaQueNoExisteMuestraElMensaje()
        Using d As New Dialogos()
            ' A missing folder must make EJECUTA return False and show exactly one message box,
            ' whose text begins with the given message, a colon and two line feeds.
            Assert.False(Ejecutor.principal.EJECUTA(Path.Combine(carpeta, "nada"), "true", "No se pudo iniciar"))
            Assert.StartsWith("No se pudo iniciar:" & vbLf & vbLf, d.Textos.Single())
        End Using
    End Sub

    <Fact>
    Public Sub ReglasDeArchivoYCarpeta()
        Dim archivo = Path.Combine(carpeta, "p.txt")
        File.WriteAllText(archivo, "")
        Assert.True(Ejecutor.principal.isFile(archivo))
        Assert.False(Ejecutor.principal.isFile(Path.Combine(carpeta, "nada.txt")))
        ' A folder whose name contains a dot must still count as a folder.
        Assert.True(Ejecutor.principal.isDir(Directory.CreateDirectory(Path.Combine(carpeta, "obra.2026")).FullName))
        Assert.False(Ejecutor.principal.isDir(Path.Combine(carpeta, "no")))
    End Sub

    <Fact>
    Public Sub NavigatorAbreLaDireccionEnElNavegador()
        Dim navegador = Path.Combine(carpeta, "navegador")
        ' The script writes its first argument to url and only then renames it to visitado, so
        ' Hecho never sees a half-written file.
        File.WriteAllText(navegador, "#!/bin/sh" & vbLf & "cd " & carpeta & " && echo ""$1"" > url && mv url visitado" & vbLf)
        Process.Start("chmod", "+x " & navegador).WaitForExit()
        Environment.SetEnvironmentVariable("BROWSER", navegador)
        ' With BROWSER set, the URL must reach the script; once BROWSER is cleared, the same call
        ' must show only the not-found message.
        Ejecutor.Navegador.Navigator(0, "http://www.solrator.example")
        Assert.True(Hecho(Path.Combine(carpeta, "visitado")))
        Assert.Equal("http://www.solrator.example", File.ReadAllText(Path.Combine(carpeta, "visitado")).Trim())
        Environment.SetEnvironmentVariable("BROWSER", Nothing)
        Using d As New Dialogos()
            Ejecutor.Navegador.Navigator(0, "http://www.solrator.example")
            Assert.Equal({"No se localizó el navegador de internet."}, d.Textos)
        End Using
    End Sub

    <Fact>
    Public Sub AyudaVuelveAPonerSuTexto()
        Using a As New Ejecutor.Ayuda()
            a.Show() : Application.DoEvents()
            Dim texto = a.Text1.Text
            ' Assigning other text must leave Text1 as it was, because Ayuda is expected to put
            ' its own text back.
            a.Text1.Text = "otro"
            Assert.Equal(texto, a.Text1.Text)
            Assert.StartsWith("Acción:", texto)
        End Using
    End Sub
End Class
