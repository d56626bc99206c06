Imports System.IO
Imports Xunit

' Form1 and ImpExpForm as the program joins them: through their default instances.
Public MustInherit Class PruebasPre32
    Implements IDisposable
    Protected ReadOnly carpeta As String = Path.Combine(Path.GetTempPath(), "pre32-" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly f As Pre32.Form1
    ''' <summary>
    ''' The rows as the grid shows them: code, description, unit in capitals and price with three
    ''' decimals, so Lista writes them and they read back unchanged.
    ''' </summary>
    Protected Shared ReadOnly Buenas()() As String = {
        New String() {"A1", "Hormigón armado", "M3", "125.500"},
        New String() {"B2", "Revoque grueso", "M2", "30.000"}}

    Public Sub New()
        Directory.CreateDirectory(carpeta)
        f = Pre32.My.MyProject.Forms.Form1
        f.Show() : Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Setting the default instances to Nothing disposes them, so the next test's access builds
        ' new forms with empty grids.
        Pre32.My.MyProject.Forms.ImpExpForm = Nothing
        Pre32.My.MyProject.Forms.Form1 = Nothing
        Directory.Delete(carpeta, True)
    End Sub

    ' A price file as Guarda writes it.
    Protected Function Lista(ByVal nombre As String, ByVal filas()() As String) As String
        Dim archivo = Path.Combine(carpeta, nombre)
        ' Each of the four lines lists one column, chosen by index c in the order code,
        ' description, unit, price; for Buenas the first gives LCOD='("A1" "B2" ), each value
        ' quoted and followed by a space.
        Dim lineas = {"LCOD", "LDEN", "LUNI", "LPRE"}.Select(
            Function(n, c) n & "='(" & String.Concat(filas.Select(Function(fila) """" & fila(c) & """ ")) & ")")
        File.WriteAllLines(archivo, {";---"}.Concat(lineas).Concat({";---"}))
        Return archivo
    End Function

    Protected Function Abierta(ByVal nombre As String, ByVal filas()() As String) As String
        Dim archivo = Lista(nombre, filas)
        ' Saving writes to the path in Archivo (GuardaYVuelveAAbrir saves a copy by changing it),
        ' so the path is set along with loading.
        f.Archivo.Text = archivo
        f.CargaDatos(archivo)
        Return archivo
    End Function

    Protected Function Filas() As String()()
        ' The grid's new-row placeholder is left out, and each cell is read as a string in column
        ' order.
        Return f.Grilla.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(
            Function(r) Enumerable.Range(0, f.Grilla.ColumnCount).Select(Function(c) CStr(r.Cells(c).Value)).ToArray()).ToArray()
    End Function

    Protected Shared ReadOnly Property Errores() As String
        Get
            ' error.dat lives in the test's own folder; the audit tests look for rejected rows in
            ' it.
            Return File.ReadAllText(Path.Combine(My.Application.Info.DirectoryPath, "error.dat"))
        End Get
    End Property
End Class

Public Class Pre32Pruebas
    Inherits PruebasPre32

    ' Edits a cell as F2 and Enter do, and gives the messages the checks showed.
    Private Function Edita(ByVal columna As Integer, ByVal fila As Integer, ByVal texto As String) As List(Of String)
        f.Grilla.CurrentCell = f.Grilla(columna, fila)
        f.Grilla.BeginEdit(True)
        f.Grilla.EditingControl.Text = texto
        Using d As New Dialogos()
            ' EndEdit runs the cell checks, whose message boxes Dialogos records; CancelEdit then
            ' drops a rejected value, so the cell keeps its old text.
            f.Grilla.EndEdit()
            f.Grilla.CancelEdit()
            Return d.Textos
        End Using
    End Function

    Private Sub Pulsa(ByVal columna As Integer, ByVal fila As Integer)
        ' Raised through the protected OnCellClick, as a click in that cell would be.
        Dialogos.Lanza(f.Grilla, "OnCellClick", New DataGridViewCellEventArgs(columna, fila))
    End Sub

    <Fact>
    Public Sub AbreLaListaEnLaGrilla()
        Abierta("lista.pre", {New String() {"A1", "Hormigón armado", "m3", "125.5"}, New String() {"C3", "Caño", "XX", "7.25"}})
        ' m3 comes back as M3, 125.5 as 125.500, and the unknown unit XX as Nn.
        Assert.Equal({New String() {"A1", "Hormigón armado", "M3", "125.500"}, New String() {"C3", "Caño", "Nn", "7.250"}}, Filas())
    End Sub

    <Fact>
    Public Sub GuardaYVuelveAAbrir()
        Abierta("lista.pre", Buenas)
        Dim copia = Path.Combine(carpeta, "copia.pre")
        f.Archivo.Text = copia
        f.GuardarToolStripMenuItem1.PerformClick()
        f.BorraGrilla()
        f.CargaDatos(copia)
        Assert.Equal(Buenas, Filas())
    End Sub

    <Fact>
    Public Sub LaAuditoriaAnotaYQuitaLasFilasMalas()
        Dim archivo = Abierta("lista.pre", Buenas.Concat({New String() {"C3", "Caño", "XX", "7.25"}}).ToArray())
        Dim antes = File.ReadAllText(archivo)
        Using New Dialogos(DialogResult.No)
            ' The C3 row fails the audit on saving; No must leave the file untouched while
            ' error.dat records the row as index 2 with tab-separated fields, and Yes then saves
            ' without it.
            f.GuardarToolStripMenuItem1.PerformClick()
        End Using
        Assert.Equal(antes, File.ReadAllText(archivo))
        Assert.Contains(" 2: C3" & vbTab & "Caño" & vbTab & "Nn" & vbTab & "7.250", Errores)
        Using New Dialogos(DialogResult.Yes)
            f.GuardarToolStripMenuItem1.PerformClick()
        End Using
        f.BorraGrilla()
        f.CargaDatos(archivo)
        Assert.Equal(Buenas, Filas())
    End Sub

    <Fact>
    Public Sub LaEdicionRechazaLoQueNoVale()
        Abierta("lista.pre", Buenas)
        ' Each rejected edit shows exactly one message; after all five, the rows still equal
        ' Buenas and Cambio stays False.
        Assert.Equal({"La celda no puede quedar vacía."}, Edita(1, 0, ""))
        Assert.Equal({"El código no puede tener más de 10 caracteres."}, Edita(0, 0, "ABCDEFGHIJK"))
        Assert.Equal({"La descripción no puede tener más de 150 caracteres."}, Edita(1, 0, New String("x"c, 151)))
        Assert.Equal({"La unidad debe ser M2, ML, M3 o la unidad adicional."}, Edita(2, 0, "KG"))
        Assert.Equal({"El precio sólo admite números." & vbCr & "Ejemplo: 1234.500"}, Edita(3, 0, "12a"))
        Assert.Equal(Buenas, Filas())
        Assert.False(f.Cambio)
        ' A valid price shows no message, is stored as 12.500 and sets Cambio.
        Assert.Empty(Edita(3, 1, "12.5"))
        Assert.Equal("12.500", f.Grilla(3, 1).Value)
        Assert.True(f.Cambio)
    End Sub

    <Fact>
    Public Sub MarcaElCambioDeLaPrimeraFilaYColumna()
        Abierta("lista.pre", Buenas)
        ' Row 0's description is edited after a click in row 1 and then in row 0, and the change
        ' must still be marked.
        Pulsa(1, 1)
        Pulsa(1, 0)
        Edita(1, 0, "Revoque grueso")
        Assert.True(f.Cambio)
    End Sub

    <Fact>
    Public Sub AbrirOtraConCambiosNoTocaLaQueSeAbre()
        Dim mala = Buenas.Concat({New String() {"C3", "Caño", "Nn", "7.250"}}).ToArray()
        Dim primera = Abierta("primera.pre", mala)
        Dim otra = Lista("otra.pre", {New String() {"Z9", "Pintura", "M2", "4.000"}})
        Dim antes = File.ReadAllText(otra)
        f.Cambio = True
        ' Nothing is saved: the bad rows are kept, or the folder is gone. The list stays open.
        Using New Dialogos(otra, DialogResult.Yes, DialogResult.No)
            f.AbrirToolStripMenuItem1.PerformClick()
        End Using
        Assert.Equal(mala, Filas())
        f.Archivo.Text = Path.Combine(carpeta, "nada", "primera.pre")
        Using d As New Dialogos(otra, DialogResult.Yes, DialogResult.Yes)
            f.AbrirToolStripMenuItem1.PerformClick()
            ' With Archivo pointing into a missing folder, the same answers must produce three
            ' message boxes.
            Assert.Equal(3, d.Textos.Count)
        End Using
        Assert.Equal(Buenas, Filas())
        Assert.True(f.Grilla.Visible)
        f.Archivo.Text = primera
        Using New Dialogos(otra, DialogResult.Yes)
            f.AbrirToolStripMenuItem1.PerformClick()
        End Using
        ' With no changes pending, opening otra must not write to it, and Archivo ends up holding
        ' its path.
        Assert.Equal(antes, File.ReadAllText(otra))
        Assert.Equal({New String() {"Z9", "Pintura", "M2", "4.000"}}, Filas())
        Assert.Equal(otra, f.Archivo.Text)
    End Sub

    <Fact>
    Public Sub CerrarConCambiosGuardaAlDecirSi()
        Dim archivo = Abierta("lista.pre", Buenas)
        f.Grilla(3, 1).Value = "31.000"
        f.Cambio = True
        Using d As New Dialogos(DialogResult.Yes)
            ' Closing with Cambio set asks to save; Yes saves, confirms and disposes the form, so
            ' the file's second price becomes 31.000.
            f.Close()
            Assert.Equal({"La lista tiene cambios sin guardar. ¿Desea guardarlos?", "Los cambios fueron guardados."}, d.Textos)
        End Using
        Assert.True(f.IsDisposed)
        Assert.Contains("LPRE='(""125.500"" ""31.000"" )", File.ReadAllText(archivo))
    End Sub

    <Fact>
    Public Sub ReglasDeLasListas()
        ' Element 0 is Nothing rather than the text before the first quote, and the text after the
        ' last quote comes last.
        Assert.Equal({Nothing, "A1", "B2", " )"}, f.ParComillas("LCOD='(""A1"" ""B2"" )", Chr(34)))
        Assert.Equal("x", f.comas("a.pre,b,x", 2, ","))
        ' Appending "" turns Nothing into "", so an empty field passes whether comas returns
        ' Nothing or an empty string.
        Assert.Equal("", f.comas("a.pre,,", 1, ",") & "")
        ' Only a dot acts as the decimal point: "1,5" gives 1.000, while "12.5" gives 12.500.
        Assert.Equal("1.000", f.P2P("1,5"))
        Assert.Equal("12.500", f.P2P("12.5"))
        Assert.True(f.ValeUni("CU"))
        Assert.False(f.ValeUni("UN"))
        ' Units are compared case by case: m2 is rejected although M2 is valid.
        Assert.False(f.ValeUni("m2"))
    End Sub
End Class
