<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class m2plot
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents mensajes As System.Windows.Forms.ListBox
    Public WithEvents filebat As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Public WithEvents info As System.Windows.Forms.ListBox
    Public WithEvents cancelar As System.Windows.Forms.Button
    Public WithEvents comenzar As System.Windows.Forms.Button
    Public WithEvents copias As System.Windows.Forms.ComboBox
    Public WithEvents eliminar As System.Windows.Forms.Button
    Public WithEvents quitar As System.Windows.Forms.Button
    Public WithEvents agregar As System.Windows.Forms.Button
    Public WithEvents plot As System.Windows.Forms.ListBox
    Public WithEvents lista As System.Windows.Forms.ListBox
    Public WithEvents version As System.Windows.Forms.Label
    Public WithEvents tit3 As System.Windows.Forms.Label
    Public WithEvents previa As System.Windows.Forms.PictureBox
    Public WithEvents tit2 As System.Windows.Forms.Label
    Public WithEvents tit1 As System.Windows.Forms.Label
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(m2plot))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.mensajes = New System.Windows.Forms.ListBox
        Me.filebat = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox
        Me.info = New System.Windows.Forms.ListBox
        Me.cancelar = New System.Windows.Forms.Button
        Me.comenzar = New System.Windows.Forms.Button
        Me.copias = New System.Windows.Forms.ComboBox
        Me.eliminar = New System.Windows.Forms.Button
        Me.quitar = New System.Windows.Forms.Button
        Me.agregar = New System.Windows.Forms.Button
        Me.plot = New System.Windows.Forms.ListBox
        Me.lista = New System.Windows.Forms.ListBox
        Me.version = New System.Windows.Forms.Label
        Me.tit3 = New System.Windows.Forms.Label
        Me.previa = New System.Windows.Forms.PictureBox
        Me.tit2 = New System.Windows.Forms.Label
        Me.tit1 = New System.Windows.Forms.Label
        CType(Me.previa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mensajes
        '
        Me.mensajes.BackColor = System.Drawing.SystemColors.Window
        Me.mensajes.Cursor = System.Windows.Forms.Cursors.Default
        Me.mensajes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mensajes.Location = New System.Drawing.Point(536, 8)
        Me.mensajes.Name = "mensajes"
        Me.mensajes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.mensajes.Size = New System.Drawing.Size(105, 17)
        Me.mensajes.TabIndex = 13
        Me.mensajes.Visible = False
        '
        'filebat
        '
        Me.filebat.BackColor = System.Drawing.SystemColors.Window
        Me.filebat.Cursor = System.Windows.Forms.Cursors.Default
        Me.filebat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.filebat.FormattingEnabled = True
        Me.filebat.Location = New System.Drawing.Point(712, 288)
        Me.filebat.Name = "filebat"
        Me.filebat.Pattern = "*.bat"
        Me.filebat.Size = New System.Drawing.Size(49, 121)
        Me.filebat.TabIndex = 12
        '
        'info
        '
        Me.info.BackColor = System.Drawing.SystemColors.Window
        Me.info.Cursor = System.Windows.Forms.Cursors.Default
        Me.info.Enabled = False
        Me.info.ForeColor = System.Drawing.SystemColors.WindowText
        Me.info.Location = New System.Drawing.Point(8, 232)
        Me.info.Name = "info"
        Me.info.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.info.Size = New System.Drawing.Size(305, 199)
        Me.info.TabIndex = 11
        '
        'cancelar
        '
        Me.cancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cancelar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cancelar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cancelar.Location = New System.Drawing.Point(368, 440)
        Me.cancelar.Name = "cancelar"
        Me.cancelar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cancelar.Size = New System.Drawing.Size(113, 25)
        Me.cancelar.TabIndex = 10
        Me.cancelar.Text = "Salir"
        Me.cancelar.UseVisualStyleBackColor = False
        '
        'comenzar
        '
        Me.comenzar.BackColor = System.Drawing.SystemColors.Control
        Me.comenzar.Cursor = System.Windows.Forms.Cursors.Default
        Me.comenzar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comenzar.Location = New System.Drawing.Point(200, 440)
        Me.comenzar.Name = "comenzar"
        Me.comenzar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comenzar.Size = New System.Drawing.Size(113, 25)
        Me.comenzar.TabIndex = 9
        Me.comenzar.Text = "Comenzar"
        Me.comenzar.UseVisualStyleBackColor = False
        '
        'copias
        '
        Me.copias.BackColor = System.Drawing.SystemColors.Window
        Me.copias.Cursor = System.Windows.Forms.Cursors.Default
        Me.copias.ForeColor = System.Drawing.SystemColors.WindowText
        Me.copias.Location = New System.Drawing.Point(320, 144)
        Me.copias.Name = "copias"
        Me.copias.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.copias.Size = New System.Drawing.Size(41, 21)
        Me.copias.TabIndex = 7
        Me.copias.Text = "1"
        '
        'eliminar
        '
        Me.eliminar.BackColor = System.Drawing.SystemColors.Control
        Me.eliminar.Cursor = System.Windows.Forms.Cursors.Default
        Me.eliminar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.eliminar.Location = New System.Drawing.Point(312, 192)
        Me.eliminar.Name = "eliminar"
        Me.eliminar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.eliminar.Size = New System.Drawing.Size(57, 25)
        Me.eliminar.TabIndex = 6
        Me.eliminar.Text = "Eliminar"
        Me.eliminar.UseVisualStyleBackColor = False
        '
        'quitar
        '
        Me.quitar.BackColor = System.Drawing.SystemColors.Control
        Me.quitar.Cursor = System.Windows.Forms.Cursors.Default
        Me.quitar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.quitar.Location = New System.Drawing.Point(312, 72)
        Me.quitar.Name = "quitar"
        Me.quitar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.quitar.Size = New System.Drawing.Size(57, 25)
        Me.quitar.TabIndex = 5
        Me.quitar.Text = "<<"
        Me.quitar.UseVisualStyleBackColor = False
        '
        'agregar
        '
        Me.agregar.BackColor = System.Drawing.SystemColors.Control
        Me.agregar.Cursor = System.Windows.Forms.Cursors.Default
        Me.agregar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.agregar.Location = New System.Drawing.Point(312, 32)
        Me.agregar.Name = "agregar"
        Me.agregar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.agregar.Size = New System.Drawing.Size(57, 25)
        Me.agregar.TabIndex = 4
        Me.agregar.Text = ">>"
        Me.agregar.UseVisualStyleBackColor = False
        '
        'plot
        '
        Me.plot.BackColor = System.Drawing.SystemColors.Window
        Me.plot.Cursor = System.Windows.Forms.Cursors.Default
        Me.plot.ForeColor = System.Drawing.SystemColors.WindowText
        Me.plot.Location = New System.Drawing.Point(376, 24)
        Me.plot.Name = "plot"
        Me.plot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.plot.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.plot.Size = New System.Drawing.Size(321, 199)
        Me.plot.TabIndex = 2
        '
        'lista
        '
        Me.lista.BackColor = System.Drawing.SystemColors.Window
        Me.lista.Cursor = System.Windows.Forms.Cursors.Default
        Me.lista.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lista.Location = New System.Drawing.Point(8, 24)
        Me.lista.Name = "lista"
        Me.lista.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lista.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lista.Size = New System.Drawing.Size(297, 199)
        Me.lista.Sorted = True
        Me.lista.TabIndex = 0
        '
        'version
        '
        Me.version.BackColor = System.Drawing.SystemColors.Control
        Me.version.Cursor = System.Windows.Forms.Cursors.Default
        Me.version.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.version.ForeColor = System.Drawing.SystemColors.ControlText
        Me.version.Location = New System.Drawing.Point(621, 447)
        Me.version.Name = "version"
        Me.version.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.version.Size = New System.Drawing.Size(79, 16)
        Me.version.TabIndex = 14
        '
        'tit3
        '
        Me.tit3.BackColor = System.Drawing.SystemColors.Control
        Me.tit3.Cursor = System.Windows.Forms.Cursors.Default
        Me.tit3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tit3.Location = New System.Drawing.Point(320, 128)
        Me.tit3.Name = "tit3"
        Me.tit3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tit3.Size = New System.Drawing.Size(41, 17)
        Me.tit3.TabIndex = 8
        Me.tit3.Text = "Copias:"
        '
        'previa
        '
        Me.previa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.previa.Cursor = System.Windows.Forms.Cursors.Default
        Me.previa.Location = New System.Drawing.Point(368, 232)
        Me.previa.Name = "previa"
        Me.previa.Size = New System.Drawing.Size(329, 201)
        Me.previa.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.previa.TabIndex = 15
        Me.previa.TabStop = False
        '
        'tit2
        '
        Me.tit2.BackColor = System.Drawing.SystemColors.Control
        Me.tit2.Cursor = System.Windows.Forms.Cursors.Default
        Me.tit2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tit2.Location = New System.Drawing.Point(368, 8)
        Me.tit2.Name = "tit2"
        Me.tit2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tit2.Size = New System.Drawing.Size(73, 17)
        Me.tit2.TabIndex = 3
        Me.tit2.Text = "A imprimir:"
        '
        'tit1
        '
        Me.tit1.BackColor = System.Drawing.SystemColors.Control
        Me.tit1.Cursor = System.Windows.Forms.Cursors.Default
        Me.tit1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tit1.Location = New System.Drawing.Point(8, 8)
        Me.tit1.Name = "tit1"
        Me.tit1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tit1.Size = New System.Drawing.Size(193, 17)
        Me.tit1.TabIndex = 1
        Me.tit1.Text = "Impresiones existentes:"
        '
        'm2plot
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(705, 470)
        Me.Controls.Add(Me.mensajes)
        Me.Controls.Add(Me.filebat)
        Me.Controls.Add(Me.info)
        Me.Controls.Add(Me.cancelar)
        Me.Controls.Add(Me.comenzar)
        Me.Controls.Add(Me.copias)
        Me.Controls.Add(Me.eliminar)
        Me.Controls.Add(Me.quitar)
        Me.Controls.Add(Me.agregar)
        Me.Controls.Add(Me.plot)
        Me.Controls.Add(Me.lista)
        Me.Controls.Add(Me.version)
        Me.Controls.Add(Me.tit3)
        Me.Controls.Add(Me.previa)
        Me.Controls.Add(Me.tit2)
        Me.Controls.Add(Me.tit1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.Name = "m2plot"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Administrador de ploteo"
        CType(Me.previa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
