''' <summary>
''' Splash window that reads a four-line parameter file named on the command line and checks its
''' values. It then shows a logo with a progress bar that a timer advances from 1 to 100. At 100 it
''' hands the work folder, command line and error message to EJECUTA and ends the process. Load
''' stores these values in the controls Obra1, Exec1 and Mensaje1, and the Tick handler reads them
''' back from there. Any failed check shows a message and stops the process at once. Clicking the
''' logo opens a web address through Navigator.
''' </summary>
Friend Class SplashForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Progress position shared by Load, which sets it to 1, and Tick, which advances it. It stays
    ''' inside Barra1's range of 1 to 100.
    ''' </summary>
    Public total As Short

    Private Sub SplashForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The logo image must sit in the executable's folder. Without it the application exits
        ' before reading any parameters.
        Dim imgPath As String = System.IO.Path.Combine(Application.StartupPath, "Ejecutor.jpg")
        If System.IO.File.Exists(imgPath) Then
            Logo.Image = System.Drawing.Image.FromFile(imgPath)
        Else
            MessageBox.Show("No se encontró el archivo: " & imgPath, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.Exit()
            ' Application.Exit does not stop this handler, so Exit Sub keeps the rest of Load from
            ' running.
            Exit Sub
        End If
        Dim Carpeta As String, Obra As String, Linea As String, Mensaje As String, Parametro As String
        ' Command() is the whole argument text; without its quotes it is the parameter file path.
        ' End stops the process at once.
        If Command() = "" Then MsgBox("Error:" & Chr(10) & Chr(10) & "Debe especificar un archivo de parámetros.", MsgBoxStyle.Critical, "ZALVOZA") : End
        Parametro = Replace(Command(), Chr(34), "")
        If Not isFile(Parametro) Then MsgBox("Error:" & Chr(10) & Chr(10) & "Archivo de parámetros inexistente.", MsgBoxStyle.Critical, "ZALVOZA") : End

        ' The line order is fixed: folder, command line, work file, error message. LineInput
        ' raises an error if the file has fewer than four lines.
        FileOpen(1, Parametro, OpenMode.Input, OpenAccess.Default, OpenShare.Default)
        Carpeta = LineInput(1)
        Linea = LineInput(1)
        Obra = LineInput(1)
        Mensaje = LineInput(1)
        FileClose(1)

        If Not isDir(Carpeta) Then MsgBox("Error:" & Chr(10) & Chr(10) & "Carpeta de obras inexistente.", MsgBoxStyle.Critical, "ZALVOZA") : End
        If Not isFile(Obra) Then
        End If
        If Trim(Linea) = "" Then MsgBox("Error:" & Chr(10) & Chr(10) & "Linea de ejecución inexistente.", MsgBoxStyle.Critical, "ZALVOZA") : End
        If Trim(Mensaje) = "" Then MsgBox("Error:" & Chr(10) & Chr(10) & "Mensaje de error inexistente.", MsgBoxStyle.Critical, "ZALVOZA") : End

        Obra1.Text = Carpeta
        Mensaje1.Text = Mensaje
        Exec1.Text = Linea

        ' The form is sized to the image with the bar directly below it. The bar overhangs the
        ' image by 2 pixels on each side.
        Me.Width = Logo.Width
        Me.Height = Logo.Height + Me.Barra1.Height
        Me.Barra1.Width = Logo.Width + 4
        Me.Barra1.Top = Logo.Height
        Me.Barra1.Left = Logo.Left - 2
        Me.Barra1.Minimum = 1
        Me.Barra1.Maximum = 100
        Me.Barra1.Style = ProgressBarStyle.Continuous
        Me.Show()

        OnTop(Me)
        ' Lets the form paint before the timer starts ticking.
        Application.DoEvents()
        total = 1
        Timer1.Enabled = True
    End Sub
    Private Sub Logo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Logo.Click
        Navigator(Me.Handle.ToInt32, "http://www.solrator.example")
    End Sub


    Private Sub TIMER1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick

        ' The value is shown before the check, so the bar displays 100 on the final tick. Starting
        ' at 1, that final tick is the 100th.
        Barra1.Value = total

        If total = 100 Then
            Me.Timer1.Enabled = False
            ' End runs after hiding the form, so the process terminates whatever EJECUTA returns.
            EJECUTA(Obra1.Text, Exec1.Text, Mensaje1.Text)
            Me.Hide()
            End
        End If

        total = total + 1
    End Sub

    Private Sub Barra1_Click(sender As Object, e As EventArgs) Handles Barra1.Click

    End Sub
End Class
