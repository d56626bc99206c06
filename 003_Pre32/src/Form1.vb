' Edits a price list of code, description, unit and price rows in a grid and stores it as a text
' file of four quoted lists labelled LCOD, LDEN, LUNI and LPRE. Load reads message texts from
' m2itemw.dat before anything calls LeeRes, takes the file path and unit choice from the command
' line, and fills the grid through CargaDatos and ParComillas. CellClick remembers a cell's value,
' CellValidating checks the new one, and CellEndEdit sets the Cambio flag when they differ. Every
' save goes through Guarda, which runs Auditoria first and reports through auditOK whether it
' wrote the file, so closing and opening can stop when it did not.
Imports Microsoft.VisualBasic.Compatibility.VB6

Public Class Form1
    ''' <summary>
    ''' Path of the list named by the first comma-separated command-line field; Archivo.Text holds
    ''' the path actually used for loads and saves.
    ''' </summary>
    Public archipre As String
    ''' <summary>
    ''' Second comma-separated command-line field.
    ''' </summary>
    Public archiRub As String
    ''' <summary>
    ''' Extra unit accepted beside ML, M2 and M3: "CU" when the third command-line field is empty,
    ''' "UN" for any other value.
    ''' </summary>
    Public TipoUni As String
    ''' <summary>
    ''' Set by CellEndEdit when an edit changes a cell and cleared by a completed Guarda; closing
    ''' and ABRIR check it before discarding the grid.
    ''' </summary>
    Public Cambio As Boolean = False
    ''' <summary>
    ''' Value of the cell as it was when last clicked, so CellEndEdit can tell a real change from an
    ''' edit that left the text as it was.
    ''' </summary>
    Public vCambio As String = ""
    ''' <summary>
    ''' Asks only when Cambio is set; Yes saves, No closes without saving, and Cancel keeps the form
    ''' open.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Cambio Then
            Dim Res As System.Windows.Forms.DialogResult = MessageBox.Show(LeeRes("022"), "PRE", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
            If Res = Windows.Forms.DialogResult.Yes Then
                Guarda()
                ' Guarda leaves auditOK at "0" when the user kept the bad rows and nothing was saved.
                If auditOK.Text = "0" Then
                    e.Cancel = True
                Else
                    MessageBox.Show(LeeRes("206"), "PRE")
                    e.Cancel = False
                End If
            ElseIf Res = Windows.Forms.DialogResult.No Then
                e.Cancel = False
            ElseIf Res = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                ' Cancel brings the form forward and returns focus to the grid so editing can go
                ' on.
                Me.Activate()
                Grilla.Focus()
            End If
        End If
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Messages must be loaded before IniMsg and every later LeeRes, since each lookup scans
        ' the mensajes list.
        cargaMensajes()
        IniMsg()
        ' The command line is split on commas, e.g. "lista.pre,r,1" gives archipre "lista.pre",
        ' archiRub "r" and, since the third field is non-empty, TipoUni "UN".
        archipre = comas(Command(), 0, ",")
        archiRub = comas(Command(), 1, ",")
        TipoUni = comas(Command(), 2, ",")
        If TipoUni = "" Then
            TipoUni = "CU"
        Else
            TipoUni = "UN"
        End If
        Archivo.Text = archipre
        ' A missing file leaves the grid empty, but the path stays in Archivo as the target of a
        ' later save.
        If My.Computer.FileSystem.FileExists(Archivo.Text) Then
            CargaDatos(Archivo.Text)
        End If
    End Sub
    ''' <summary>
    ''' Reads a whole list file into the grid; rows are appended to what is already there, so ABRIR
    ''' clears the grid first.
    ''' </summary>
    Public Sub CargaDatos(ByVal archi As String)
        Dim i As Integer
        Dim elem(4) As String
        Dim d As String
        Dim contenido As String = ""
        Dim linea As String
        Dim a, b, c, p As Integer
        Dim P1, n1, u1, px1 As String
        Dim cant As Integer
        Dim formu As String
        Dim uni As String
        On Error GoTo error1
        Me.Text = LeeRes("207") & archi
        momento.Visible = True
        FileOpen(1, archi, OpenMode.Input, OpenAccess.Default, OpenShare.Default)
        Do Until EOF(1)
            linea = LineInput(1)
            contenido = contenido & linea
        Loop
        FileClose(1)
        ' Tabs and any remaining CR or LF are stripped so the keyword and quote searches below
        ' work on one flat string.
        contenido = sacatodos(contenido, Chr(9))
        contenido = sacatodos(contenido, Chr(13))
        contenido = sacatodos(contenido, Chr(10))
        ' Each keyword is searched from the previous one's position in an upper-cased copy of the
        ' same length, so the offsets also index the original text and the lists must appear in
        ' the order LCOD, LDEN, LUNI, LPRE.
        a = InStr(1, UCase(contenido), "LCOD", CompareMethod.Binary)
        b = InStr(a, UCase(contenido), "LDEN", CompareMethod.Binary)
        c = InStr(b, UCase(contenido), "LUNI", CompareMethod.Binary)
        p = InStr(c, UCase(contenido), "LPRE", CompareMethod.Binary)
        ' The first ";---" after LPRE ends the price list; it is the dashed line Guarda writes
        ' after it, while the header dashes come before LCOD and are never reached. n1 is a
        ' String, so the position is kept as text and read back with Val.
        n1 = InStr(p, UCase(contenido), ";---", CompareMethod.Binary)
        ' P1 holds the codes segment, u1 the descriptions, px1 the units and formu the prices,
        ' each running from its keyword up to the next one.
        P1 = Mid(contenido, a, b - a)
        u1 = Mid(contenido, b, c - b)
        px1 = Mid(contenido, c, p - c)
        formu = Mid(contenido, p, Val(n1) - p)
        ' Each array keeps an empty slot 0 and, as its last slot, the text after the final quote,
        ' e.g. LCOD='("A1" "B2" ) gives {"", "A1", "B2", ")"}; cant ends as the largest upper
        ' bound of the four.
        Dim ar() As String = ParComillas(P1, Chr(34))
        If cant < UBound(ar) Then
            cant = UBound(ar) : End If
        Dim nm() As String = ParComillas(u1, Chr(34))
        If cant < UBound(nm) Then
            cant = UBound(nm) : End If
        Dim un() As String = ParComillas(px1, Chr(34))
        If cant < UBound(un) Then
            cant = UBound(un) : End If
        Dim cf() As String = ParComillas(formu, Chr(34))
        If cant < UBound(cf) Then
            cant = UBound(cf) : End If
        Barrapro.Visible = True
        Barrapro.Minimum = 0
        Barrapro.Maximum = 100
        ' Real values sit at indices 1 through UBound-1, hence the i < UBound tests, and a list
        ' shorter than cant gets fillers. With the example above cant is 3, rows 1 and 2 are
        ' loaded, and i = 3 gives "DEL" so no row is added.
        For i = 1 To cant
            d = ""
            If i < UBound(ar) Then
                d = ar(i)
            Else

                ' A missing code marks the row as "DEL" so it is left out below.
                d = "DEL"
            End If
            elem(0) = d
            If i < UBound(nm) Then
                d = nm(i)
            Else

                d = "Nn"
            End If
            elem(1) = d
            If i < UBound(un) Then
                ' Units are upper-cased, and anything other than M2, ML, M3 or TipoUni becomes
                ' "Nn", which Auditoria later reports as an invalid unit.
                uni = UCase(un(i))
                If uni <> "M2" And _
                   uni <> "ML" And _
                   uni <> TipoUni And _
                   uni <> "M3" Then
                    uni = "Nn"
                End If
                d = uni
            Else

                d = "Nn"
            End If
            elem(2) = d
            If i < UBound(cf) Then
                formu = cf(i)
                ' Prices are normalized to three decimals through P2P.
                d = P2P(formu)
            Else

                d = "0.000"
            End If
            elem(3) = d
            ' Rows whose code starts with the letters DEL are skipped, which covers the filler
            ' rows and any code beginning that way.
            If Mid(elem(0), 1, 3) <> "DEL" Then
                Grilla.Rows.Add(elem)
            End If
            ' DoEvents lets the progress bar repaint during long loads.
            System.Windows.Forms.Application.DoEvents()
            ' Progress is scaled to 0..100, e.g. with cant = 4 the third row sets 75.
            Barrapro.Value = (100 / cant) * i
        Next
        GoTo Continuar
' A runtime error while reading or parsing jumps here; its message is shown and the rows already
' added stay in the grid.
error1:
        If Err.Description <> "" Then
            MessageBox.Show(Err.Description, "PRE (Cargadatos)", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
            Err.Clear()
        End If
' Reached after success and after an error alike, so the progress display is hidden and the save
' menu items enabled on both paths.
Continuar:
        Barrapro.Value = 0
        Barrapro.Visible = False
        momento.Visible = False
        GuardarComoToolStripMenuItem.Enabled = True
        GuardarComoToolStripMenuItem1.Enabled = True
        GuardarToolStripMenuItem.Enabled = True
        GuardarToolStripMenuItem1.Enabled = True

    End Sub
    ''' <summary>
    ''' Removes every occurrence of the single character c by cutting it out and searching again
    ''' from the start, e.g. "a" &amp; tab &amp; "b" &amp; tab gives "ab".
    ''' </summary>
    Public Function sacatodos(ByVal m As String, ByVal c As String)
        Dim a As Integer
        a = InStr(1, m, c, CompareMethod.Binary)
        Do Until Not a > 0
            m = Mid(m, 1, a - 1) & Mid(m, a + 1)
            a = InStr(1, m, c, CompareMethod.Binary)
        Loop
        sacatodos = m
    End Function
    ''' <summary>
    ''' Splits m on the quote character c and keeps each non-blank piece from index 1 on; pieces
    ''' that are empty or only spaces, such as the gap between two quoted values or an empty quoted
    ''' value, are dropped. Text before the first quote is skipped, text after the last quote
    ''' becomes the final element, and with no quote at all the whole string becomes element 1.
    ''' </summary>
    Public Function ParComillas(ByVal m As String, ByVal c As String)
        Dim i As Integer
        Dim nuevo As String
        Dim a As Integer
        Dim campos(0) As String
        a = InStr(1, m, c, CompareMethod.Binary)
        Do
            nuevo = ""
            i = InStr(a + 1, m, c, CompareMethod.Binary)
            If i > 0 Then
                nuevo = Mid(m, a + 1, i - a - 1)
            Else
                nuevo = Mid(m, a + 1)
            End If
            If Trim(nuevo) <> "" Then
                ReDim Preserve campos(UBound(campos) + 1)
                campos(UBound(campos)) = nuevo
            End If
            a = i
        Loop While i <> 0
        ParComillas = campos
    End Function
    ''' <summary>
    ''' Returns field x, counted from 0, of tt split on XC; fields are stored from s(1), leaving
    ''' room for ten. An absent field comes back unset, which VB compares equal to "", as Form1_Load
    ''' relies on for the third field.
    ''' </summary>
    Public Function comas(ByVal tt As String, ByVal x As Integer, ByVal XC As String)
        Dim i As Integer
        Dim k As Integer
        Dim a As String
        Dim s(10) As String
        k = 1
        For i = 1 To Len(tt)
            a = Mid(tt, i, 1)
            If a = XC Then
                k = k + 1
            Else
                s(k) = s(k) & a
            End If
        Next
        x = x + 1
        comas = s(x)
    End Function
    Public Function P2W(ByVal dato As String)
        Dim resultado As String = ""
        Dim letra As String = ""
        Dim i As Integer
        resultado = ""
        For i = 1 To Len(dato)
            letra = Mid(dato, i, 1)
            If letra = "." Then
                letra = Chr(46)
            End If
            resultado = resultado + letra
        Next
        P2W = resultado
    End Function
    ''' <summary>
    ''' Val reads the leading number with "." as decimal mark and ignores what follows, e.g. "12.5"
    ''' gives 12.5 and "abc" gives 0; Format then writes it with three decimals in the current
    ''' culture's notation, such as 12.500.
    ''' </summary>
    Public Function P2P(ByVal dato As String) As String
        P2P = Format(Val(dato), "##########0.000")
    End Function
    ''' <summary>
    ''' Runs after each edit: clears the row's error text, re-formats a non-empty price and, when
    ''' the value differs from vCambio, marks the list as changed.
    ''' </summary>
    Private Sub Grilla_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grilla.CellEndEdit
        Grilla.Rows(e.RowIndex).ErrorText = String.Empty
        ' Mono's DataGridView keeps the price text that it read before CellValidating rewrote it.
        If Grilla.Columns(e.ColumnIndex).Name = "Precio" And Grilla.Item(e.ColumnIndex, e.RowIndex).Value <> "" Then
            Grilla.Item(e.ColumnIndex, e.RowIndex).Value = P2P(Grilla.Item(e.ColumnIndex, e.RowIndex).Value)
        End If
        ' Cambio is set only here and in no case cleared by this handler.
        If Grilla.Item(e.ColumnIndex, e.RowIndex).Value <> vCambio Then
            Cambio = True
            GuardarComoToolStripMenuItem.Enabled = True
            GuardarComoToolStripMenuItem1.Enabled = True
            GuardarToolStripMenuItem.Enabled = True
            GuardarToolStripMenuItem1.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Checks only cells still in edit mode; setting e.Cancel keeps the editor open until the value
    ''' passes.
    ''' </summary>
    Private Sub Grilla_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles Grilla.CellValidating
        If Grilla.Item(e.ColumnIndex, e.RowIndex).IsInEditMode Then
            Dim editingControl As Control = Grilla.EditingControl
            ' An empty value is rejected, and the column check below still runs and may show a
            ' second message.
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Then
                MessageBox.Show(LeeRes("208"))
                e.Cancel = True
            End If
            Select Case Grilla.Columns(e.ColumnIndex).Name
                Case "Codigo"
                    If Len(e.FormattedValue.ToString) > 10 Then
                        MessageBox.Show(LeeRes("209"))
                        e.Cancel = True
                    End If
                Case "Descripcion"
                    If Len(e.FormattedValue.ToString) > 150 Then
                        MessageBox.Show(LeeRes("210"))
                        e.Cancel = True
                    End If
                Case "Unidad"
                    ' The unit must match exactly, case included, unlike CargaDatos, which
                    ' upper-cases what it reads.
                    If e.FormattedValue.ToString <> TipoUni And _
                        e.FormattedValue.ToString <> "ML" And _
                        e.FormattedValue.ToString <> "M2" And _
                        e.FormattedValue.ToString <> "M3" Then
                        MessageBox.Show(LeeRes("211"))
                        e.Cancel = True
                    End If
                Case "Precio"
                    ' The raw editor text is rejected when CleanInputNumber would strip anything
                    ' from it, such as letters or whitespace; otherwise it is rewritten with three
                    ' decimals, e.g. 7 becomes 7.000.
                    If editingControl.Text <> CleanInputNumber(editingControl.Text) Then
                        MessageBox.Show(LeeRes("212") & Chr(13) & LeeRes("213"))
                        e.Cancel = True
                    Else
                        editingControl.Text = P2P(editingControl.Text)
                    End If
            End Select
        End If
    End Sub
    Private Sub Grilla_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grilla.CellValueChanged
    End Sub
    ''' <summary>
    ''' Shows the context of any grid data error in place of the grid's default error dialog.
    ''' </summary>
    Private Sub Grilla_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles Grilla.DataError
        MessageBox.Show(e.Context.ToString)
    End Sub
    Private Function CleanInputAlphabet(ByVal str As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(str, "[0-9\b\s-]", "")
    End Function
    Private Function CleanInputNumber(ByVal str As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(str, "[a-zA-Z\b\s-,;]", "")
    End Function
    ''' <summary>
    ''' Checks every grid row but the last, logs each incomplete one to error.dat in the program
    ''' folder and returns 1 if any was found, else 0. With BorraMalo = 1 the bad rows are also
    ''' marked "DEL" in the code column and then removed by BorraTodoGrilla.
    ''' </summary>
    Public Function Auditoria(ByRef BorraMalo)
        ' Error si encuentra alguna linea con falla
        Dim linerr As Integer
        Dim codi_v As String
        Dim deno_v As String
        Dim unid_v As String
        Dim precio_v As String
        Dim cod_bad, den_bad, uni_bad, pre_bad, errores As Integer
        Dim cad As String
        Barrapro.Minimum = 0
        ' Maximum is raised only with more than one row; Value never goes past RowCount - 2, so it
        ' stays below Maximum.
        If Grilla.RowCount > 1 Then
            Barrapro.Maximum = Grilla.RowCount()
        End If
        momento.Visible = True
        Barrapro.Visible = True
        ' The grid is hidden and any pending edit is cancelled, so an uncommitted cell value is
        ' neither checked nor saved.
        Grilla.Visible = False
        Grilla.CancelEdit()
        Me.Refresh()
        ' Output mode truncates the log, so it holds only this run's findings.
        FileOpen(1, My.Application.Info.DirectoryPath & "\error.dat", OpenMode.Output, OpenAccess.Default, OpenShare.Default)
        PrintLine(1, LeeRes("133") & Archivo.Text)
        PrintLine(1)
        errores = 0
        ' Stops at RowCount - 2, leaving out the grid's last row; Guarda writes the same range.
        For linerr = 0 To Grilla.RowCount - 2
            Grilla.CurrentCell = Grilla.Item(0, linerr)
            codi_v = Grilla.Item(0, linerr).Value
            ' A cell holding Nothing also counts as empty, since VB compares Nothing equal to "".
            If codi_v = "" Then
                cod_bad = 1
            End If
            deno_v = Grilla.Item(1, linerr).Value
            If deno_v = "" Then
                den_bad = 1
            End If
            unid_v = Grilla.Item(2, linerr).Value
            If Not ValeUni(unid_v) Then
                uni_bad = 1
            End If
            precio_v = Grilla.Item(3, linerr).Value
            If precio_v = "" Then
                pre_bad = 1
            End If
            If cod_bad = 1 Or den_bad = 1 Or uni_bad = 1 Or pre_bad = 1 Then
                ' Str puts a leading space before the row index, e.g. row 4 is logged as " 4: "
                ' followed by the four values separated by tabs.
                cad = Str(linerr) & ": " & codi_v & vbTab & deno_v & vbTab & unid_v & vbTab & precio_v
                PrintLine(1, cad)
                If BorraMalo = 1 Then
                    Grilla.CurrentCell = Grilla.Item(0, linerr)
                    Grilla.Item(0, linerr).Value = "DEL"
                End If
                errores = 1
            End If
            ' The flags are declared once outside the loop, so they are reset here for every row.
            cod_bad = 0
            den_bad = 0
            uni_bad = 0
            pre_bad = 0
            Barrapro.Value = linerr
        Next
        FileClose(1)
        If BorraMalo = 1 Then
            ' Removal waits until the scan ends so row indices stay fixed while logging and
            ' marking.
            BorraTodoGrilla("DEL")
        End If
        Grilla.CurrentCell = Grilla.Item(0, 0)
        Grilla.Visible = True
        Grilla.Focus()
        momento.Visible = False
        Barrapro.Visible = False
        If errores = 1 Then
            Auditoria = 1
        Else
            Auditoria = 0
        End If
    End Function
    ''' <summary>
    ''' True only for ML, M2, M3 or the current TipoUni, compared case-sensitively; "Nn" and empty
    ''' units fail.
    ''' </summary>
    Public Function ValeUni(ByRef uni As String) As Boolean
        If uni <> "ML" And _
           uni <> "M2" And _
           uni <> "M3" And _
           uni <> TipoUni Then
            ValeUni = False
        Else
            ValeUni = True
        End If
    End Function
    ''' <summary>
    ''' Removes every row whose first cell equals s. After a removal the next row moves into index
    ''' i, so i advances only past kept rows; the loop ends when reading past the last row raises an
    ''' error that jumps to sal.
    ''' </summary>
    Public Sub BorraTodoGrilla(ByRef s)
        Dim i As Integer
        On Error GoTo sal
        i = 0
        Do While (True)
            If Grilla.Item(0, i).Value = s Then
                Grilla.Rows.RemoveAt(i)
            Else
                i = i + 1
            End If
        Loop
sal:
    End Sub
    ''' <summary>
    ''' Saves the grid to Archivo.Text after an audit. auditOK is "1" on entry and becomes "0" only
    ''' when the user declines to drop bad rows, which FormClosing and ABRIR read to decide whether
    ''' to go on.
    ''' </summary>
    Private Sub Guarda()
        auditOK.Text = "1"
        Dim archi As String
        Dim a As String
        Dim i As Integer
        Dim ar As String
        If Auditoria(0) = 1 Then
            ' Yes re-runs the audit with deletion, rewriting error.dat, and the save goes ahead
            ' with the remaining rows; No opens the log in Notepad and leaves the file untouched.
            Select Case MsgBox(LeeRes("042") & Archivo.Text & vbLf & LeeRes("134"), vbYesNo, LeeRes("023"))
                Case MsgBoxResult.Yes
                    Auditoria(1)
                Case MsgBoxResult.No
                    Shell(Environ("windir") & "\notepad.exe " & My.Application.Info.DirectoryPath & "\error.dat", AppWinStyle.NormalFocus)
                    auditOK.Text = "0"
                    Exit Sub
            End Select
        End If
        Barrapro.Minimum = 0
        If Grilla.RowCount > 1 Then
            Barrapro.Maximum = Grilla.RowCount()
        End If
        momento.Visible = True
        Barrapro.Visible = True
        Grilla.Visible = False
        Grilla.CancelEdit()
        Me.Refresh()
        archi = Archivo.Text
        ' Output mode replaces the whole content of the file.
        FileOpen(1, archi, OpenMode.Output, OpenAccess.Default, OpenShare.Default)
        PrintLine(1, ";----------------------------------------------------------------------")
        PrintLine(1, ";")
        PrintLine(1, ";" & "   Variables utilizadas por " & archi)
        PrintLine(1, ";")
        PrintLine(1, ";" & "   (C),  Ejemplo s.r.l.,  1991-2008")
        PrintLine(1, ";")
        PrintLine(1, ";----------------------------------------------------------------------")
        ' Each list is written on one line as quoted values separated by spaces and closed with
        ' ")", the shape ParComillas splits on reload, e.g. LCOD='("A1" "B2" ).
        Print(1, "LCOD='(")
        Info.Text = LeeRes("031")
        Info.Refresh()
        ' Same row range as Auditoria, so the grid's last row is not written.
        For i = 0 To Grilla.RowCount() - 2
            ar = Grilla.Item(0, i).Value
            a = Chr(34) & ar & Chr(34) & " "
            Print(1, a)
            Barrapro.Value = i
        Next
        PrintLine(1, ")")
        Print(1, "LDEN='(")
        Info.Text = LeeRes("032")
        Info.Refresh()
        For i = 0 To Grilla.RowCount() - 2
            ar = Grilla.Item(1, i).Value
            a = Chr(34) & ar & Chr(34) & " "
            Print(1, a)
            Barrapro.Value = i
        Next
        PrintLine(1, ")")
        Print(1, "LUNI='(")
        Info.Text = LeeRes("033")
        Info.Refresh()
        For i = 0 To Grilla.RowCount() - 2
            ar = Grilla.Item(2, i).Value
            a = Chr(34) & ar & Chr(34) & " "
            Print(1, a)
            Barrapro.Value = i
        Next
        PrintLine(1, ")")
        Print(1, "LPRE='(")
        Info.Text = LeeRes("034")
        Info.Refresh()
        For i = 0 To Grilla.RowCount() - 2
            ar = Grilla.Item(3, i).Value
            a = Chr(34) & ar & Chr(34) & " "
            Print(1, a)
            Barrapro.Value = i
        Next
        PrintLine(1, ")")
        ' This dashed line after LPRE is the end marker CargaDatos searches for.
        PrintLine(1, ";----------------------------------------------------------------------")
        PrintLine(1, ";   Fin de la inicializacion de variables.")
        PrintLine(1, ";----------------------------------------------------------------------")
        FileClose(1)
        ' Cambio is cleared only after the file has been closed, so an error earlier in the save
        ' leaves it set.
        Cambio = False
        Grilla.Focus()
        Barrapro.Visible = False
        Grilla.Visible = True
        momento.Visible = False
    End Sub

    ''' <summary>
    ''' Both handled menu items save to the current path.
    ''' </summary>
    Private Sub GuardarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarToolStripMenuItem1.Click, GuardarToolStripMenuItem2.Click
        Guarda()
    End Sub
    ''' <summary>
    ''' Keeps the Info status label along the bottom edge at the form's full width.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Info.Top = Me.Height - Info.Height
        Info.Width = Me.Width
        Info.Left = 0
    End Sub
    Private Sub Grilla_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grilla.CellClick

        ' Header clicks give index -1 and are ignored.
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            vCambio = Grilla.Item(e.ColumnIndex, e.RowIndex).Value
        End If
    End Sub
    ''' <summary>
    ''' Asks for a new path preset to the current one; on Cancel the name stays empty and nothing
    ''' changes, otherwise the path becomes the current file and title before Guarda writes it.
    ''' </summary>
    Public Sub GuardarComo()
        Dim nuevoarchi As String = ""
        CDSave.FileName = Archivo.Text
        CDSave.Filter = LeeRes("214")
        If CDSave.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            nuevoarchi = CDSave.FileName
        End If
        If nuevoarchi <> "" Then
            Archivo.Text = nuevoarchi
            Me.Text = LeeRes("207") & nuevoarchi
            Guarda()
        End If
    End Sub
    Private Sub GuardarComoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarComoToolStripMenuItem.Click
        GuardarComo()
    End Sub
    Private Sub GuardarComoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarComoToolStripMenuItem1.Click, GuardarComoToolStripMenuItem2.Click
        GuardarComo()
    End Sub
    Private Sub AbrirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirToolStripMenuItem.Click
        ABRIR()
    End Sub
    Private Sub AbrirToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirToolStripMenuItem1.Click, AbrirToolStripMenuItem2.Click
        ABRIR()
    End Sub
    Public Sub BorraGrilla()
        Grilla.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Asks for a .pre file, offers to save pending changes, then clears the grid and loads the
    ''' chosen file.
    ''' </summary>
    Public Sub ABRIR()
        Dim rr As Object
        Dim archi As String = ""
        ' With Resume Next, an error raised inside Guarda ends that call and execution continues
        ' here, which is why Err.Number is checked after it.
        On Error Resume Next
        CDOpen.Title = LeeRes("215")
        CDOpen.FileName = "*.pre"
        CDOpen.Filter = LeeRes("214")
        If CDOpen.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            archi = CDOpen.FileName
        End If
        ' A cancelled dialog or the untouched wildcard name ends here with the current list kept.
        If archi = "*.pre" Or archi = "" Then
            Exit Sub
        End If
        If Cambio Then
            ' Answering No discards the pending edits.
            rr = MsgBox(LeeRes("022"), vbYesNo, LeeRes("023"))
            If rr = vbYes Then
                Guarda()
                ' A failed save, or bad rows that the user kept, leaves the list open with its changes.
                If Err.Number <> 0 Then
                    MsgBox(Err.Description, MsgBoxStyle.Critical, LeeRes("023"))
                    Grilla.Visible = True
                    momento.Visible = False
                    Barrapro.Visible = False
                    Exit Sub
                End If
                If auditOK.Text = "0" Then Exit Sub
            End If
        End If
        Archivo.Text = archi
        BorraGrilla()
        Grilla.Visible = False
        ' The grid stays hidden while loading; CargaDatos reports its own errors.
        CargaDatos(Archivo.Text)
        Grilla.Visible = True
    End Sub
    Private Sub ImportarExportarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarExportarToolStripMenuItem.Click
        ImpExpForm.Show()
    End Sub
    Private Sub ImportarExportarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarExportarToolStripMenuItem1.Click
        ImpExpForm.Show()
    End Sub
    Private Sub CopiarSelecciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiarSelecciónToolStripMenuItem.Click
        ' Copies only when some cell is selected; the clipboard can be held by another process,
        ' which raises ExternalException.
        If (Grilla.GetCellCount(DataGridViewElementStates.Selected) > 0) Then
            Try
                System.Windows.Forms.Clipboard.SetDataObject(Grilla.GetClipboardContent())
            Catch ex As System.Runtime.InteropServices.ExternalException
                MsgBox(LeeRes("216"), MsgBoxStyle.Exclamation, LeeRes("217"))
            End Try
        End If
    End Sub
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Finds the message whose line starts with the three-character code i and returns the text
    ''' from the fifth character on, e.g. a line "207 X" gives "X"; an unknown code returns an empty
    ''' string.
    ''' </summary>
    Public Function LeeRes(ByRef i As String) As String
        Dim enc As String = ""
        Dim cod As String
        Dim res As String
        Dim q As Integer
        For q = 0 To mensajes.Items.Count - 1
            res = GetItemString(mensajes, q)
            cod = Mid(res, 1, 3)
            If i = cod Then
                enc = Mid(res, 5)
                Exit For
            End If
        Next
        LeeRes = enc
    End Function
    ''' <summary>
    ''' Loads m2itemw.dat from the program folder into the mensajes list, one message per line; file
    ''' number 99 keeps it apart from number 1, used for list and log files.
    ''' </summary>
    Public Sub cargaMensajes()
        Dim s As String
        FileOpen(99, My.Application.Info.DirectoryPath & "\m2itemw.dat", OpenMode.Input, OpenAccess.Default, OpenShare.Default)
        Do Until EOF(99)
            s = LineInput(99)
            mensajes.Items.Add(s)
        Loop
        FileClose(99)
    End Sub
    ''' <summary>
    ''' Applies message texts to the menus and grid headers; columns 0 to 3 are code, description,
    ''' unit and price, the indices Auditoria and Guarda read.
    ''' </summary>
    Public Sub IniMsg()
        ArchivoToolStripMenuItem.Text = LeeRes("205")
        GuardarComoToolStripMenuItem.Text = LeeRes("203")
        GuardarComoToolStripMenuItem1.Text = LeeRes("203")
        GuardarToolStripMenuItem.Text = LeeRes("008")
        GuardarToolStripMenuItem1.Text = LeeRes("008")
        ImportarExportarToolStripMenuItem.Text = LeeRes("066") & " / " & LeeRes("067")
        ImportarExportarToolStripMenuItem1.Text = LeeRes("066") & " / " & LeeRes("067")
        CopiarSelecciónToolStripMenuItem.Text = LeeRes("204")
        GuardarToolStripMenuItem2.Text = LeeRes("008")
        GuardarComoToolStripMenuItem2.Text = LeeRes("203")
        SalirToolStripMenuItem.Text = LeeRes("009")
        Grilla.Columns(0).HeaderText = LeeRes("012")
        Grilla.Columns(1).HeaderText = LeeRes("013")
        Grilla.Columns(2).HeaderText = LeeRes("014")
        Grilla.Columns(3).HeaderText = LeeRes("015")
    End Sub
End Class
