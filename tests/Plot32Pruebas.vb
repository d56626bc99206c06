Imports System.IO
Imports Xunit

Public Class Plot32Pruebas
    Implements IDisposable
    Private ReadOnly carpeta As String = Path.Combine(Path.GetTempPath(), "plot32-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' m2plot is never shown; the constructor calls general and LeePloteos directly on the folder
    ''' holding the three jobs.
    ''' </summary>
    Private ReadOnly f As New plot32.m2plot()

    Public Sub New()
        Directory.CreateDirectory(carpeta)
        ' j3 gets no .plt, so it is the job that the listing must leave out.
        Trabajo("j1") : Trabajo("j2") : Trabajo("j3", plt:=False)
        f.general()
        f.LeePloteos(carpeta)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Dispose()
        Directory.Delete(carpeta, True)
    End Sub

    ' A job: the .bat whose lines 4 to 11 describe it and its .plt.
    Private Sub Trabajo(ByVal nombre As String, Optional ByVal plt As Boolean = True)
        File.WriteAllLines(Path.Combine(carpeta, nombre & ".bat"), {"@echo off", "rem", "rem", "@rem Plano " & nombre,
            "@rem Modo HPGL", "@rem Papel A1", "@rem Inicio 0", "@rem Largo 900", "@rem Linea 9", "@rem Linea 10", "copy " & nombre & ".plt LPT1"})
        If plt Then File.WriteAllText(Path.Combine(carpeta, nombre & ".plt"), "IN;")
    End Sub

    ' A placeable metafile that draws one rectangle.
    Private Sub Vista(ByVal nombre As String)
        Using w As New BinaryWriter(File.Create(Path.Combine(carpeta, nombre & ".wmf")))
            Dim cabecera() As UShort = {&HCDD7US, &H9AC6US, 0, 0, 0, 100, 100, 1440, 0, 0}
            Dim suma As UShort = 0
            For Each palabra As UShort In cabecera
                ' suma is the XOR of the ten header words and is written directly after them.
                suma = suma Xor palabra
            Next
            For Each palabra As UShort In cabecera.Concat({suma, 1US, 9US, &H300US, 19US, 0US, 0US, 7US, 0US, 0US,
                                                           7US, 0US, &H41BUS, 90US, 90US, 10US, 10US, 3US, 0US, 0US})
                w.Write(palabra)
            Next
        End Using
    End Sub

    ' A click on the button, with the form not shown: its Load would read the test runner's command line.
    Private Sub Pulsa(ByVal boton As Button)
        Dialogos.Lanza(boton, "OnClick", EventArgs.Empty)
    End Sub

    Private Function Elementos(ByVal lista As ListBox) As String()
        ' Cast(Of String) throws if a list holds anything other than strings.
        Return lista.Items.Cast(Of String)().ToArray()
    End Function

    <Fact>
    Public Sub ListaLosTrabajosConBatYPlt()
        Assert.Equal({"Plano j1" & vbTab & vbTab & carpeta & "\j1.bat", "Plano j2" & vbTab & vbTab & carpeta & "\j2.bat"}, Elementos(f.lista))
    End Sub

    <Fact>
    Public Sub MuestraLosDetallesYLaVistaPrevia()
        Vista("j2")
        f.lista.SelectedIndex = 1
        Dim info = Elementos(f.info)
        Assert.Equal({"Plano j2:", " ", "Modo HPGL", "Papel A1", "Inicio 0", "Largo 900", "Linea 9", "Linea 10"}, info.Take(8))
        Assert.StartsWith("Fecha: ", info(8))
        Assert.StartsWith("Hora: ", info(9))
        Assert.Equal({"Destino: LPT1", " ", carpeta & "\j2.plt"}, info.Skip(10))
        Using b As New Bitmap(100, 100)
            ' Drawing the preview into a bitmap makes it paint j2.wmf; the test passes if painting
            ' throws nothing.
            f.previa.DrawToBitmap(b, New Rectangle(0, 0, 100, 100))
        End Using
    End Sub

    <Fact>
    Public Sub PoneYSacaDeLaColaConSusCopias()
        Using d As New Dialogos()
            Pulsa(f.agregar)
            Pulsa(f.quitar)
            ' With nothing selected, agregar and quitar each show one message box.
            Assert.Equal({"No hay ninguna impresión existente seleccionada.", "No hay ninguna impresión a imprimir seleccionada."}, d.Textos)
        End Using
        f.lista.SetSelected(0, True) : f.lista.SetSelected(1, True)
        Pulsa(f.agregar)
        Assert.Empty(f.lista.Items)
        ' agregar moves both selected jobs to plot, prefixed with a copy count of 1, and leaves
        ' lista empty.
        Assert.Equal({"1 Plano j1" & vbTab & vbTab & carpeta & "\j1.bat", "1 Plano j2" & vbTab & vbTab & carpeta & "\j2.bat"}, Elementos(f.plot))
        f.plot.SetSelected(0, True) : f.plot.SetSelected(0, False)
        f.plot.SelectedIndex = 1
        f.copias.SelectedIndex = 2
        ' copias index 2 stands for 3 copies, so the count in front of j2's entry changes from 1
        ' to 3.
        Assert.StartsWith("3 Plano j2", f.plot.Items(1))
        f.plot.SetSelected(0, True)
        ' With both rows of plot selected, quitar empties it and puts both jobs back in lista.
        Pulsa(f.quitar)
        Assert.Empty(f.plot.Items)
        Assert.Equal(2, f.lista.Items.Count)
    End Sub

    <Fact>
    Public Sub EliminaLosArchivosDelTrabajo()
        Vista("j1")
        f.lista.SelectedIndex = 0
        Using d As New Dialogos(DialogResult.No)
            Pulsa(f.eliminar)
            Assert.Equal("¿Desea eliminar la impresión" & vbLf & "Plano j1?", d.Textos.Single())
        End Using
        Assert.True(File.Exists(Path.Combine(carpeta, "j1.plt")))
        Using New Dialogos(DialogResult.Yes)
            Pulsa(f.eliminar)
        End Using
        ' Answering No must keep j1's files; Yes deletes j1.bat, j1.plt and j1.wmf, leaving j2's
        ' files and j3.bat.
        Assert.Equal({"j2.bat", "j2.plt", "j3.bat"}, Directory.GetFiles(carpeta).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
        Assert.Equal(1, f.lista.Items.Count)
    End Sub

    <Fact>
    Public Sub ComenzarEscribePloteoBat()
        Dim corto = Path.Combine(carpeta, "j2.bat")
        ' j2.bat keeps only its first 5 lines, so it has no copy line, and ploteo.bat must still
        ' call it.
        File.WriteAllLines(corto, File.ReadAllLines(corto).Take(5))
        f.lista.SetSelected(1, True) : f.lista.SetSelected(1, False)
        f.lista.SetSelected(0, True) : f.lista.SetSelected(1, True)
        Pulsa(f.agregar)
        f.plot.SelectedIndex = 0
        f.copias.SelectedIndex = 2
        Pulsa(f.comenzar)
        ' ploteo.bat, in the test's own folder, gets one @call for each queued job, giving the
        ' quoted .bat path and its copy count (3 for j1, 1 for j2), then cls.
        Assert.Equal({"@call """ & carpeta & "\j1.bat"" 3", "@call """ & carpeta & "\j2.bat"" 1", "cls"},
                     File.ReadAllLines(Path.Combine(My.Application.Info.DirectoryPath, "ploteo.bat")))
    End Sub

    <Fact>
    Public Sub ComasDevuelveNothingParaUnCampoVacio()
        Dim texto = "a" & vbTab & vbTab & "c"
        ' Fields are counted from 0: splitting "a", "", "c" on tabs, field 1 is empty and must be
        ' Nothing rather than "".
        Assert.Null(f.comas(texto, 1, vbTab))
        Assert.Equal("c", f.comas(texto, 2, vbTab))
    End Sub
End Class
