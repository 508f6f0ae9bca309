<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDesc
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TxtValor = New System.Windows.Forms.TextBox()
        Me.CmbOpciones = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LblTipocosa = New System.Windows.Forms.Label()
        Me.CmbMoneda = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblPOrcentFinal = New System.Windows.Forms.Label()
        Me.LblMontoFinal = New System.Windows.Forms.Label()
        Me.lblTotalMOneda = New System.Windows.Forms.Label()
        Me.ToolHead = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label14 = New System.Windows.Forms.ToolStripLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuisok = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblbasecalculo = New System.Windows.Forms.Label()
        Me.ToolHead.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.Image = My.Resources.Resources.accept
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(27, 346)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(321, 56)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Aplicar Descuento"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TxtValor
        '
        Me.TxtValor.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtValor.Location = New System.Drawing.Point(27, 229)
        Me.TxtValor.MaxLength = 15
        Me.TxtValor.Name = "TxtValor"
        Me.TxtValor.Size = New System.Drawing.Size(212, 29)
        Me.TxtValor.TabIndex = 3
        Me.TxtValor.Text = "0"
        Me.TxtValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CmbOpciones
        '
        Me.CmbOpciones.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOpciones.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbOpciones.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbOpciones.FormattingEnabled = True
        Me.CmbOpciones.Items.AddRange(New Object() {"Porcentaje", "Monto Específico"})
        Me.CmbOpciones.Location = New System.Drawing.Point(27, 169)
        Me.CmbOpciones.Name = "CmbOpciones"
        Me.CmbOpciones.Size = New System.Drawing.Size(321, 29)
        Me.CmbOpciones.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(27, 137)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(321, 29)
        Me.Label6.TabIndex = 265
        Me.Label6.Text = "Opciones de Aplicación"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblTipocosa
        '
        Me.LblTipocosa.BackColor = System.Drawing.Color.DimGray
        Me.LblTipocosa.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTipocosa.ForeColor = System.Drawing.Color.White
        Me.LblTipocosa.Location = New System.Drawing.Point(245, 230)
        Me.LblTipocosa.Name = "LblTipocosa"
        Me.LblTipocosa.Size = New System.Drawing.Size(103, 29)
        Me.LblTipocosa.TabIndex = 264
        Me.LblTipocosa.Text = "Bs."
        Me.LblTipocosa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbMoneda
        '
        Me.CmbMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMoneda.Enabled = False
        Me.CmbMoneda.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.CmbMoneda.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbMoneda.FormattingEnabled = True
        Me.CmbMoneda.Location = New System.Drawing.Point(175, 92)
        Me.CmbMoneda.Name = "CmbMoneda"
        Me.CmbMoneda.Size = New System.Drawing.Size(173, 33)
        Me.CmbMoneda.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(27, 201)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(316, 25)
        Me.Label4.TabIndex = 268
        Me.Label4.Text = "Escriba el Porcentaje"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.DimGray
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(27, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(142, 33)
        Me.Label2.TabIndex = 269
        Me.Label2.Text = "Moneda"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPOrcentFinal
        '
        Me.LblPOrcentFinal.BackColor = System.Drawing.Color.DimGray
        Me.LblPOrcentFinal.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Bold)
        Me.LblPOrcentFinal.ForeColor = System.Drawing.Color.Yellow
        Me.LblPOrcentFinal.Location = New System.Drawing.Point(27, 270)
        Me.LblPOrcentFinal.Name = "LblPOrcentFinal"
        Me.LblPOrcentFinal.Size = New System.Drawing.Size(233, 38)
        Me.LblPOrcentFinal.TabIndex = 270
        Me.LblPOrcentFinal.Text = "0"
        Me.LblPOrcentFinal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblMontoFinal
        '
        Me.LblMontoFinal.BackColor = System.Drawing.Color.DimGray
        Me.LblMontoFinal.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMontoFinal.ForeColor = System.Drawing.Color.White
        Me.LblMontoFinal.Location = New System.Drawing.Point(114, 314)
        Me.LblMontoFinal.Name = "LblMontoFinal"
        Me.LblMontoFinal.Size = New System.Drawing.Size(234, 29)
        Me.LblMontoFinal.TabIndex = 271
        Me.LblMontoFinal.Text = "0"
        Me.LblMontoFinal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalMOneda
        '
        Me.lblTotalMOneda.BackColor = System.Drawing.Color.DimGray
        Me.lblTotalMOneda.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalMOneda.ForeColor = System.Drawing.Color.White
        Me.lblTotalMOneda.Location = New System.Drawing.Point(27, 314)
        Me.lblTotalMOneda.Name = "lblTotalMOneda"
        Me.lblTotalMOneda.Size = New System.Drawing.Size(81, 29)
        Me.lblTotalMOneda.TabIndex = 272
        Me.lblTotalMOneda.Text = "Bs."
        Me.lblTotalMOneda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolHead
        '
        Me.ToolHead.BackColor = System.Drawing.Color.SlateGray
        Me.ToolHead.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolHead.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolHead.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolHead.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator2, Me.Label14})
        Me.ToolHead.Location = New System.Drawing.Point(0, 24)
        Me.ToolHead.Name = "ToolHead"
        Me.ToolHead.Size = New System.Drawing.Size(371, 39)
        Me.ToolHead.TabIndex = 313
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.keyboard
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Modificar Tasa de Cambio"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(107, 36)
        Me.Label14.Text = "Dcto sobre tal"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(371, 24)
        Me.MenuStrip1.TabIndex = 312
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuisok})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'mnuisok
        '
        Me.mnuisok.Name = "mnuisok"
        Me.mnuisok.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnuisok.Size = New System.Drawing.Size(102, 22)
        Me.mnuisok.Text = "Salir"
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(0, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(371, 26)
        Me.Label1.TabIndex = 314
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.DimGray
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Yellow
        Me.Label3.Location = New System.Drawing.Point(260, 270)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 38)
        Me.Label3.TabIndex = 316
        Me.Label3.Text = "%"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblbasecalculo
        '
        Me.lblbasecalculo.AutoSize = True
        Me.lblbasecalculo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbasecalculo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblbasecalculo.Location = New System.Drawing.Point(6, 314)
        Me.lblbasecalculo.Name = "lblbasecalculo"
        Me.lblbasecalculo.Size = New System.Drawing.Size(15, 17)
        Me.lblbasecalculo.TabIndex = 31
        Me.lblbasecalculo.Text = "0"
        Me.lblbasecalculo.Visible = False
        '
        'FrmDesc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(371, 410)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolHead)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.lblTotalMOneda)
        Me.Controls.Add(Me.LblMontoFinal)
        Me.Controls.Add(Me.LblPOrcentFinal)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CmbMoneda)
        Me.Controls.Add(Me.CmbOpciones)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LblTipocosa)
        Me.Controls.Add(Me.lblbasecalculo)
        Me.Controls.Add(Me.TxtValor)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FrmDesc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Descuentos"
        Me.ToolHead.ResumeLayout(False)
        Me.ToolHead.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As Button
    Friend WithEvents TxtValor As TextBox
    Friend WithEvents CmbOpciones As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents LblTipocosa As Label
    Friend WithEvents CmbMoneda As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents LblMontoFinal As Label
    Friend WithEvents lblTotalMOneda As Label
    Friend WithEvents ToolHead As ToolStrip
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents Label14 As ToolStripLabel
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuisok As ToolStripMenuItem
    Friend WithEvents Label1 As Label
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents Label3 As Label
    Friend WithEvents LblPOrcentFinal As Label
    Friend WithEvents lblbasecalculo As Label
End Class
