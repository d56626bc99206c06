<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form esta reemplazando a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.CDOpen = New System.Windows.Forms.OpenFileDialog()
        Me.CDSave = New System.Windows.Forms.SaveFileDialog()
        Me.Barrapro = New System.Windows.Forms.ProgressBar()
        Me.Grilla = New System.Windows.Forms.DataGridView()
        Me.Codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Unidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbrirToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuardarToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuardarComoToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopiarSelecciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbrirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuardarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuardarComoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportarExportarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbrirToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuardarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuardarComoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportarExportarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Archivo = New System.Windows.Forms.TextBox()
        Me.auditOK = New System.Windows.Forms.TextBox()
        Me.Info = New System.Windows.Forms.TextBox()
        Me.momento = New System.Windows.Forms.Label()
        Me.mensajes = New System.Windows.Forms.ListBox()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CDOpen
        '
        Me.CDOpen.FileName = "OpenFileDialog1"
        '
        'Barrapro
        '
        Me.Barrapro.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Barrapro.Location = New System.Drawing.Point(0, 555)
        Me.Barrapro.Name = "Barrapro"
        Me.Barrapro.Size = New System.Drawing.Size(671, 18)
        Me.Barrapro.TabIndex = 14
        '
        'Grilla
        '
        Me.Grilla.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Grilla.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.Grilla.ColumnHeadersHeight = 22
        Me.Grilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Grilla.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Codigo, Me.Descripcion, Me.Unidad, Me.Precio})
        Me.Grilla.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Grilla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grilla.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnF2
        Me.Grilla.Location = New System.Drawing.Point(0, 24)
        Me.Grilla.Name = "Grilla"
        Me.Grilla.RowHeadersWidth = 25
        Me.Grilla.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Grilla.RowTemplate.Height = 20
        Me.Grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Grilla.Size = New System.Drawing.Size(671, 531)
        Me.Grilla.TabIndex = 17
        '
        'Codigo
        '
        Me.Codigo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Codigo.DefaultCellStyle = DataGridViewCellStyle1
        Me.Codigo.HeaderText = "Código"
        Me.Codigo.Name = "Codigo"
        Me.Codigo.Width = 65
        '
        'Descripcion
        '
        Me.Descripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Descripcion.DefaultCellStyle = DataGridViewCellStyle2
        Me.Descripcion.HeaderText = "Descripción"
        Me.Descripcion.Name = "Descripcion"
        '
        'Unidad
        '
        Me.Unidad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Unidad.DefaultCellStyle = DataGridViewCellStyle3
        Me.Unidad.HeaderText = "Unidad"
        Me.Unidad.Name = "Unidad"
        Me.Unidad.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Unidad.Width = 66
        '
        'Precio
        '
        Me.Precio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N3"
        Me.Precio.DefaultCellStyle = DataGridViewCellStyle4
        Me.Precio.HeaderText = "Precio"
        Me.Precio.Name = "Precio"
        Me.Precio.Width = 62
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbrirToolStripMenuItem2, Me.GuardarToolStripMenuItem2, Me.GuardarComoToolStripMenuItem2, Me.ToolStripSeparator4, Me.CopiarSelecciónToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(164, 98)
        '
        'AbrirToolStripMenuItem2
        '
        Me.AbrirToolStripMenuItem2.Name = "AbrirToolStripMenuItem2"
        Me.AbrirToolStripMenuItem2.Size = New System.Drawing.Size(163, 22)
        Me.AbrirToolStripMenuItem2.Text = "Abrir"
        '
        'GuardarToolStripMenuItem2
        '
        Me.GuardarToolStripMenuItem2.Name = "GuardarToolStripMenuItem2"
        Me.GuardarToolStripMenuItem2.Size = New System.Drawing.Size(163, 22)
        Me.GuardarToolStripMenuItem2.Text = "Guardar"
        '
        'GuardarComoToolStripMenuItem2
        '
        Me.GuardarComoToolStripMenuItem2.Name = "GuardarComoToolStripMenuItem2"
        Me.GuardarComoToolStripMenuItem2.Size = New System.Drawing.Size(163, 22)
        Me.GuardarComoToolStripMenuItem2.Text = "Guardar Como"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(160, 6)
        '
        'CopiarSelecciónToolStripMenuItem
        '
        Me.CopiarSelecciónToolStripMenuItem.Name = "CopiarSelecciónToolStripMenuItem"
        Me.CopiarSelecciónToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.CopiarSelecciónToolStripMenuItem.Text = "Copiar Selección"
        '
        'AbrirToolStripMenuItem
        '
        Me.AbrirToolStripMenuItem.Name = "AbrirToolStripMenuItem"
        Me.AbrirToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.AbrirToolStripMenuItem.Text = "Abrir..."
        '
        'GuardarToolStripMenuItem
        '
        Me.GuardarToolStripMenuItem.Name = "GuardarToolStripMenuItem"
        Me.GuardarToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.GuardarToolStripMenuItem.Text = "Guardar..."
        '
        'GuardarComoToolStripMenuItem
        '
        Me.GuardarComoToolStripMenuItem.Name = "GuardarComoToolStripMenuItem"
        Me.GuardarComoToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.GuardarComoToolStripMenuItem.Text = "Guardar Como..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(176, 6)
        '
        'ImportarExportarToolStripMenuItem
        '
        Me.ImportarExportarToolStripMenuItem.Name = "ImportarExportarToolStripMenuItem"
        Me.ImportarExportarToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ImportarExportarToolStripMenuItem.Text = "Importar / Exportar"
        '
        'MenuStrip2
        '
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(671, 24)
        Me.MenuStrip2.TabIndex = 35
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbrirToolStripMenuItem1, Me.GuardarToolStripMenuItem1, Me.GuardarComoToolStripMenuItem1, Me.ToolStripSeparator2, Me.ImportarExportarToolStripMenuItem1, Me.ToolStripSeparator3, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'AbrirToolStripMenuItem1
        '
        Me.AbrirToolStripMenuItem1.Name = "AbrirToolStripMenuItem1"
        Me.AbrirToolStripMenuItem1.Size = New System.Drawing.Size(179, 22)
        Me.AbrirToolStripMenuItem1.Text = "Abrir"
        '
        'GuardarToolStripMenuItem1
        '
        Me.GuardarToolStripMenuItem1.Enabled = False
        Me.GuardarToolStripMenuItem1.Name = "GuardarToolStripMenuItem1"
        Me.GuardarToolStripMenuItem1.Size = New System.Drawing.Size(179, 22)
        Me.GuardarToolStripMenuItem1.Text = "Guardar"
        '
        'GuardarComoToolStripMenuItem1
        '
        Me.GuardarComoToolStripMenuItem1.Enabled = False
        Me.GuardarComoToolStripMenuItem1.Name = "GuardarComoToolStripMenuItem1"
        Me.GuardarComoToolStripMenuItem1.Size = New System.Drawing.Size(179, 22)
        Me.GuardarComoToolStripMenuItem1.Text = "Guardar Como"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(176, 6)
        '
        'ImportarExportarToolStripMenuItem1
        '
        Me.ImportarExportarToolStripMenuItem1.Name = "ImportarExportarToolStripMenuItem1"
        Me.ImportarExportarToolStripMenuItem1.Size = New System.Drawing.Size(179, 22)
        Me.ImportarExportarToolStripMenuItem1.Text = "Importar / Exportar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(176, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'Archivo
        '
        Me.Archivo.Location = New System.Drawing.Point(648, 457)
        Me.Archivo.Name = "Archivo"
        Me.Archivo.Size = New System.Drawing.Size(29, 20)
        Me.Archivo.TabIndex = 36
        Me.Archivo.Visible = False
        '
        'auditOK
        '
        Me.auditOK.Location = New System.Drawing.Point(615, 457)
        Me.auditOK.Name = "auditOK"
        Me.auditOK.Size = New System.Drawing.Size(27, 20)
        Me.auditOK.TabIndex = 37
        Me.auditOK.Visible = False
        '
        'Info
        '
        Me.Info.Location = New System.Drawing.Point(683, 457)
        Me.Info.Name = "Info"
        Me.Info.Size = New System.Drawing.Size(27, 20)
        Me.Info.TabIndex = 38
        Me.Info.Visible = False
        '
        'momento
        '
        Me.momento.BackColor = System.Drawing.SystemColors.Control
        Me.momento.Cursor = System.Windows.Forms.Cursors.Default
        Me.momento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.momento.Location = New System.Drawing.Point(256, 250)
        Me.momento.Name = "momento"
        Me.momento.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.momento.Size = New System.Drawing.Size(281, 73)
        Me.momento.TabIndex = 39
        Me.momento.Text = "PROCESANDO..."
        Me.momento.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'mensajes
        '
        Me.mensajes.BackColor = System.Drawing.SystemColors.Window
        Me.mensajes.Cursor = System.Windows.Forms.Cursors.Default
        Me.mensajes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mensajes.Location = New System.Drawing.Point(410, 1)
        Me.mensajes.Name = "mensajes"
        Me.mensajes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.mensajes.Size = New System.Drawing.Size(105, 17)
        Me.mensajes.TabIndex = 40
        Me.mensajes.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(671, 573)
        Me.Controls.Add(Me.mensajes)
        Me.Controls.Add(Me.Archivo)
        Me.Controls.Add(Me.auditOK)
        Me.Controls.Add(Me.Info)
        Me.Controls.Add(Me.Grilla)
        Me.Controls.Add(Me.Barrapro)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.momento)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Pre32"
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CDOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CDSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Barrapro As System.Windows.Forms.ProgressBar
    Friend WithEvents Grilla As System.Windows.Forms.DataGridView
    Friend WithEvents AbrirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuardarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuardarComoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportarExportarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AbrirToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuardarToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuardarComoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportarExportarToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AbrirToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuardarToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuardarComoToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopiarSelecciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Archivo As System.Windows.Forms.TextBox
    Friend WithEvents auditOK As System.Windows.Forms.TextBox
    Friend WithEvents Info As System.Windows.Forms.TextBox
    Public WithEvents momento As System.Windows.Forms.Label
    Friend WithEvents Codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Unidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Precio As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents mensajes As System.Windows.Forms.ListBox
End Class
