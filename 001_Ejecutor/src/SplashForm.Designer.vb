<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class SplashForm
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
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents Mensaje1 As System.Windows.Forms.Label
    Public WithEvents Exec1 As System.Windows.Forms.Label
    Public WithEvents Obra1 As System.Windows.Forms.Label
    '''====================================================================================================
    '''NOTE: The following procedure is required by the Windows Form Designer
    '''It can be modified using the Windows Form Designer.  
    '''Do not modify it using the code editor.
    '''====================================================================================================
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SplashForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Logo = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Mensaje1 = New System.Windows.Forms.Label()
        Me.Exec1 = New System.Windows.Forms.Label()
        Me.Obra1 = New System.Windows.Forms.Label()
        Me.Barra1 = New System.Windows.Forms.ProgressBar()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Logo
        '
        Me.Logo.BackColor = System.Drawing.SystemColors.Window
        Me.Logo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Logo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Logo.Location = New System.Drawing.Point(0, 0)
        Me.Logo.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Logo.Name = "Logo"
        Me.Logo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Logo.Size = New System.Drawing.Size(1117, 770)
        Me.Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Logo.TabIndex = 0
        Me.Logo.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Logo, "Visitar www.SolraTor.example")
        '
        'Timer1
        '
        Me.Timer1.Interval = 30
        '
        'Mensaje1
        '
        Me.Mensaje1.BackColor = System.Drawing.SystemColors.Control
        Me.Mensaje1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Mensaje1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Mensaje1.Location = New System.Drawing.Point(1302, 1240)
        Me.Mensaje1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.Mensaje1.Name = "Mensaje1"
        Me.Mensaje1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Mensaje1.Size = New System.Drawing.Size(130, 60)
        Me.Mensaje1.TabIndex = 3
        '
        'Exec1
        '
        Me.Exec1.BackColor = System.Drawing.SystemColors.Control
        Me.Exec1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Exec1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Exec1.Location = New System.Drawing.Point(1558, 1164)
        Me.Exec1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.Exec1.Name = "Exec1"
        Me.Exec1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Exec1.Size = New System.Drawing.Size(110, 41)
        Me.Exec1.TabIndex = 2
        '
        'Obra1
        '
        Me.Obra1.BackColor = System.Drawing.SystemColors.Control
        Me.Obra1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Obra1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Obra1.Location = New System.Drawing.Point(1322, 1106)
        Me.Obra1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.Obra1.Name = "Obra1"
        Me.Obra1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Obra1.Size = New System.Drawing.Size(110, 79)
        Me.Obra1.TabIndex = 1
        '
        'Barra1
        '
        Me.Barra1.Cursor = System.Windows.Forms.Cursors.AppStarting
        Me.Barra1.Location = New System.Drawing.Point(17, 1240)
        Me.Barra1.Margin = New System.Windows.Forms.Padding(0)
        Me.Barra1.Name = "Barra1"
        Me.Barra1.Size = New System.Drawing.Size(1770, 43)
        Me.Barra1.Step = 1
        Me.Barra1.TabIndex = 5
        '
        'SplashForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(16.0!, 31.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1810, 1312)
        Me.Controls.Add(Me.Barra1)
        Me.Controls.Add(Me.Logo)
        Me.Controls.Add(Me.Mensaje1)
        Me.Controls.Add(Me.Exec1)
        Me.Controls.Add(Me.Obra1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Name = "SplashForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Barra1 As ProgressBar
    Public WithEvents Logo As PictureBox
#End Region 
End Class
