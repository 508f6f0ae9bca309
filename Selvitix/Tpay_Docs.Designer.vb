<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tpay_Docs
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
        Me.LblMonedaFinal = New System.Windows.Forms.Label()
        Me.LblTipoReten = New System.Windows.Forms.Label()
        Me.LblTituloBase = New System.Windows.Forms.Label()
        Me.LblMoneda = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LblTotalMonto = New System.Windows.Forms.Label()
        Me.LblTituloTotal = New System.Windows.Forms.Label()
        Me.TxtMonto = New System.Windows.Forms.TextBox()
        Me.TxtMontoBase = New System.Windows.Forms.TextBox()
        Me.ToolHead = New System.Windows.Forms.ToolStrip()
        Me.tlmodif = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.CmbMetodo = New System.Windows.Forms.ComboBox()
        Me.ToolHead.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblMonedaFinal
        '
        Me.LblMonedaFinal.BackColor = System.Drawing.Color.Gray
        Me.LblMonedaFinal.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMonedaFinal.ForeColor = System.Drawing.Color.White
        Me.LblMonedaFinal.Location = New System.Drawing.Point(13, 226)
        Me.LblMonedaFinal.Name = "LblMonedaFinal"
        Me.LblMonedaFinal.Size = New System.Drawing.Size(121, 32)
        Me.LblMonedaFinal.TabIndex = 302
        Me.LblMonedaFinal.Text = "Bs."
        Me.LblMonedaFinal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTipoReten
        '
        Me.LblTipoReten.BackColor = System.Drawing.Color.Transparent
        Me.LblTipoReten.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LblTipoReten.Location = New System.Drawing.Point(12, 50)
        Me.LblTipoReten.Name = "LblTipoReten"
        Me.LblTipoReten.Size = New System.Drawing.Size(349, 29)
        Me.LblTipoReten.TabIndex = 293
        Me.LblTipoReten.Text = "Documento"
        Me.LblTipoReten.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblTituloBase
        '
        Me.LblTituloBase.BackColor = System.Drawing.Color.Transparent
        Me.LblTituloBase.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTituloBase.Location = New System.Drawing.Point(11, 89)
        Me.LblTituloBase.Name = "LblTituloBase"
        Me.LblTituloBase.Size = New System.Drawing.Size(347, 29)
        Me.LblTituloBase.TabIndex = 290
        Me.LblTituloBase.Text = "Total Monto"
        Me.LblTituloBase.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblMoneda
        '
        Me.LblMoneda.BackColor = System.Drawing.Color.Navy
        Me.LblMoneda.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMoneda.ForeColor = System.Drawing.Color.White
        Me.LblMoneda.Location = New System.Drawing.Point(11, 118)
        Me.LblMoneda.Name = "LblMoneda"
        Me.LblMoneda.Size = New System.Drawing.Size(122, 32)
        Me.LblMoneda.TabIndex = 292
        Me.LblMoneda.Text = "Bs."
        Me.LblMoneda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.Image = My.Resources.Resources.accept
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(0, 265)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(370, 52)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "&Registrar"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'LblTotalMonto
        '
        Me.LblTotalMonto.BackColor = System.Drawing.Color.Gray
        Me.LblTotalMonto.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotalMonto.ForeColor = System.Drawing.Color.White
        Me.LblTotalMonto.Location = New System.Drawing.Point(134, 226)
        Me.LblTotalMonto.Name = "LblTotalMonto"
        Me.LblTotalMonto.Size = New System.Drawing.Size(224, 32)
        Me.LblTotalMonto.TabIndex = 288
        Me.LblTotalMonto.Text = "0"
        Me.LblTotalMonto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTituloTotal
        '
        Me.LblTituloTotal.BackColor = System.Drawing.Color.Transparent
        Me.LblTituloTotal.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTituloTotal.Location = New System.Drawing.Point(14, 197)
        Me.LblTituloTotal.Name = "LblTituloTotal"
        Me.LblTituloTotal.Size = New System.Drawing.Size(347, 29)
        Me.LblTituloTotal.TabIndex = 307
        Me.LblTituloTotal.Text = "Total Monto a Retener"
        Me.LblTituloTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtMonto
        '
        Me.TxtMonto.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TxtMonto.Location = New System.Drawing.Point(190, 153)
        Me.TxtMonto.MaxLength = 12
        Me.TxtMonto.Name = "TxtMonto"
        Me.TxtMonto.Size = New System.Drawing.Size(168, 32)
        Me.TxtMonto.TabIndex = 2
        '
        'TxtMontoBase
        '
        Me.TxtMontoBase.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TxtMontoBase.Location = New System.Drawing.Point(139, 118)
        Me.TxtMontoBase.MaxLength = 20
        Me.TxtMontoBase.Name = "TxtMontoBase"
        Me.TxtMontoBase.ReadOnly = True
        Me.TxtMontoBase.Size = New System.Drawing.Size(219, 32)
        Me.TxtMontoBase.TabIndex = 1
        '
        'ToolHead
        '
        Me.ToolHead.BackColor = System.Drawing.Color.SlateGray
        Me.ToolHead.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolHead.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolHead.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolHead.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlmodif, Me.ToolStripButton1, Me.ToolStripSeparator2, Me.ToolStripLabel1})
        Me.ToolHead.Location = New System.Drawing.Point(0, 0)
        Me.ToolHead.Name = "ToolHead"
        Me.ToolHead.Size = New System.Drawing.Size(370, 39)
        Me.ToolHead.TabIndex = 308
        '
        'tlmodif
        '
        Me.tlmodif.Image = My.Resources.Resources.style_edit
        Me.tlmodif.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlmodif.Name = "tlmodif"
        Me.tlmodif.Size = New System.Drawing.Size(36, 36)
        Me.tlmodif.ToolTipText = "Modificar Tasa de Cambio"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.keyboard
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Teclado en Pantalla"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(207, 36)
        Me.ToolStripLabel1.Text = "Ingrese los datos requeridos"
        '
        'CmbMetodo
        '
        Me.CmbMetodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMetodo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbMetodo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbMetodo.FormattingEnabled = True
        Me.CmbMetodo.Location = New System.Drawing.Point(12, 154)
        Me.CmbMetodo.Name = "CmbMetodo"
        Me.CmbMetodo.Size = New System.Drawing.Size(172, 29)
        Me.CmbMetodo.TabIndex = 309
        '
        'Tpay_Docs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(370, 317)
        Me.Controls.Add(Me.CmbMetodo)
        Me.Controls.Add(Me.ToolHead)
        Me.Controls.Add(Me.TxtMontoBase)
        Me.Controls.Add(Me.TxtMonto)
        Me.Controls.Add(Me.LblTituloTotal)
        Me.Controls.Add(Me.LblMonedaFinal)
        Me.Controls.Add(Me.LblTipoReten)
        Me.Controls.Add(Me.LblTituloBase)
        Me.Controls.Add(Me.LblMoneda)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.LblTotalMonto)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Tpay_Docs"
        Me.Text = " "
        Me.ToolHead.ResumeLayout(False)
        Me.ToolHead.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblMonedaFinal As System.Windows.Forms.Label
    Friend WithEvents LblTipoReten As System.Windows.Forms.Label
    Friend WithEvents LblTituloBase As System.Windows.Forms.Label
    Friend WithEvents LblMoneda As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LblTotalMonto As System.Windows.Forms.Label
    Friend WithEvents LblTituloTotal As System.Windows.Forms.Label
    Friend WithEvents TxtMonto As System.Windows.Forms.TextBox
    Friend WithEvents TxtMontoBase As System.Windows.Forms.TextBox
    Friend WithEvents ToolHead As System.Windows.Forms.ToolStrip
    Friend WithEvents tlmodif As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CmbMetodo As System.Windows.Forms.ComboBox
End Class
