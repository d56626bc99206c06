<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ayuda
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Soporte As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager
		resources = New System.Resources.ResourceManager(GetType(Ayuda))
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.Soporte = New System.Windows.Forms.Label
		Me.SuspendLayout()
		ToolTip1.Active = True
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Text = " ZALVOZA"
		Me.ClientSize = New System.Drawing.Size(445, 246)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.Icon = CType(resources.GetObject("Ayuda.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ControlBox = True
		Me.Enabled = True
		Me.KeyPreview = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = True
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "Ayuda"
		Text1.AutoSize = False
		Text1.BackColor = System.Drawing.SystemColors.Control
		Text1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Text1.Size = New System.Drawing.Size(417, 185)
		Text1.Location = New System.Drawing.Point(16, 16)
		Text1.Multiline = True
		Text1.TabIndex = 0
		Text1.Text = "Acción:" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "Se ha producido u" & _
			"n error crítico que no permite continuar." & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "Tipo de Error:" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "No se ha " & _
			"podido registrar el módulo de automatización." & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "Controle disponer de permisos de administrador" & _
			" y reinstale el " & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "sistema para descartar problemas de corrupción de archivos." & _
			" " & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & " " & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "En el caso de continuar el inconveniente solicite" & _
			" soporte " & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "técnico haciendo clic en el siguiente enlace:" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10)
		Text1.AcceptsReturn = True
		Text1.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Text1.CausesValidation = True
		Text1.Enabled = True
		Text1.ForeColor = System.Drawing.SystemColors.WindowText
		Text1.HideSelection = True
		Text1.ReadOnly = False
		Text1.MaxLength = 0
		Text1.Cursor = System.Windows.Forms.Cursors.IBeam
		Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Text1.ScrollBars = System.Windows.Forms.ScrollBars.None
		Text1.TabStop = True
		Text1.Visible = True
		Text1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Text1.Name = "Text1"
		Soporte.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Soporte.Text = "Soporte Técnico"
		Soporte.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Soporte.ForeColor = System.Drawing.Color.Blue
		Soporte.Size = New System.Drawing.Size(113, 17)
		Soporte.Location = New System.Drawing.Point(160, 216)
		Soporte.TabIndex = 1
		Soporte.BackColor = System.Drawing.SystemColors.Control
		Soporte.Enabled = True
		Soporte.RightToLeft = System.Windows.Forms.RightToLeft.No
		Soporte.UseMnemonic = True
		Soporte.Visible = True
		Soporte.AutoSize = False
		Soporte.BorderStyle = System.Windows.Forms.BorderStyle.None
		Soporte.Name = "Soporte"
		Me.Controls.Add(Text1)
		Me.Controls.Add(Soporte)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
