Imports System.IO
Imports Xunit

Public Class ImpExpPruebas
    Inherits PruebasPre32
    ''' <summary>
    ''' The base Dispose sets this default instance to Nothing, so each test gets a new ImpExpForm
    ''' here.
    ''' </summary>
    Private ReadOnly d As Pre32.ImpExpForm = Pre32.My.MyProject.Forms.ImpExpForm

    ' Importar / Exportar in the grid's menu, then Comenzar.
    Private Sub Comenzar(ByVal importar As Boolean, ByVal archivo As String, ByVal sep As String, ParamArray respuestas() As Object)
        f.ImportarExportarToolStripMenuItem.PerformClick()
        ' DoEvents lets the form opened by the menu item show before its controls are set.
        Application.DoEvents()
        If importar Then d.RB_Importar.Checked = True Else d.RB_Exportar.Checked = True
        ' Separador is chosen by its item text, so any sep other than vbTab selects ";".
        d.Separador.SelectedItem = If(sep = vbTab, "Tab", ";")
        d.txt.Text = archivo
        ' Dialogos answers, in order, only the message boxes raised during Comenzar's click.
        Using New Dialogos(respuestas)
            d.comenzar.PerformClick()
        End Using
    End Sub

    <Theory>
    <InlineData(";")>
    <InlineData(vbTab)>
    Public Sub ExportaEImportaLasMismasFilas(ByVal sep As String)
        Abierta("lista.pre", Buenas)
        Dim csv = Path.Combine(carpeta, "lista.csv")
        Comenzar(False, csv, sep)
        ' The file's columns run code, unit, description, price, while the grid's run code,
        ' description, unit, price; a price of 125.5 is written as 125.500.
        Assert.Equal({"A1" & sep & "M3" & sep & "Hormigón armado" & sep & "125.500", "B2" & sep & "M2" & sep & "Revoque grueso" & sep & "30.000"},
                     File.ReadAllLines(csv))
        f.BorraGrilla()
        Comenzar(True, csv, sep, DialogResult.Yes)
        Assert.Equal(Buenas, Filas())
    End Sub

    <Fact>
    Public Sub UnaLineaMalaVaAErrorDat()
        Dim csv = Path.Combine(carpeta, "lista.csv")
        File.WriteAllLines(csv, {"A1;M3;Hormigón armado;125.5", "C3;KG;Caño;7", "D4;M2;;3"})
        ' C3 has the unit KG and D4 an empty description, so both lines are expected in error.dat
        ' and only A1 reaches the grid; Yes answers the first message box and No the second.
        Comenzar(True, csv, ";", DialogResult.Yes, DialogResult.No)
        Assert.Equal({New String() {"A1", "Hormigón armado", "M3", "125.500"}}, Filas())
        Assert.EndsWith("C3;KG;Caño;7" & vbLf & "D4;M2;;3" & vbLf, Errores.Replace(vbCr, ""))
        Assert.True(f.GuardarToolStripMenuItem1.Enabled)
        File.WriteAllLines(csv, {"A1;M3;Hormigón armado;125.5;;;;;;;nota"})
        Comenzar(True, csv, ";", DialogResult.Yes)
        File.WriteAllLines(csv, {"B2;M2;Revoque grueso;30"})
        Comenzar(True, csv, ";", DialogResult.Yes)
        ' After the line with extra fields and then B2 are imported, the grid must hold B2's row
        ' alone.
        Assert.Equal({Buenas(1)}, Filas())
    End Sub

    <Fact>
    Public Sub ImportarEnUnaListaVaciaDejaGuardar()
        Dim csv = Path.Combine(carpeta, "lista.csv")
        File.WriteAllLines(csv, {"A1;M3;Hormigón armado;125.5"})
        ' Guardar starts disabled on the empty grid; a single imported row must enable both
        ' Guardar and Guardar como.
        Assert.False(f.GuardarToolStripMenuItem1.Enabled)
        Comenzar(True, csv, ";", DialogResult.Yes)
        Assert.True(f.GuardarToolStripMenuItem1.Enabled)
        Assert.True(f.GuardarComoToolStripMenuItem1.Enabled)
    End Sub

    <Fact>
    Public Sub NoAReemplazarDejaElArchivo()
        Abierta("lista.pre", Buenas)
        Dim csv = Path.Combine(carpeta, "lista.csv")
        File.WriteAllText(csv, "viejo")
        ' No and Cancel to the question about replacing the file must both leave its old content,
        ' and only Yes overwrites it.
        Comenzar(False, csv, ";", DialogResult.No)
        Comenzar(False, csv, ";", DialogResult.Cancel)
        Assert.Equal("viejo", File.ReadAllText(csv))
        Comenzar(False, csv, ";", DialogResult.Yes)
        Assert.StartsWith("A1;M3;", File.ReadAllText(csv))
    End Sub
End Class
