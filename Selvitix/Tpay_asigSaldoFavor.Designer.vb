<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tpay_asigSaldoFavor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuisok = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tlmodif = New System.Windows.Forms.ToolStripButton
        Me.ToolHead = New System.Windows.Forms.ToolStrip
        Me.LblMonedaFinal = New System.Windows.Forms.Label
        Me.LblTituloMOnto = New System.Windows.Forms.Label
        Me.LblMoneda = New System.Windows.Forms.Label
        Me.LblTotuloRefrencia = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.CmbInstrumento = New System.Windows.Forms.ComboBox
        Me.LblTotalMonto = New System.Windows.Forms.Label
        Me.LblNombreCliente = New System.Windows.Forms.Label
        Me.LblRifCliente = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.LblIDCliente = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.LblCambiado = New System.Windows.Forms.Label
        Me.lblpedidoX = New System.Windows.Forms.Label
        Me.MenuStrip1.SuspendLayout()
        Me.ToolHead.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(370, 24)
        Me.MenuStrip1.TabIndex = 310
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
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(257, 36)
        Me.ToolStripLabel1.Text = "Seleccione la Moneda de asignación"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'tlmodif
        '
        Me.tlmodif.Enabled = False
        Me.tlmodif.Image = Global.Selvitix.My.Resources.Resources.style_edit
        Me.tlmodif.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlmodif.Name = "tlmodif"
        Me.tlmodif.Size = New System.Drawing.Size(36, 36)
        Me.tlmodif.ToolTipText = "Modificar Tasa de Cambio"
        '
        'ToolHead
        '
        Me.ToolHead.BackColor = System.Drawing.Color.SlateGray
        Me.ToolHead.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolHead.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolHead.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolHead.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlmodif, Me.ToolStripSeparator2, Me.ToolStripLabel1})
        Me.ToolHead.Location = New System.Drawing.Point(0, 24)
        Me.ToolHead.Name = "ToolHead"
        Me.ToolHead.Size = New System.Drawing.Size(370, 39)
        Me.ToolHead.TabIndex = 311
        '
        'LblMonedaFinal
        '
        Me.LblMonedaFinal.BackColor = System.Drawing.Color.Gray
        Me.LblMonedaFinal.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMonedaFinal.ForeColor = System.Drawing.Color.White
        Me.LblMonedaFinal.Location = New System.Drawing.Point(14, 242)
        Me.LblMonedaFinal.Name = "LblMonedaFinal"
        Me.LblMonedaFinal.Size = New System.Drawing.Size(121, 32)
        Me.LblMonedaFinal.TabIndex = 306
        Me.LblMonedaFinal.Text = "Bs."
        Me.LblMonedaFinal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTituloMOnto
        '
        Me.LblTituloMOnto.BackColor = System.Drawing.Color.Transparent
        Me.LblTituloMOnto.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTituloMOnto.Location = New System.Drawing.Point(10, 168)
        Me.LblTituloMOnto.Name = "LblTituloMOnto"
        Me.LblTituloMOnto.Size = New System.Drawing.Size(347, 29)
        Me.LblTituloMOnto.TabIndex = 294
        Me.LblTituloMOnto.Text = "Total Monto"
        Me.LblTituloMOnto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblMoneda
        '
        Me.LblMoneda.BackColor = System.Drawing.Color.DimGray
        Me.LblMoneda.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMoneda.ForeColor = System.Drawing.Color.White
        Me.LblMoneda.Location = New System.Drawing.Point(14, 200)
        Me.LblMoneda.Name = "LblMoneda"
        Me.LblMoneda.Size = New System.Drawing.Size(121, 32)
        Me.LblMoneda.TabIndex = 296
        Me.LblMoneda.Text = "Bs."
        Me.LblMoneda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotuloRefrencia
        '
        Me.LblTotuloRefrencia.BackColor = System.Drawing.Color.Transparent
        Me.LblTotuloRefrencia.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.LblTotuloRefrencia.Location = New System.Drawing.Point(12, 136)
        Me.LblTotuloRefrencia.Name = "LblTotuloRefrencia"
        Me.LblTotuloRefrencia.Size = New System.Drawing.Size(154, 29)
        Me.LblTotuloRefrencia.TabIndex = 295
        Me.LblTotuloRefrencia.Text = "Moneda"
        Me.LblTotuloRefrencia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.Image = Global.Selvitix.My.Resources.Resources.accept
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(0, 284)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(370, 52)
        Me.Button1.TabIndex = 292
        Me.Button1.Text = "&Registrar"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CmbInstrumento
        '
        Me.CmbInstrumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbInstrumento.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbInstrumento.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbInstrumento.FormattingEnabled = True
        Me.CmbInstrumento.Location = New System.Drawing.Point(173, 136)
        Me.CmbInstrumento.Name = "CmbInstrumento"
        Me.CmbInstrumento.Size = New System.Drawing.Size(186, 29)
        Me.CmbInstrumento.TabIndex = 286
        '
        'LblTotalMonto
        '
        Me.LblTotalMonto.BackColor = System.Drawing.Color.Gray
        Me.LblTotalMonto.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotalMonto.ForeColor = System.Drawing.Color.White
        Me.LblTotalMonto.Location = New System.Drawing.Point(135, 242)
        Me.LblTotalMonto.Name = "LblTotalMonto"
        Me.LblTotalMonto.Size = New System.Drawing.Size(224, 32)
        Me.LblTotalMonto.TabIndex = 293
        Me.LblTotalMonto.Text = "0"
        Me.LblTotalMonto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblNombreCliente
        '
        Me.LblNombreCliente.BackColor = System.Drawing.Color.LightGray
        Me.LblNombreCliente.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.LblNombreCliente.ForeColor = System.Drawing.Color.Maroon
        Me.LblNombreCliente.Location = New System.Drawing.Point(13, 104)
        Me.LblNombreCliente.Name = "LblNombreCliente"
        Me.LblNombreCliente.Size = New System.Drawing.Size(345, 29)
        Me.LblNombreCliente.TabIndex = 316
        Me.LblNombreCliente.Text = "0"
        Me.LblNombreCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblRifCliente
        '
        Me.LblRifCliente.BackColor = System.Drawing.Color.LightGray
        Me.LblRifCliente.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRifCliente.ForeColor = System.Drawing.Color.Maroon
        Me.LblRifCliente.Location = New System.Drawing.Point(168, 74)
        Me.LblRifCliente.Name = "LblRifCliente"
        Me.LblRifCliente.Size = New System.Drawing.Size(190, 29)
        Me.LblRifCliente.TabIndex = 315
        Me.LblRifCliente.Text = "0"
        Me.LblRifCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Gray
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(109, 74)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 29)
        Me.Label12.TabIndex = 314
        Me.Label12.Text = "Rif"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblIDCliente
        '
        Me.LblIDCliente.BackColor = System.Drawing.Color.LightGray
        Me.LblIDCliente.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblIDCliente.ForeColor = System.Drawing.Color.Maroon
        Me.LblIDCliente.Location = New System.Drawing.Point(63, 74)
        Me.LblIDCliente.Name = "LblIDCliente"
        Me.LblIDCliente.Size = New System.Drawing.Size(45, 29)
        Me.LblIDCliente.TabIndex = 313
        Me.LblIDCliente.Text = "0"
        Me.LblIDCliente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Gray
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(12, 74)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 29)
        Me.Label9.TabIndex = 312
        Me.Label9.Text = "ID"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCambiado
        '
        Me.LblCambiado.BackColor = System.Drawing.Color.Gray
        Me.LblCambiado.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCambiado.ForeColor = System.Drawing.Color.White
        Me.LblCambiado.Location = New System.Drawing.Point(134, 200)
        Me.LblCambiado.Name = "LblCambiado"
        Me.LblCambiado.Size = New System.Drawing.Size(224, 32)
        Me.LblCambiado.TabIndex = 317
        Me.LblCambiado.Text = "0"
        Me.LblCambiado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpedidoX
        '
        Me.lblpedidoX.BackColor = System.Drawing.Color.LightGray
        Me.lblpedidoX.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpedidoX.ForeColor = System.Drawing.Color.Maroon
        Me.lblpedidoX.Location = New System.Drawing.Point(53, 185)
        Me.lblpedidoX.Name = "lblpedidoX"
        Me.lblpedidoX.Size = New System.Drawing.Size(10, 17)
        Me.lblpedidoX.TabIndex = 318
        Me.lblpedidoX.Text = "0"
        Me.lblpedidoX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblpedidoX.Visible = False
        '
        'Tpay_asigSaldoFavor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(370, 336)
        Me.Controls.Add(Me.ToolHead)
        Me.Controls.Add(Me.lblpedidoX)
        Me.Controls.Add(Me.LblCambiado)
        Me.Controls.Add(Me.LblNombreCliente)
        Me.Controls.Add(Me.LblRifCliente)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.LblIDCliente)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.LblMonedaFinal)
        Me.Controls.Add(Me.LblTituloMOnto)
        Me.Controls.Add(Me.LblMoneda)
        Me.Controls.Add(Me.LblTotuloRefrencia)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CmbInstrumento)
        Me.Controls.Add(Me.LblTotalMonto)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Tpay_asigSaldoFavor"
        Me.Text = "Asignar Saldo a Favor como Cambio"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolHead.ResumeLayout(False)
        Me.ToolHead.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuisok As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlmodif As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolHead As System.Windows.Forms.ToolStrip
    Friend WithEvents LblMonedaFinal As System.Windows.Forms.Label
    Friend WithEvents LblTituloMOnto As System.Windows.Forms.Label
    Friend WithEvents LblMoneda As System.Windows.Forms.Label
    Friend WithEvents LblTotuloRefrencia As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CmbInstrumento As System.Windows.Forms.ComboBox
    Friend WithEvents LblTotalMonto As System.Windows.Forms.Label
    Friend WithEvents LblNombreCliente As System.Windows.Forms.Label
    Friend WithEvents LblRifCliente As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LblIDCliente As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LblCambiado As System.Windows.Forms.Label
    Friend WithEvents lblpedidoX As System.Windows.Forms.Label
End Class
