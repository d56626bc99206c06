''' <summary>
''' Lets the user choose a text file and either load its rows into Form1.Grilla or write the grid's
''' rows out to it, depending on RB_Importar. buscar fills txt with a path from an open or save
''' dialog, and comenzar checks that path and then calls importar or exportar. importar reads the
''' file twice: once to count lines for Form1.Barrapro's maximum, then again to split each line by
''' the chosen separator into four fields. Valid lines become grid rows, and rejected lines are
''' copied to error.dat in the application folder. Both routines hide this form and return focus to
''' the grid.
''' </summary>
Public Class ImpExpForm
    Private Sub buscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buscar.Click


        If RB_Importar.Checked = True Then

            CDIEOpen.Title = Form1.LeeRes("218")
            If My.Computer.FileSystem.FileExists(Form1.Archivo.Text) Then
                CDIEOpen.InitialDirectory = Form1.Archivo.Text
                CDIEOpen.FileName = Form1.Archivo.Text
            Else
                CDIEOpen.FileName = ""

            End If
            CDIEOpen.Filter = "CSV (Excel) (*.CSV)|*.CSV|Texto (*.TXT)|*.TXT"
            ' The open dialog accepts names that do not exist yet; comenzar rejects a missing file
            ' before importing.
            CDIEOpen.CheckFileExists = False
            CDIEOpen.CheckPathExists = True
            ' txt keeps its old path when the dialog is cancelled.
            If CDIEOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
                txt.Text = CDIEOpen.FileName

            End If
        Else
            CDIESave.Title = Form1.LeeRes("219")
            If My.Computer.FileSystem.FileExists(Form1.Archivo.Text) Then
                CDIESave.InitialDirectory = Form1.Archivo.Text
                CDIESave.FileName = Form1.Archivo.Text
            Else
                CDIESave.FileName = ""

            End If
            CDIESave.Filter = "CSV (Excel) (*.CSV)|*.CSV|Texto (*.TXT)|*.TXT"
            CDIESave.CheckFileExists = False
            CDIESave.CheckPathExists = True
            If CDIESave.ShowDialog = Windows.Forms.DialogResult.OK Then
                txt.Text = CDIESave.FileName

            End If
        End If

    End Sub

    Private Sub comenzar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comenzar.Click

        If RB_Importar.Checked = True Then
            If My.Computer.FileSystem.FileExists(txt.Text) Then
                importar()
            Else
                MsgBox(Form1.LeeRes("221"), MsgBoxStyle.Critical, Form1.LeeRes("217"))
            End If
        Else
            ' A new export path skips the overwrite prompt.
            If My.Computer.FileSystem.FileExists(txt.Text) Then

                ' Only a Yes replaces an existing file; No and Cancel leave it as it was.
                If MsgBox(txt.Text & Form1.LeeRes("124") & Chr(13) & Form1.LeeRes("220"), MsgBoxStyle.YesNoCancel, Form1.LeeRes("023")) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
                Kill(txt.Text)
            End If
            exportar()
        End If
    End Sub


    Private Sub ImpExpForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = Form1.LeeRes("118")
        Separador.SelectedIndex = 0
        Dim tmp As String
        Dim que As String
        tmp = Form1.Archivo.Text
        If tmp <> "" Then
            ' Drops the last four characters to swap the extension, so "C:\datos\lista.PRE"
            ' becomes "C:\datos\lista.CSV".
            que = Mid(tmp, 1, Len(tmp) - 4)
            txt.Text = que & ".CSV"
        End If
        Separador.SelectedIndex = 0
    End Sub

    Public Sub importar()
        On Error GoTo hubo_error

        Dim tmp As String = txt.Text
        ' The grid is cleared only after a Yes.
        If MsgBox(Form1.LeeRes("076") & Chr(10) & Form1.LeeRes("075"), MsgBoxStyle.YesNo, Form1.LeeRes("023")) = MsgBoxResult.No Then Exit Sub

        Dim sep As String
        Dim que As String
        Dim tmp1, tmp2, tmp3, tmp4 As String
        Dim total As Object
        Dim totali As Integer
        Dim nopaso As Object

        ' Only the "Tab" item selects a tab; every other item selects a semicolon.
        If Separador.SelectedItem.ToString = "Tab" Then
            sep = Chr(9)
        Else
            sep = ";"
        End If
        Text = Form1.LeeRes("123") & tmp & " ..."

        If Not My.Computer.FileSystem.FileExists(tmp) Then
            MsgBox(tmp & Form1.LeeRes("124"), MsgBoxStyle.OkOnly, Form1.LeeRes("217"))
            Exit Sub
        End If

        ' The grid is emptied before the file is read, so a failed import leaves it partly filled.
        Form1.BorraGrilla()
        Form1.Info.Visible = True
        ' Open the file and count
        total = 0
        FileOpen(1, tmp, OpenMode.Input)
        Do Until EOF(1)
            que = LineInput(1)
            total += 1
        Loop
        FileClose(1)
        Text = Form1.LeeRes("070") & "  " & tmp
        Form1.Barrapro.Visible = True
        Form1.Barrapro.Minimum = 0
        Form1.Barrapro.Maximum = total
        Application.DoEvents()
        ' error.dat is overwritten on each import and starts with a header line and a blank line.
        FileOpen(2, My.Application.Info.DirectoryPath & "\error.dat", OpenMode.Output)
        PrintLine(2, Form1.LeeRes("133") & tmp)
        PrintLine(2)
        nopaso = 0
        totali = 0
        FileOpen(1, tmp, OpenMode.Input)
        Do Until EOF(1)
            que = LineInput(1)
            totali += 1
            ' Fields 0 to 3 of the line are taken with the chosen separator, and double quotes are
            ' passed to Form1.sacatodos for each one.
            tmp1 = Form1.sacatodos(Form1.comas(que, 0, sep), Chr(34))
            tmp2 = UCase(Form1.sacatodos(Form1.comas(que, 1, sep), Chr(34)))
            tmp3 = Form1.sacatodos(Form1.comas(que, 2, sep), Chr(34))
            tmp4 = Form1.sacatodos(Form1.comas(que, 3, sep), Chr(34))
            ' A line is rejected if field 0, 2 or 3 is empty or if Form1.ValeUni refuses the
            ' upper-cased field 1.
            If tmp1 = "" Or tmp3 = "" Or Not Form1.ValeUni(tmp2) Or tmp4 = "" Then
                PrintLine(2, que)
                nopaso = 1
            Else
                ' File field 1 goes to grid column 2 and field 2 goes to column 1. This matches
                ' the order exportar writes, so an exported file reloads into the same columns.
                Dim inpu(3) As String
                inpu(0) = tmp1
                inpu(1) = tmp3
                inpu(2) = tmp2
                inpu(3) = Form1.P2P(tmp4)
                Form1.Grilla.Rows.Add(inpu)
            End If
            Form1.Barrapro.Value = totali
        Loop
        FileClose(1)
        FileClose(2)
        Form1.Barrapro.Visible = False
        Form1.Info.Visible = False
        Me.Hide()
        Form1.Activate()
        Form1.Grilla.Focus()
        ' nopaso stays 0 when every line was accepted, so no offer to open error.dat is made.
        If nopaso = 0 Then GoTo fin
        If MsgBox(Form1.LeeRes("042"), MsgBoxStyle.YesNo, Form1.LeeRes("023")) = MsgBoxResult.No Then GoTo fin
        Shell(Environ("windir") & "\notepad.exe " & My.Application.Info.DirectoryPath & "\error.dat", AppWinStyle.NormalFocus)
        GoTo fin
hubo_error:
        ' The error path closes both file numbers. It then falls through to fin, so the save menus
        ' are enabled after success and after errors, but not after the early Exit Sub returns.
        FileClose(1, 2)
        If Err.Description <> "" Then
            MsgBox(Err.Description, MsgBoxStyle.Information)
        End If
fin:
        Form1.GuardarComoToolStripMenuItem.Enabled = True
        Form1.GuardarComoToolStripMenuItem1.Enabled = True
        Form1.GuardarToolStripMenuItem.Enabled = True
        Form1.GuardarToolStripMenuItem1.Enabled = True
    End Sub

    Public Sub exportar()


        Dim coef1, coef2, uni, cod, tmp As String
        Dim ss As Integer
        Dim sep As String
        If Separador.SelectedItem.ToString = "Tab" Then
            sep = Chr(9)
        Else
            sep = ";"
        End If
        tmp = txt.Text
        Form1.Info.Visible = True
        Me.Text = "Exportando" & tmp
        Form1.Barrapro.Visible = True
        Form1.Barrapro.Minimum = 0
        ' The loop stops at RowCount - 2, so the last grid row is never written and Value never
        ' passes this maximum. With one row, nothing is written.
        Form1.Barrapro.Maximum = Form1.Grilla.RowCount - 1
        Application.DoEvents()
        FileOpen(1, tmp, OpenMode.Output)
        For ss = 0 To (Form1.Grilla.RowCount - 2)
            ' The separator is passed to Form1.sacatodos with each cell value before the fields
            ' are joined by it.
            cod = Form1.sacatodos(Form1.Grilla.Item(0, ss).Value, sep)
            uni = Form1.sacatodos(Form1.Grilla.Item(1, ss).Value, sep)
            coef1 = Form1.sacatodos(Form1.Grilla.Item(2, ss).Value, sep)
            coef2 = Form1.sacatodos(Form1.Grilla.Item(3, ss).Value, sep)
            ' Rows with any field blank after Trim are left out of the file.
            If Trim(cod) <> "" And Trim(uni) <> "" And Trim(coef1) <> "" And Trim(coef2) <> "" Then
                ' Writes grid columns in the order 0, 2, 1, 3, the same order importar reads back.
                PrintLine(1, cod & sep & coef1 & sep & uni & sep & coef2)
            End If
            Form1.Barrapro.Value = ss
            Application.DoEvents()
        Next
        FileClose(1)
        Form1.Barrapro.Visible = False
        Form1.Info.Visible = False
        Me.Hide()
        Form1.Activate()
        Form1.Grilla.Focus()
    End Sub

    ''' <summary>
    ''' Changing mode clears the caption left by an earlier import or export.
    ''' </summary>
    Private Sub RB_Exportar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Exportar.CheckedChanged
        Me.Text = ""
    End Sub

    Private Sub RB_Importar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Importar.CheckedChanged
        Me.Text = ""
    End Sub

    Private Sub cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelar.Click
        Me.Hide()
    End Sub


    Private Sub ImpExpForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Each resize moves the form back to 50 pixels right of and below Form1's top-left corner.
        Me.Top = Form1.Top + 50
        Me.Left = Form1.Left + 50
    End Sub
End Class
