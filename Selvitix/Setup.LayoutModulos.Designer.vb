Partial Class Setup
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Me.TabPage7.Controls.Add(Me.Label31)
        Me.TabPage7.Controls.Add(Me.chkCambioVuelto)
        Me.TabPage7.Controls.Add(Me.Label30)
        Me.TabPage7.Controls.Add(Me.ChkCaptahuella)
        Me.TabPage7.Controls.Add(Me.Label234)
        Me.TabPage7.Controls.Add(Me.chkkeyfctcredit)
        Me.TabPage7.Controls.Add(Me.chkclavecompras)
        Me.TabPage7.Controls.Add(Me.cmbcontrasenaitems)
        Me.TabPage7.Controls.Add(Me.Label199)
        Me.TabPage7.Controls.Add(Me.chklockventped)
        Me.TabPage7.Controls.Add(Me.Label120)
        Me.TabPage7.Controls.Add(Me.chkenddays)
        Me.TabPage7.Controls.Add(Me.Label101)
        Me.TabPage7.Controls.Add(Me.lblnameU)
        Me.TabPage7.Controls.Add(Me.Label75)
        Me.TabPage7.Controls.Add(Me.lblmodifi)
        Me.TabPage7.Controls.Add(Me.Label70)
        Me.TabPage7.Controls.Add(Me.chkpediracc)
        Me.TabPage7.Controls.Add(Me.chkdescuentos)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(736, 436)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Seguridad"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label111.Location = New System.Drawing.Point(32, 270)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(286, 15)
        Me.Label111.TabIndex = 371
        Me.Label111.Text = "Determina la clave de conexión de las app vinculadas"
        '
        'TxtApKey
        '
        Me.TxtApKey.Enabled = False
        Me.TxtApKey.Location = New System.Drawing.Point(35, 247)
        Me.TxtApKey.MaxLength = 100
        Me.TxtApKey.Name = "TxtApKey"
        Me.TxtApKey.Size = New System.Drawing.Size(295, 20)
        Me.TxtApKey.TabIndex = 370
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label31.Location = New System.Drawing.Point(19, 227)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(126, 17)
        Me.Label31.TabIndex = 369
        Me.Label31.Text = "Key de App remota"
        '
        'chkCambioVuelto
        '
        Me.chkCambioVuelto.AutoSize = True
        Me.chkCambioVuelto.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCambioVuelto.Enabled = False
        Me.chkCambioVuelto.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkCambioVuelto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCambioVuelto.Location = New System.Drawing.Point(35, 160)
        Me.chkCambioVuelto.Name = "chkCambioVuelto"
        Me.chkCambioVuelto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCambioVuelto.Size = New System.Drawing.Size(233, 19)
        Me.chkCambioVuelto.TabIndex = 368
        Me.chkCambioVuelto.Text = "Exigir Contraseña para Cambio / Vuelto"
        Me.chkCambioVuelto.UseVisualStyleBackColor = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label30.ForeColor = System.Drawing.Color.Gray
        Me.Label30.Location = New System.Drawing.Point(368, 210)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(168, 17)
        Me.Label30.TabIndex = 367
        Me.Label30.Text = "Ultimo acceso de cambios"
        '
        'ChkCaptahuella
        '
        Me.ChkCaptahuella.AutoSize = True
        Me.ChkCaptahuella.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkCaptahuella.Enabled = False
        Me.ChkCaptahuella.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ChkCaptahuella.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkCaptahuella.Location = New System.Drawing.Point(384, 114)
        Me.ChkCaptahuella.Name = "ChkCaptahuella"
        Me.ChkCaptahuella.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkCaptahuella.Size = New System.Drawing.Size(296, 19)
        Me.ChkCaptahuella.TabIndex = 366
        Me.ChkCaptahuella.Text = "Usar dispositivo capta huella en reemplazo de clave"
        Me.ChkCaptahuella.UseVisualStyleBackColor = False
        '
        'Label234
        '
        Me.Label234.AutoSize = True
        Me.Label234.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label234.ForeColor = System.Drawing.Color.Gray
        Me.Label234.Location = New System.Drawing.Point(368, 94)
        Me.Label234.Name = "Label234"
        Me.Label234.Size = New System.Drawing.Size(74, 17)
        Me.Label234.TabIndex = 365
        Me.Label234.Text = "Biometrica"
        '
        'chkkeyfctcredit
        '
        Me.chkkeyfctcredit.AutoSize = True
        Me.chkkeyfctcredit.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkkeyfctcredit.Enabled = False
        Me.chkkeyfctcredit.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkkeyfctcredit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkkeyfctcredit.Location = New System.Drawing.Point(35, 140)
        Me.chkkeyfctcredit.Name = "chkkeyfctcredit"
        Me.chkkeyfctcredit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkkeyfctcredit.Size = New System.Drawing.Size(238, 19)
        Me.chkkeyfctcredit.TabIndex = 362
        Me.chkkeyfctcredit.Text = "Exigir Contraseña para facturar a Crédito"
        Me.chkkeyfctcredit.UseVisualStyleBackColor = False
        '
        'chkclavecompras
        '
        Me.chkclavecompras.AutoSize = True
        Me.chkclavecompras.Enabled = False
        Me.chkclavecompras.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkclavecompras.Location = New System.Drawing.Point(35, 120)
        Me.chkclavecompras.Name = "chkclavecompras"
        Me.chkclavecompras.Size = New System.Drawing.Size(232, 19)
        Me.chkclavecompras.TabIndex = 361
        Me.chkclavecompras.Text = "Exigir Contraseña para aplicar Compras"
        Me.chkclavecompras.UseVisualStyleBackColor = True
        '
        'cmbcontrasenaitems
        '
        Me.cmbcontrasenaitems.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcontrasenaitems.Enabled = False
        Me.cmbcontrasenaitems.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbcontrasenaitems.FormattingEnabled = True
        Me.cmbcontrasenaitems.Location = New System.Drawing.Point(384, 58)
        Me.cmbcontrasenaitems.Name = "cmbcontrasenaitems"
        Me.cmbcontrasenaitems.Size = New System.Drawing.Size(295, 23)
        Me.cmbcontrasenaitems.TabIndex = 360
        '
        'Label199
        '
        Me.Label199.AutoSize = True
        Me.Label199.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label199.ForeColor = System.Drawing.Color.Gray
        Me.Label199.Location = New System.Drawing.Point(368, 34)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(233, 17)
        Me.Label199.TabIndex = 359
        Me.Label199.Text = "Devoluciones de Items desde Ventas"
        '
        'chklockventped
        '
        Me.chklockventped.Enabled = False
        Me.chklockventped.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chklockventped.Location = New System.Drawing.Point(35, 180)
        Me.chklockventped.Name = "chklockventped"
        Me.chklockventped.Size = New System.Drawing.Size(295, 35)
        Me.chklockventped.TabIndex = 357
        Me.chklockventped.Text = "Bloquear y Exigir clave si ocurriese un error al agregar los productos en un pedi" & _
    "do de venta"
        Me.chklockventped.UseVisualStyleBackColor = True
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label120.ForeColor = System.Drawing.Color.Gray
        Me.Label120.Location = New System.Drawing.Point(19, 34)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(156, 17)
        Me.Label120.TabIndex = 323
        Me.Label120.Text = "Operadores y Seguridad"
        '
        'chkenddays
        '
        Me.chkenddays.AutoSize = True
        Me.chkenddays.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkenddays.Enabled = False
        Me.chkenddays.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkenddays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkenddays.Location = New System.Drawing.Point(35, 80)
        Me.chkenddays.Name = "chkenddays"
        Me.chkenddays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkenddays.Size = New System.Drawing.Size(220, 19)
        Me.chkenddays.TabIndex = 317
        Me.chkenddays.Text = "Exigir Contraseña para Finalizar el día"
        Me.chkenddays.UseVisualStyleBackColor = False
        '
        'Label101
        '
        Me.Label101.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label101.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label101.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label101.ForeColor = System.Drawing.Color.White
        Me.Label101.Location = New System.Drawing.Point(3, 3)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(730, 20)
        Me.Label101.TabIndex = 316
        Me.Label101.Text = "Opciones de Seguridad"
        '
        'lblnameU
        '
        Me.lblnameU.AutoSize = True
        Me.lblnameU.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnameU.Location = New System.Drawing.Point(532, 261)
        Me.lblnameU.Name = "lblnameU"
        Me.lblnameU.Size = New System.Drawing.Size(58, 17)
        Me.lblnameU.TabIndex = 304
        Me.lblnameU.Text = "Ninguno"
        '
        'Label75
        '
        Me.Label75.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Gray
        Me.Label75.Location = New System.Drawing.Point(380, 258)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(150, 22)
        Me.Label75.TabIndex = 303
        Me.Label75.Text = "Usuario"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblmodifi
        '
        Me.lblmodifi.AutoSize = True
        Me.lblmodifi.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmodifi.Location = New System.Drawing.Point(532, 239)
        Me.lblmodifi.Name = "lblmodifi"
        Me.lblmodifi.Size = New System.Drawing.Size(31, 17)
        Me.lblmodifi.TabIndex = 302
        Me.lblmodifi.Text = "Hoy"
        '
        'Label70
        '
        Me.Label70.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.Gray
        Me.Label70.Location = New System.Drawing.Point(376, 236)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(150, 22)
        Me.Label70.TabIndex = 301
        Me.Label70.Text = "Ultima modificación"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkpediracc
        '
        Me.chkpediracc.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkpediracc.Enabled = False
        Me.chkpediracc.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkpediracc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkpediracc.Location = New System.Drawing.Point(35, 100)
        Me.chkpediracc.Name = "chkpediracc"
        Me.chkpediracc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkpediracc.Size = New System.Drawing.Size(277, 20)
        Me.chkpediracc.TabIndex = 201
        Me.chkpediracc.Text = "Exigir Contraseña para almacenar Pedidos"
        Me.chkpediracc.UseVisualStyleBackColor = False
        '
        'chkdescuentos
        '
        Me.chkdescuentos.AutoSize = True
        Me.chkdescuentos.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkdescuentos.Enabled = False
        Me.chkdescuentos.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkdescuentos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkdescuentos.Location = New System.Drawing.Point(35, 60)
        Me.chkdescuentos.Name = "chkdescuentos"
        Me.chkdescuentos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkdescuentos.Size = New System.Drawing.Size(246, 19)
        Me.chkdescuentos.TabIndex = 198
        Me.chkdescuentos.Text = "Exigir Contraseña para realizar descuentos"
        Me.chkdescuentos.UseVisualStyleBackColor = False
        '
        'Label138
        '
        Me.Label138.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.ForeColor = System.Drawing.Color.DimGray
        Me.Label138.Location = New System.Drawing.Point(49, 80)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(314, 37)
        Me.Label138.TabIndex = 361
        Me.Label138.Text = "Debe existir al menos un operador y estación para el control de las Cajas y sus cu" & _
    "entas."
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label137.ForeColor = System.Drawing.Color.Gray
        Me.Label137.Location = New System.Drawing.Point(15, 37)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(200, 17)
        Me.Label137.TabIndex = 358
        Me.Label137.Text = "Sesiones de operadores de caja"
        '
        'PRT1
        '
        Me.PRT1.UseEXDialog = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlmodif, Me.tlcuenta, Me.ToolStripSeparator11, Me.TlSoporte, Me.ToolStripSeparator5, Me.tlsave, Me.ToolStripSeparator2, Me.tlexit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(764, 39)
        Me.ToolStrip1.TabIndex = 50
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlmodif
        '
        Me.tlmodif.Image = My.Resources.Resources.style_edit
        Me.tlmodif.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlmodif.Name = "tlmodif"
        Me.tlmodif.Size = New System.Drawing.Size(134, 36)
        Me.tlmodif.Text = "&Modificar Valores"
        Me.tlmodif.ToolTipText = "Modificar Valores"
        '
        'tlcuenta
        '
        Me.tlcuenta.Enabled = False
        Me.tlcuenta.Image = My.Resources.Resources.duplicar
        Me.tlcuenta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcuenta.Name = "tlcuenta"
        Me.tlcuenta.Size = New System.Drawing.Size(135, 36)
        Me.tlcuenta.Text = "Tarjeta de Cuenta"
        Me.tlcuenta.ToolTipText = "Configurar Tarjeta de Cuenta"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 39)
        '
        'TlSoporte
        '
        Me.TlSoporte.Image = My.Resources.Resources.cog_error
        Me.TlSoporte.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlSoporte.Name = "TlSoporte"
        Me.TlSoporte.Size = New System.Drawing.Size(125, 36)
        Me.TlSoporte.Text = "Soporte Partner"
        Me.TlSoporte.ToolTipText = "Soporte del Producto"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'tlsave
        '
        Me.tlsave.Enabled = False
        Me.tlsave.Image = My.Resources.Resources.disk
        Me.tlsave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsave.Name = "tlsave"
        Me.tlsave.Size = New System.Drawing.Size(190, 36)
        Me.tlsave.Text = "Guardar los Cambios  y Salir"
        Me.tlsave.ToolTipText = "Salir y Guardar los Cambios"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'tlexit
        '
        Me.tlexit.Image = My.Resources.Resources.door_out
        Me.tlexit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlexit.Name = "tlexit"
        Me.tlexit.Size = New System.Drawing.Size(65, 36)
        Me.tlexit.Text = "Salir"
        Me.tlexit.ToolTipText = "Salir sin Guardar los cambios"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TabMain, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(764, 541)
        Me.TableLayoutPanel1.TabIndex = 51
        '
        'TabMain
        '
        Me.TabMain.Controls.Add(Me.TabPage15)
        Me.TabMain.Controls.Add(Me.TabPage16)
        Me.TabMain.Controls.Add(Me.TabPage24)
        Me.TabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabMain.Location = New System.Drawing.Point(3, 44)
        Me.TabMain.Name = "TabMain"
        Me.TabMain.SelectedIndex = 0
        Me.TabMain.Size = New System.Drawing.Size(758, 494)
        Me.TabMain.TabIndex = 52
        '
        'TabPage15
        '
        Me.TabPage15.Controls.Add(Me.TabGlobal)
        Me.TabPage15.Location = New System.Drawing.Point(4, 22)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage15.Size = New System.Drawing.Size(750, 468)
        Me.TabPage15.TabIndex = 0
        Me.TabPage15.Text = "Configuración Global - Todos los equipos"
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'TabGlobal
        '
        Me.TabGlobal.Controls.Add(Me.TabPage1)
        Me.TabGlobal.Controls.Add(Me.TabPage2)
        Me.TabGlobal.Controls.Add(Me.TabPage8)
        Me.TabGlobal.Controls.Add(Me.TabPage5)
        Me.TabGlobal.Controls.Add(Me.TabPageX)
        Me.TabGlobal.Controls.Add(Me.TabPage9)
        Me.TabGlobal.Controls.Add(Me.TabPage18)
        Me.TabGlobal.Controls.Add(Me.TabPage6)
        Me.TabGlobal.Controls.Add(Me.TabPage7)
        Me.TabGlobal.Controls.Add(Me.TabPage19)
        Me.TabGlobal.Controls.Add(Me.TabPage17)
        Me.TabGlobal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabGlobal.Location = New System.Drawing.Point(3, 3)
        Me.TabGlobal.Name = "TabGlobal"
        Me.TabGlobal.SelectedIndex = 0
        Me.TabGlobal.Size = New System.Drawing.Size(744, 462)
        Me.TabGlobal.TabIndex = 1
        '
        'TabPage18
        '
        Me.TabPage18.Controls.Add(Me.Label195)
        Me.TabPage18.Controls.Add(Me.Label197)
        Me.TabPage18.Controls.Add(Me.Pbsello)
        Me.TabPage18.Controls.Add(Me.Label243)
        Me.TabPage18.Controls.Add(Me.ChkMenuTactil)
        Me.TabPage18.Controls.Add(Me.Label237)
        Me.TabPage18.Controls.Add(Me.TxtGarantia)
        Me.TabPage18.Controls.Add(Me.Label239)
        Me.TabPage18.Controls.Add(Me.Label124)
        Me.TabPage18.Controls.Add(Me.pbfondo)
        Me.TabPage18.Controls.Add(Me.Label122)
        Me.TabPage18.Controls.Add(Me.btncolofbann)
        Me.TabPage18.Controls.Add(Me.Label64)
        Me.TabPage18.Controls.Add(Me.lblespcolor)
        Me.TabPage18.Controls.Add(Me.lblcolorbanners)
        Me.TabPage18.Controls.Add(Me.Label179)
        Me.TabPage18.Controls.Add(Me.Label180)
        Me.TabPage18.Controls.Add(Me.pboxlogo)
        Me.TabPage18.Controls.Add(Me.Label184)
        Me.TabPage18.Location = New System.Drawing.Point(4, 22)
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage18.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage18.Size = New System.Drawing.Size(736, 436)
        Me.TabPage18.TabIndex = 13
        Me.TabPage18.Text = "Apariencia"
        Me.TabPage18.UseVisualStyleBackColor = True
        '
        'Label195
        '
        Me.Label195.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label195.ForeColor = System.Drawing.Color.DimGray
        Me.Label195.Location = New System.Drawing.Point(434, 189)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(205, 33)
        Me.Label195.TabIndex = 422
        Me.Label195.Text = "Para cambiar la imagen pulse sobre la misma."
        '
        'Label197
        '
        Me.Label197.AutoSize = True
        Me.Label197.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label197.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label197.Location = New System.Drawing.Point(434, 30)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(185, 17)
        Me.Label197.TabIndex = 421
        Me.Label197.Text = "Sello y Firma de Retenciones"
        '
        'Pbsello
        '
        Me.Pbsello.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pbsello.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pbsello.Enabled = False
        Me.Pbsello.Location = New System.Drawing.Point(437, 50)
        Me.Pbsello.Name = "Pbsello"
        Me.Pbsello.Size = New System.Drawing.Size(217, 138)
        Me.Pbsello.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pbsello.TabIndex = 420
        Me.Pbsello.TabStop = False
        '
        'Label243
        '
        Me.Label243.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label243.ForeColor = System.Drawing.Color.DimGray
        Me.Label243.Location = New System.Drawing.Point(448, 353)
        Me.Label243.Name = "Label243"
        Me.Label243.Size = New System.Drawing.Size(153, 61)
        Me.Label243.TabIndex = 419
        Me.Label243.Text = "Al activar esta opción aparecerán visibles algunos botones para touch screen"
        '
        'ChkMenuTactil
        '
        Me.ChkMenuTactil.AutoSize = True
        Me.ChkMenuTactil.Enabled = False
        Me.ChkMenuTactil.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ChkMenuTactil.Location = New System.Drawing.Point(451, 331)
        Me.ChkMenuTactil.Name = "ChkMenuTactil"
        Me.ChkMenuTactil.Size = New System.Drawing.Size(142, 19)
        Me.ChkMenuTactil.TabIndex = 418
        Me.ChkMenuTactil.Text = "Activar menus tactiles"
        Me.ChkMenuTactil.UseVisualStyleBackColor = True
        '
        'Label237
        '
        Me.Label237.AutoSize = True
        Me.Label237.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label237.ForeColor = System.Drawing.Color.Firebrick
        Me.Label237.Location = New System.Drawing.Point(154, 302)
        Me.Label237.Name = "Label237"
        Me.Label237.Size = New System.Drawing.Size(65, 13)
        Me.Label237.TabIndex = 417
        Me.Label237.Text = "Max 10 Car."
        '
        'TxtGarantia
        '
        Me.TxtGarantia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtGarantia.Location = New System.Drawing.Point(21, 296)
        Me.TxtGarantia.MaxLength = 10
        Me.TxtGarantia.Name = "TxtGarantia"
        Me.TxtGarantia.ReadOnly = True
        Me.TxtGarantia.Size = New System.Drawing.Size(127, 25)
        Me.TxtGarantia.TabIndex = 416
        '
        'Label239
        '
        Me.Label239.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label239.Location = New System.Drawing.Point(19, 271)
        Me.Label239.Name = "Label239"
        Me.Label239.Size = New System.Drawing.Size(241, 22)
        Me.Label239.TabIndex = 415
        Me.Label239.Text = "Nombre Personalizable de Campo Garantía"
        Me.Label239.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label124
        '
        Me.Label124.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.ForeColor = System.Drawing.Color.DimGray
        Me.Label124.Location = New System.Drawing.Point(196, 191)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(205, 39)
        Me.Label124.TabIndex = 414
        Me.Label124.Text = "Para cambiar la imagen pulse sobre la misma."
        '
        'pbfondo
        '
        Me.pbfondo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbfondo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbfondo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbfondo.Enabled = False
        Me.pbfondo.Location = New System.Drawing.Point(199, 50)
        Me.pbfondo.Name = "pbfondo"
        Me.pbfondo.Size = New System.Drawing.Size(202, 138)
        Me.pbfondo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbfondo.TabIndex = 413
        Me.pbfondo.TabStop = False
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label122.Location = New System.Drawing.Point(196, 30)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(116, 17)
        Me.Label122.TabIndex = 412
        Me.Label122.Text = "Imagen de Fondo"
        '
        'btncolofbann
        '
        Me.btncolofbann.Enabled = False
        Me.btncolofbann.Location = New System.Drawing.Point(451, 266)
        Me.btncolofbann.Name = "btncolofbann"
        Me.btncolofbann.Size = New System.Drawing.Size(51, 25)
        Me.btncolofbann.TabIndex = 411
        Me.btncolofbann.Text = "..."
        Me.btncolofbann.UseVisualStyleBackColor = True
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(443, 243)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(118, 17)
        Me.Label64.TabIndex = 410
        Me.Label64.Text = "Color de Titulares"
        '
        'lblespcolor
        '
        Me.lblespcolor.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lblespcolor.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblespcolor.Location = New System.Drawing.Point(508, 266)
        Me.lblespcolor.Name = "lblespcolor"
        Me.lblespcolor.Size = New System.Drawing.Size(107, 23)
        Me.lblespcolor.TabIndex = 409
        '
        'lblcolorbanners
        '
        Me.lblcolorbanners.AutoSize = True
        Me.lblcolorbanners.Location = New System.Drawing.Point(562, 243)
        Me.lblcolorbanners.Name = "lblcolorbanners"
        Me.lblcolorbanners.Size = New System.Drawing.Size(51, 13)
        Me.lblcolorbanners.TabIndex = 408
        Me.lblcolorbanners.Text = "Label203"
        Me.lblcolorbanners.Visible = False
        '
        'Label179
        '
        Me.Label179.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label179.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label179.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label179.ForeColor = System.Drawing.Color.White
        Me.Label179.Location = New System.Drawing.Point(3, 3)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(730, 20)
        Me.Label179.TabIndex = 314
        Me.Label179.Text = "Imagenes y Apariencia Global"
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label180.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label180.Location = New System.Drawing.Point(19, 30)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(129, 17)
        Me.Label180.TabIndex = 293
        Me.Label180.Text = "Logo de la empresa"
        '
        'Label184
        '
        Me.Label184.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label184.ForeColor = System.Drawing.Color.DimGray
        Me.Label184.Location = New System.Drawing.Point(19, 165)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(126, 38)
        Me.Label184.TabIndex = 323
        Me.Label184.Text = "Para cambiar el logo pulse sobre la imagen."
        '
        'TabPage6
        '
        Me.TabPage6.AutoScroll = True
        Me.TabPage6.Controls.Add(Me.GroupBox14)
        Me.TabPage6.Controls.Add(Me.GroupBox13)
        Me.TabPage6.Controls.Add(Me.GroupBox11)
        Me.TabPage6.Controls.Add(Me.GroupBox10)
        Me.TabPage6.Controls.Add(Me.GroupBox9)
        Me.TabPage6.Controls.Add(Me.GroupBox8)
        Me.TabPage6.Controls.Add(Me.GroupBox7)
        Me.TabPage6.Controls.Add(Me.GroupBox6)
        Me.TabPage6.Controls.Add(Me.GroupBox5)
        Me.TabPage6.Controls.Add(Me.GroupBox4)
        Me.TabPage6.Controls.Add(Me.Label99)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(736, 436)
        Me.TabPage6.TabIndex = 10
        Me.TabPage6.Text = "Modulos"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label267)
        Me.GroupBox14.Controls.Add(Me.chkAduanas)
        Me.GroupBox14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox14.Location = New System.Drawing.Point(360, 412)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(345, 85)
        Me.GroupBox14.TabIndex = 367
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Expediente de Importaciones"
        '
        'Label267
        '
        Me.Label267.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label267.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label267.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label267.Location = New System.Drawing.Point(3, 48)
        Me.Label267.Name = "Label267"
        Me.Label267.Size = New System.Drawing.Size(339, 34)
        Me.Label267.TabIndex = 348
        Me.Label267.Text = "Habilita un modulo para controlar procesos aduanales"
        '
        'chkAduanas
        '
        Me.chkAduanas.AutoSize = True
        Me.chkAduanas.Enabled = False
        Me.chkAduanas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAduanas.Location = New System.Drawing.Point(16, 27)
        Me.chkAduanas.Name = "chkAduanas"
        Me.chkAduanas.Size = New System.Drawing.Size(237, 21)
        Me.chkAduanas.TabIndex = 339
        Me.chkAduanas.Text = "Habilitar Expediente de Importación"
        Me.chkAduanas.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label198)
        Me.GroupBox13.Controls.Add(Me.ChkSmsCheck)
        Me.GroupBox13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox13.Location = New System.Drawing.Point(7, 412)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(345, 85)
        Me.GroupBox13.TabIndex = 367
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Notficaciones por SMS"
        '
        'Label198
        '
        Me.Label198.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label198.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label198.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label198.Location = New System.Drawing.Point(3, 48)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(339, 34)
        Me.Label198.TabIndex = 348
        Me.Label198.Text = "Habilita funciones para el envio masivo de SMS (Estas opciones requieren de un ser" & _
    "vicio de SMS contratado)"
        '
        'ChkSmsCheck
        '
        Me.ChkSmsCheck.AutoSize = True
        Me.ChkSmsCheck.Enabled = False
        Me.ChkSmsCheck.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ChkSmsCheck.Location = New System.Drawing.Point(8, 24)
        Me.ChkSmsCheck.Name = "ChkSmsCheck"
        Me.ChkSmsCheck.Size = New System.Drawing.Size(174, 21)
        Me.ChkSmsCheck.TabIndex = 333
        Me.ChkSmsCheck.Text = "Habilitar Servicio de SMS"
        Me.ChkSmsCheck.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label73)
        Me.GroupBox11.Controls.Add(Me.chktiendavirtual)
        Me.GroupBox11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(359, 321)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(345, 85)
        Me.GroupBox11.TabIndex = 366
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Tienda Virtual Web"
        '
        'Label73
        '
        Me.Label73.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label73.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label73.Location = New System.Drawing.Point(3, 48)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(339, 34)
        Me.Label73.TabIndex = 348
        Me.Label73.Text = "Habilita las funciones para compartir información contra un servicio de hosting"
        '
        'chktiendavirtual
        '
        Me.chktiendavirtual.AutoSize = True
        Me.chktiendavirtual.Enabled = False
        Me.chktiendavirtual.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chktiendavirtual.Location = New System.Drawing.Point(16, 27)
        Me.chktiendavirtual.Name = "chktiendavirtual"
        Me.chktiendavirtual.Size = New System.Drawing.Size(160, 21)
        Me.chktiendavirtual.TabIndex = 339
        Me.chktiendavirtual.Text = "Habilitar Tienda Virtual"
        Me.chktiendavirtual.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label149)
        Me.GroupBox10.Controls.Add(Me.chkparkingctrl)
        Me.GroupBox10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(7, 321)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(345, 85)
        Me.GroupBox10.TabIndex = 365
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Parking Control"
        '
        'Label149
        '
        Me.Label149.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label149.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label149.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label149.Location = New System.Drawing.Point(3, 48)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(339, 34)
        Me.Label149.TabIndex = 348
        Me.Label149.Text = "Habilita funciones para el control de estacionamiento"
        '
        'chkparkingctrl
        '
        Me.chkparkingctrl.AutoSize = True
        Me.chkparkingctrl.Enabled = False
        Me.chkparkingctrl.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.chkparkingctrl.Location = New System.Drawing.Point(8, 24)
        Me.chkparkingctrl.Name = "chkparkingctrl"
        Me.chkparkingctrl.Size = New System.Drawing.Size(170, 21)
        Me.chkparkingctrl.TabIndex = 333
        Me.chkparkingctrl.Text = "Habilitar Parking Control"
        Me.chkparkingctrl.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label148)
        Me.GroupBox9.Controls.Add(Me.chklicores)
        Me.GroupBox9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(359, 230)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(345, 85)
        Me.GroupBox9.TabIndex = 364
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Licores"
        '
        'Label148
        '
        Me.Label148.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label148.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label148.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label148.Location = New System.Drawing.Point(3, 48)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(339, 34)
        Me.Label148.TabIndex = 348
        Me.Label148.Text = "Habilita las caracteristicas para soporte de licores."
        '
        'chklicores
        '
        Me.chklicores.AutoSize = True
        Me.chklicores.Enabled = False
        Me.chklicores.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.chklicores.Location = New System.Drawing.Point(16, 24)
        Me.chklicores.Name = "chklicores"
        Me.chklicores.Size = New System.Drawing.Size(189, 21)
        Me.chklicores.TabIndex = 336
        Me.chklicores.Text = "Habilitar módulo de Licores"
        Me.chklicores.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label133)
        Me.GroupBox8.Controls.Add(Me.chkbpaid)
        Me.GroupBox8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(6, 230)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(345, 85)
        Me.GroupBox8.TabIndex = 363
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Bpaid Nestle"
        '
        'Label133
        '
        Me.Label133.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label133.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label133.Location = New System.Drawing.Point(3, 48)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(339, 34)
        Me.Label133.TabIndex = 348
        Me.Label133.Text = "Habilita los procesos Bpaid de integración con plataforma de Nestle."
        '
        'chkbpaid
        '
        Me.chkbpaid.AutoSize = True
        Me.chkbpaid.Enabled = False
        Me.chkbpaid.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.chkbpaid.Location = New System.Drawing.Point(9, 24)
        Me.chkbpaid.Name = "chkbpaid"
        Me.chkbpaid.Size = New System.Drawing.Size(230, 21)
        Me.chkbpaid.TabIndex = 330
        Me.chkbpaid.Text = "Habilitar esquema Bpaid de Nestle"
        Me.chkbpaid.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label132)
        Me.GroupBox7.Controls.Add(Me.chkvpos)
        Me.GroupBox7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(359, 144)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(345, 80)
        Me.GroupBox7.TabIndex = 363
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Merchant Server"
        '
        'Label132
        '
        Me.Label132.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label132.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label132.Location = New System.Drawing.Point(3, 55)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(339, 22)
        Me.Label132.TabIndex = 348
        Me.Label132.Text = "Habilita la integración de Merchant Sever y sus funciones"
        '
        'chkvpos
        '
        Me.chkvpos.AutoSize = True
        Me.chkvpos.Enabled = False
        Me.chkvpos.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.chkvpos.Location = New System.Drawing.Point(16, 27)
        Me.chkvpos.Name = "chkvpos"
        Me.chkvpos.Size = New System.Drawing.Size(321, 21)
        Me.chkvpos.TabIndex = 326
        Me.chkvpos.Text = "Permitir Integración con Servicios Merchant Server"
        Me.chkvpos.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label150)
        Me.GroupBox6.Controls.Add(Me.chkconsigna)
        Me.GroupBox6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(7, 144)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(345, 80)
        Me.GroupBox6.TabIndex = 362
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Consignaciones"
        '
        'Label150
        '
        Me.Label150.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label150.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label150.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label150.Location = New System.Drawing.Point(3, 55)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(339, 22)
        Me.Label150.TabIndex = 348
        Me.Label150.Text = "Activa el Modulo de Consignaciones"
        '
        'chkconsigna
        '
        Me.chkconsigna.AutoSize = True
        Me.chkconsigna.Enabled = False
        Me.chkconsigna.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.chkconsigna.Location = New System.Drawing.Point(18, 24)
        Me.chkconsigna.Name = "chkconsigna"
        Me.chkconsigna.Size = New System.Drawing.Size(227, 21)
        Me.chkconsigna.TabIndex = 323
        Me.chkconsigna.Text = "Habilitar Modulo de Consignación"
        Me.chkconsigna.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmbfiliales)
        Me.GroupBox5.Controls.Add(Me.Label95)
        Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(360, 30)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(347, 108)
        Me.GroupBox5.TabIndex = 362
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Empresas Filiales"
        '
        'cmbfiliales
        '
        Me.cmbfiliales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbfiliales.Enabled = False
        Me.cmbfiliales.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbfiliales.FormattingEnabled = True
        Me.cmbfiliales.Location = New System.Drawing.Point(15, 24)
        Me.cmbfiliales.Name = "cmbfiliales"
        Me.cmbfiliales.Size = New System.Drawing.Size(322, 23)
        Me.cmbfiliales.TabIndex = 361
        '
        'Label95
        '
        Me.Label95.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label95.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label95.Location = New System.Drawing.Point(3, 50)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(341, 55)
        Me.Label95.TabIndex = 348
        Me.Label95.Text = "Activa el Modulo de Empresas filiales, permitiendo replicación para duplicar camb" & _
    "ios locales en las filiales vinculadas, y la no replicación solo para consultas " & _
    "sin duplicar cambios"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CmbSucursales)
        Me.GroupBox4.Controls.Add(Me.Label131)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(9, 30)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(345, 108)
        Me.GroupBox4.TabIndex = 350
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Sucursales"
        '
        'CmbSucursales
        '
        Me.CmbSucursales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSucursales.Enabled = False
        Me.CmbSucursales.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CmbSucursales.FormattingEnabled = True
        Me.CmbSucursales.Location = New System.Drawing.Point(16, 24)
        Me.CmbSucursales.Name = "CmbSucursales"
        Me.CmbSucursales.Size = New System.Drawing.Size(315, 23)
        Me.CmbSucursales.TabIndex = 361
        '
        'Label131
        '
        Me.Label131.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label131.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label131.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label131.Location = New System.Drawing.Point(3, 50)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(339, 55)
        Me.Label131.TabIndex = 348
        Me.Label131.Text = "Activa el Modulo de Sucursales, permitiendo replicación para duplicar cambios loc" & _
    "ales en las sucursales vinculadas, y la no replicación solo para consultas sin d" & _
    "uplicar cambios"
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label99.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label99.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label99.ForeColor = System.Drawing.Color.White
        Me.Label99.Location = New System.Drawing.Point(3, 3)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(713, 20)
        Me.Label99.TabIndex = 313
        Me.Label99.Text = "Módulos adicionales"
        '
        'TabPage19
        '
        Me.TabPage19.Controls.Add(Me.Label106)
        Me.TabPage19.Controls.Add(Me.BtnCajas)
        Me.TabPage19.Controls.Add(Me.cmbmonedal)
        Me.TabPage19.Controls.Add(Me.Label231)
        Me.TabPage19.Controls.Add(Me.txtpromo2)
        Me.TabPage19.Controls.Add(Me.Label229)
        Me.TabPage19.Controls.Add(Me.Label230)
        Me.TabPage19.Controls.Add(Me.Label228)
        Me.TabPage19.Controls.Add(Me.Label227)
        Me.TabPage19.Controls.Add(Me.Label191)
        Me.TabPage19.Controls.Add(Me.Label189)
        Me.TabPage19.Controls.Add(Me.txtmax2)
        Me.TabPage19.Controls.Add(Me.Label51)
        Me.TabPage19.Controls.Add(Me.txtmax1)
        Me.TabPage19.Controls.Add(Me.Label62)
        Me.TabPage19.Controls.Add(Me.Label190)
        Me.TabPage19.Controls.Add(Me.lblcuanto)
        Me.TabPage19.Controls.Add(Me.Label138)
        Me.TabPage19.Controls.Add(Me.Label170)
        Me.TabPage19.Controls.Add(Me.Label178)
        Me.TabPage19.Controls.Add(Me.Label44)
        Me.TabPage19.Controls.Add(Me.nsobregiro1)
        Me.TabPage19.Controls.Add(Me.Label137)
        Me.TabPage19.Controls.Add(Me.Label169)
        Me.TabPage19.Location = New System.Drawing.Point(4, 22)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage19.Size = New System.Drawing.Size(736, 436)
        Me.TabPage19.TabIndex = 14
        Me.TabPage19.Text = "Operadores y Estaciones"
        Me.TabPage19.UseVisualStyleBackColor = True
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.Maroon
        Me.Label106.Location = New System.Drawing.Point(29, 56)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(307, 17)
        Me.Label106.TabIndex = 481
        Me.Label106.Text = "Se requieren operadores para el control de Cajas"
        '
        'BtnCajas
        '
        Me.BtnCajas.Enabled = False
        Me.BtnCajas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCajas.Location = New System.Drawing.Point(52, 126)
        Me.BtnCajas.Name = "BtnCajas"
        Me.BtnCajas.Size = New System.Drawing.Size(195, 42)
        Me.BtnCajas.TabIndex = 480
        Me.BtnCajas.Text = "Crear o Editar Estaciones"
        Me.BtnCajas.UseVisualStyleBackColor = True
        '
        'cmbmonedal
        '
        Me.cmbmonedal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmonedal.Enabled = False
        Me.cmbmonedal.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmbmonedal.FormattingEnabled = True
        Me.cmbmonedal.Location = New System.Drawing.Point(428, 222)
        Me.cmbmonedal.Name = "cmbmonedal"
        Me.cmbmonedal.Size = New System.Drawing.Size(148, 25)
        Me.cmbmonedal.TabIndex = 479
        '
        'Label231
        '
        Me.Label231.AutoSize = True
        Me.Label231.Location = New System.Drawing.Point(534, 257)
        Me.Label231.Name = "Label231"
        Me.Label231.Size = New System.Drawing.Size(197, 13)
        Me.Label231.TabIndex = 478
        Me.Label231.Text = "Monto Máximo en Moneda (max 10.000)"
        '
        'txtpromo2
        '
        Me.txtpromo2.Enabled = False
        Me.txtpromo2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpromo2.Location = New System.Drawing.Point(428, 251)
        Me.txtpromo2.MaxLength = 5
        Me.txtpromo2.Name = "txtpromo2"
        Me.txtpromo2.Size = New System.Drawing.Size(100, 25)
        Me.txtpromo2.TabIndex = 477
        Me.txtpromo2.Text = "0"
        Me.txtpromo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label229
        '
        Me.Label229.AutoSize = True
        Me.Label229.Location = New System.Drawing.Point(582, 228)
        Me.Label229.Name = "Label229"
        Me.Label229.Size = New System.Drawing.Size(46, 13)
        Me.Label229.TabIndex = 476
        Me.Label229.Text = "Moneda"
        '
        'Label230
        '
        Me.Label230.Location = New System.Drawing.Point(425, 192)
        Me.Label230.Name = "Label230"
        Me.Label230.Size = New System.Drawing.Size(305, 27)
        Me.Label230.TabIndex = 474
        Me.Label230.Text = "Cada vez que facture de contado este monto generar un cupón o ticket de sorteo"
        '
        'Label228
        '
        Me.Label228.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label228.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label228.Location = New System.Drawing.Point(425, 279)
        Me.Label228.Name = "Label228"
        Me.Label228.Size = New System.Drawing.Size(282, 63)
        Me.Label228.TabIndex = 473
        Me.Label228.Text = "Permite la creación de un cupón de sorteo o promoción despues de una venta superio" & _
    "r a un Monto Determinado (de no aplicar dejar en cero ambos campos)"
        '
        'Label227
        '
        Me.Label227.AutoSize = True
        Me.Label227.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label227.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label227.Location = New System.Drawing.Point(410, 169)
        Me.Label227.Name = "Label227"
        Me.Label227.Size = New System.Drawing.Size(218, 17)
        Me.Label227.TabIndex = 472
        Me.Label227.Text = "Promociones de Sorteo / Cupones"
        '
        'Label191
        '
        Me.Label191.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label191.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label191.Location = New System.Drawing.Point(425, 141)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(267, 19)
        Me.Label191.TabIndex = 471
        Me.Label191.Text = "Función disponible solo si utiliza operadores"
        '
        'Label189
        '
        Me.Label189.AutoSize = True
        Me.Label189.Location = New System.Drawing.Point(534, 117)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(163, 13)
        Me.Label189.TabIndex = 470
        Me.Label189.Text = "Saldo Máximo en Otras Monedas"
        '
        'txtmax2
        '
        Me.txtmax2.Enabled = False
        Me.txtmax2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmax2.Location = New System.Drawing.Point(428, 111)
        Me.txtmax2.MaxLength = 8
        Me.txtmax2.Name = "txtmax2"
        Me.txtmax2.Size = New System.Drawing.Size(100, 25)
        Me.txtmax2.TabIndex = 469
        Me.txtmax2.Text = "0"
        Me.txtmax2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(534, 86)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(173, 13)
        Me.Label51.TabIndex = 468
        Me.Label51.Text = "Saldo Máximo en Moneda Principal"
        '
        'txtmax1
        '
        Me.txtmax1.Enabled = False
        Me.txtmax1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmax1.Location = New System.Drawing.Point(428, 80)
        Me.txtmax1.MaxLength = 8
        Me.txtmax1.Name = "txtmax1"
        Me.txtmax1.Size = New System.Drawing.Size(100, 25)
        Me.txtmax1.TabIndex = 467
        Me.txtmax1.Text = "0"
        Me.txtmax1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label62.Location = New System.Drawing.Point(410, 37)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(135, 17)
        Me.Label62.TabIndex = 466
        Me.Label62.Text = "Emitir Alerta en Caja"
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.Location = New System.Drawing.Point(425, 59)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(267, 13)
        Me.Label190.TabIndex = 465
        Me.Label190.Text = "Llamar al superisor al superar el saldo en caja (efectivo)"
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label44.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label44.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Location = New System.Drawing.Point(3, 3)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(730, 20)
        Me.Label44.TabIndex = 317
        Me.Label44.Text = "Opciones de Estaciones y Operadores"
        '
        'TabPage17
        '
        Me.TabPage17.Controls.Add(Me.chkExigeRefPaysAll)
        Me.TabPage17.Controls.Add(Me.Label109)
        Me.TabPage17.Controls.Add(Me.Label43)
        Me.TabPage17.Controls.Add(Me.Label264)
        Me.TabPage17.Controls.Add(Me.Label263)
        Me.TabPage17.Controls.Add(Me.Label262)
        Me.TabPage17.Controls.Add(Me.Label260)
        Me.TabPage17.Controls.Add(Me.Label258)
        Me.TabPage17.Controls.Add(Me.Label255)
        Me.TabPage17.Controls.Add(Me.Label254)
        Me.TabPage17.Controls.Add(Me.Label252)
        Me.TabPage17.Controls.Add(Me.BtnMakeMedios)
        Me.TabPage17.Controls.Add(Me.Label253)
        Me.TabPage17.Controls.Add(Me.Label257)
        Me.TabPage17.Controls.Add(Me.Label259)
        Me.TabPage17.Controls.Add(Me.Label261)
        Me.TabPage17.Location = New System.Drawing.Point(4, 22)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage17.Size = New System.Drawing.Size(736, 436)
        Me.TabPage17.TabIndex = 15
        Me.TabPage17.Text = "Medios de Pago"
        Me.TabPage17.UseVisualStyleBackColor = True
        '
        'chkExigeRefPaysAll
        '
        Me.chkExigeRefPaysAll.AutoSize = True
        Me.chkExigeRefPaysAll.Enabled = False
        Me.chkExigeRefPaysAll.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkExigeRefPaysAll.Location = New System.Drawing.Point(303, 240)
        Me.chkExigeRefPaysAll.Name = "chkExigeRefPaysAll"
        Me.chkExigeRefPaysAll.Size = New System.Drawing.Size(289, 19)
        Me.chkExigeRefPaysAll.TabIndex = 438
        Me.chkExigeRefPaysAll.Text = "Exigir Números de Referencias en Medios de Pago"
        Me.chkExigeRefPaysAll.UseVisualStyleBackColor = True
        '
        'Label109
        '
        Me.Label109.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label109.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label109.Location = New System.Drawing.Point(32, 318)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(214, 23)
        Me.Label109.TabIndex = 437
        Me.Label109.Text = "Saldo a Favor"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label43.Location = New System.Drawing.Point(21, 274)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(336, 17)
        Me.Label43.TabIndex = 436
        Me.Label43.Text = "Categorías de Medios de Pagos - Propios del Sistema"
        '
        'Label264
        '
        Me.Label264.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label264.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
