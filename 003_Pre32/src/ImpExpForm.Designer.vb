<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImpExpForm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImpExpForm))
        Me.Separador = New System.Windows.Forms.ComboBox()
        Me.RB_Importar = New System.Windows.Forms.RadioButton()
        Me.RB_Exportar = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txt = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.buscar = New System.Windows.Forms.Button()
        Me.comenzar = New System.Windows.Forms.Button()
        Me.cancelar = New System.Windows.Forms.Button()
        Me.CDIEOpen = New System.Windows.Forms.OpenFileDialog()
        Me.CDIESave = New System.Windows.Forms.SaveFileDialog()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Separador
        '
        Me.Separador.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Separador.FormattingEnabled = True
        Me.Separador.Items.AddRange(New Object() {";", "Tab"})
        Me.Separador.Location = New System.Drawing.Point(87, 10)
        Me.Separador.Name = "Separador"
        Me.Separador.Size = New System.Drawing.Size(52, 21)
        Me.Separador.TabIndex = 0
        '
        'RB_Importar
        '
        Me.RB_Importar.AutoSize = True
        Me.RB_Importar.Checked = True
        Me.RB_Importar.Location = New System.Drawing.Point(31, 10)
        Me.RB_Importar.Name = "RB_Importar"
        Me.RB_Importar.Size = New System.Drawing.Size(63, 17)
        Me.RB_Importar.TabIndex = 1
        Me.RB_Importar.TabStop = True
        Me.RB_Importar.Text = "Importar"
        Me.RB_Importar.UseVisualStyleBackColor = True
        '
        'RB_Exportar
        '
        Me.RB_Exportar.AutoSize = True
        Me.RB_Exportar.Location = New System.Drawing.Point(112, 10)
        Me.RB_Exportar.Name = "RB_Exportar"
        Me.RB_Exportar.Size = New System.Drawing.Size(64, 17)
        Me.RB_Exportar.TabIndex = 2
        Me.RB_Exportar.Text = "Exportar"
        Me.RB_Exportar.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RB_Importar)
        Me.Panel1.Controls.Add(Me.RB_Exportar)
        Me.Panel1.Location = New System.Drawing.Point(176, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(201, 35)
        Me.Panel1.TabIndex = 4
        '
        'txt
        '
        Me.txt.Location = New System.Drawing.Point(8, 63)
        Me.txt.Name = "txt"
        Me.txt.Size = New System.Drawing.Size(369, 20)
        Me.txt.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(197, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Nombre del Archivo a Importar/Exportar:"
        '
        'buscar
        '
        Me.buscar.Location = New System.Drawing.Point(312, 89)
        Me.buscar.Name = "buscar"
        Me.buscar.Size = New System.Drawing.Size(65, 25)
        Me.buscar.TabIndex = 7
        Me.buscar.Text = "Buscar..."
        Me.buscar.UseVisualStyleBackColor = True
        '
        'comenzar
        '
        Me.comenzar.Location = New System.Drawing.Point(89, 110)
        Me.comenzar.Name = "comenzar"
        Me.comenzar.Size = New System.Drawing.Size(89, 25)
        Me.comenzar.TabIndex = 8
        Me.comenzar.Text = "Comenzar"
        Me.comenzar.UseVisualStyleBackColor = True
        '
        'cancelar
        '
        Me.cancelar.Location = New System.Drawing.Point(200, 110)
        Me.cancelar.Name = "cancelar"
        Me.cancelar.Size = New System.Drawing.Size(89, 25)
        Me.cancelar.TabIndex = 9
        Me.cancelar.Text = "Cancelar"
        Me.cancelar.UseVisualStyleBackColor = True
        '
        'CDIEOpen
        '
        Me.CDIEOpen.FileName = "OpenFileDialog1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Separador"
        '
        'ImpExpForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 146)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cancelar)
        Me.Controls.Add(Me.comenzar)
        Me.Controls.Add(Me.buscar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Separador)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ImpExpForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " Importar - Exportar"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Separador As System.Windows.Forms.ComboBox
    Friend WithEvents RB_Importar As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Exportar As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txt As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents buscar As System.Windows.Forms.Button
    Friend WithEvents comenzar As System.Windows.Forms.Button
    Friend WithEvents cancelar As System.Windows.Forms.Button
    Friend WithEvents CDIEOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CDIESave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
