<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FctTercerosAdd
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnucaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnusalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.gp1 = New System.Windows.Forms.GroupBox()
        Me.lblInformate = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.CmbNombre = New System.Windows.Forms.TextBox()
        Me.lblidcl = New System.Windows.Forms.Label()
        Me.txtrif = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.BtnDesmarca = New System.Windows.Forms.Button()
        Me.BtnMarcaTodos = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.gp1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.DimGray
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripSeparator10, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(566, 39)
        Me.ToolStrip1.TabIndex = 46
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.AutoSize = False
        Me.ToolStripLabel2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(400, 36)
        Me.ToolStripLabel2.Text = "Facturación por Cuenta de Terceros"
        Me.ToolStripLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.door_out
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Salir"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucaja})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(566, 24)
        Me.MainMenu1.TabIndex = 45
        '
        'mnucaja
        '
        Me.mnucaja.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnusalir})
        Me.mnucaja.Name = "mnucaja"
        Me.mnucaja.Size = New System.Drawing.Size(60, 20)
        Me.mnucaja.Text = "&Archivo"
        '
        'mnusalir
        '
        Me.mnusalir.Name = "mnusalir"
        Me.mnusalir.Size = New System.Drawing.Size(96, 22)
        Me.mnusalir.Text = "&Salir"
        '
        'gp1
        '
        Me.gp1.Controls.Add(Me.lblInformate)
        Me.gp1.Controls.Add(Me.Label51)
        Me.gp1.Controls.Add(Me.CmbNombre)
        Me.gp1.Controls.Add(Me.lblidcl)
        Me.gp1.Controls.Add(Me.txtrif)
        Me.gp1.Controls.Add(Me.Button1)
        Me.gp1.Controls.Add(Me.Label49)
        Me.gp1.Controls.Add(Me.Label50)
        Me.gp1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gp1.Location = New System.Drawing.Point(12, 76)
        Me.gp1.Name = "gp1"
        Me.gp1.Size = New System.Drawing.Size(539, 117)
        Me.gp1.TabIndex = 47
        Me.gp1.TabStop = False
        Me.gp1.Text = "Datos del contribuyente"
        '
        'lblInformate
        '
        Me.lblInformate.AutoSize = True
        Me.lblInformate.ForeColor = System.Drawing.Color.Blue
        Me.lblInformate.Location = New System.Drawing.Point(317, 29)
        Me.lblInformate.Name = "lblInformate"
        Me.lblInformate.Size = New System.Drawing.Size(127, 17)
        Me.lblInformate.TabIndex = 118
        Me.lblInformate.Text = "Cliente no definido"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Maroon
        Me.Label51.Location = New System.Drawing.Point(29, 88)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(489, 17)
        Me.Label51.TabIndex = 117
        Me.Label51.Text = "Determine el tercero y pulse incluir para luego vincular a los productos o servic" & _
    "ios"
        '
        'CmbNombre
        '
        Me.CmbNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CmbNombre.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CmbNombre.Location = New System.Drawing.Point(121, 55)
        Me.CmbNombre.MaxLength = 200
        Me.CmbNombre.Name = "CmbNombre"
        Me.CmbNombre.ReadOnly = True
        Me.CmbNombre.Size = New System.Drawing.Size(388, 25)
        Me.CmbNombre.TabIndex = 97
        '
        'lblidcl
        '
        Me.lblidcl.AutoSize = True
        Me.lblidcl.ForeColor = System.Drawing.Color.Blue
        Me.lblidcl.Location = New System.Drawing.Point(314, 6)
        Me.lblidcl.Name = "lblidcl"
        Me.lblidcl.Size = New System.Drawing.Size(15, 17)
        Me.lblidcl.TabIndex = 95
        Me.lblidcl.Text = "0"
        Me.lblidcl.Visible = False
        '
        'txtrif
        '
        Me.txtrif.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtrif.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrif.Location = New System.Drawing.Point(121, 25)
        Me.txtrif.MaxLength = 10
        Me.txtrif.Name = "txtrif"
        Me.txtrif.Size = New System.Drawing.Size(138, 25)
        Me.txtrif.TabIndex = 44
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(260, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(51, 26)
        Me.Button1.TabIndex = 43
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(14, 28)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(96, 17)
        Me.Label49.TabIndex = 36
        Me.Label49.Text = "Rif de Terceros"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(29, 56)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(86, 17)
        Me.Label50.TabIndex = 34
        Me.Label50.Text = "Razón Social "
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Image = My.Resources.Resources.add
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(257, 199)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(294, 101)
        Me.Button5.TabIndex = 47
        Me.Button5.Text = "&Iniciar Inclusión de Items"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.UseVisualStyleBackColor = True
        '
        'BtnDesmarca
        '
        Me.BtnDesmarca.Enabled = False
        Me.BtnDesmarca.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BtnDesmarca.Image = My.Resources.Resources.delete1
        Me.BtnDesmarca.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDesmarca.Location = New System.Drawing.Point(12, 199)
        Me.BtnDesmarca.Name = "BtnDesmarca"
        Me.BtnDesmarca.Size = New System.Drawing.Size(229, 48)
        Me.BtnDesmarca.TabIndex = 49
        Me.BtnDesmarca.Text = "&Desmarcar Items de Terceros"
        Me.BtnDesmarca.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnDesmarca.UseVisualStyleBackColor = True
        '
        'BtnMarcaTodos
        '
        Me.BtnMarcaTodos.Enabled = False
        Me.BtnMarcaTodos.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BtnMarcaTodos.Image = My.Resources.Resources.addinv
        Me.BtnMarcaTodos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnMarcaTodos.Location = New System.Drawing.Point(12, 252)
        Me.BtnMarcaTodos.Name = "BtnMarcaTodos"
        Me.BtnMarcaTodos.Size = New System.Drawing.Size(229, 48)
        Me.BtnMarcaTodos.TabIndex = 50
        Me.BtnMarcaTodos.Text = "&Marcar Items previos a Terceros"
        Me.BtnMarcaTodos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnMarcaTodos.UseVisualStyleBackColor = True
        '
        'FctTercerosAdd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(566, 316)
        Me.Controls.Add(Me.BtnMarcaTodos)
        Me.Controls.Add(Me.BtnDesmarca)
        Me.Controls.Add(Me.gp1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.Button5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FctTercerosAdd"
        Me.Text = "Incluir Facturación a Terceros"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.gp1.ResumeLayout(False)
        Me.gp1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripLabel2 As ToolStripLabel
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Public WithEvents MainMenu1 As MenuStrip
    Public WithEvents mnucaja As ToolStripMenuItem
    Public WithEvents mnusalir As ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents gp1 As GroupBox
    Friend WithEvents lblInformate As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents CmbNombre As TextBox
    Friend WithEvents lblidcl As Label
    Friend WithEvents txtrif As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Label49 As Label
    Friend WithEvents Label50 As Label
    Friend WithEvents Button5 As Button
    Friend WithEvents BtnDesmarca As Button
    Friend WithEvents BtnMarcaTodos As Button
End Class
