Partial Class Setup
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Label264.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Label264.Location = New System.Drawing.Point(32, 240)
        Label264.Name = "Label264"
        Label264.Size = New System.Drawing.Size(214, 23)
        Label264.TabIndex = 435
        Label264.Text = "Apps"
        Label264.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label263
        '
        Label263.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Label263.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label263.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Label263.Location = New System.Drawing.Point(32, 291)
        Label263.Name = "Label263"
        Label263.Size = New System.Drawing.Size(214, 23)
        Label263.TabIndex = 434
        Label263.Text = "Crédito - Por cobrar"
        Label263.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label262
        '
        Label262.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Label262.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label262.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Label262.Location = New System.Drawing.Point(32, 215)
        Label262.Name = "Label262"
        Label262.Size = New System.Drawing.Size(214, 23)
        Label262.TabIndex = 433
        Label262.Text = "Pasarela de Pago Integrada"
        Label262.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label260
        '
        Label260.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Label260.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label260.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Label260.Location = New System.Drawing.Point(32, 190)
        Label260.Name = "Label260"
        Label260.Size = New System.Drawing.Size(214, 23)
        Label260.TabIndex = 432
        Label260.Text = "Documentos"
        Label260.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label258
        '
        Label258.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Label258.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label258.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Label258.Location = New System.Drawing.Point(32, 165)
        Label258.Name = "Label258"
        Label258.Size = New System.Drawing.Size(214, 23)
        Label258.TabIndex = 431
        Label258.Text = "Criptomonedas"
        Label258.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label255
        '
        Label255.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Label255.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label255.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Label255.Location = New System.Drawing.Point(32, 139)
        Label255.Name = "Label255"
        Label255.Size = New System.Drawing.Size(214, 23)
        Label255.TabIndex = 429
        Label255.Text = "Tarjetas Crédito"
        Label255.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label254
        '
        Label254.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Label254.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label254.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Label254.Location = New System.Drawing.Point(32, 114)
        Label254.Name = "Label254"
        Label254.Size = New System.Drawing.Size(214, 23)
        Label254.TabIndex = 428
        Label254.Text = "Tarjetas Debito"
        Label254.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label252
        '
        Label252.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Label252.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label252.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Label252.Location = New System.Drawing.Point(32, 89)
        Label252.Name = "Label252"
        Label252.Size = New System.Drawing.Size(214, 23)
        Label252.TabIndex = 427
        Label252.Text = "Bancos"
        Label252.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnMakeMedios
        '
        BtnMakeMedios.Enabled = False
        BtnMakeMedios.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        BtnMakeMedios.Location = New System.Drawing.Point(303, 64)
        BtnMakeMedios.Name = "BtnMakeMedios"
        BtnMakeMedios.Size = New System.Drawing.Size(273, 123)
        BtnMakeMedios.TabIndex = 426
        BtnMakeMedios.Text = "Crear o Editar Medios de Pagos"
        BtnMakeMedios.UseVisualStyleBackColor = True
        '
        'Label253
        '
        Label253.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Label253.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Label253.Location = New System.Drawing.Point(300, 195)
        Label253.Name = "Label253"
        Label253.Size = New System.Drawing.Size(366, 42)
        Label253.TabIndex = 424
        Label253.Text = "Módulo de configuración y personalziación de medios de pagos globales con funcion" & "es unicas por cada tipo y sección."
        '
        'Label257
        '
        Label257.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Label257.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label257.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Label257.Location = New System.Drawing.Point(32, 64)
        Label257.Name = "Label257"
        Label257.Size = New System.Drawing.Size(214, 23)
        Label257.TabIndex = 419
        Label257.Text = "Efectivo"
        Label257.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label259
        '
        Label259.AutoSize = True
        Label259.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label259.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Label259.Location = New System.Drawing.Point(21, 41)
        Label259.Name = "Label259"
        Label259.Size = New System.Drawing.Size(261, 17)
        Label259.TabIndex = 418
        Label259.Text = "Categorías de Medios de Pagos Editables"
        '
        'Label261
        '
        Label261.BackColor = System.Drawing.Color.DarkOliveGreen
        Label261.Dock = System.Windows.Forms.DockStyle.Top
        Label261.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Label261.ForeColor = System.Drawing.Color.White
        Label261.Location = New System.Drawing.Point(3, 3)
        Label261.Name = "Label261"
        Label261.Size = New System.Drawing.Size(730, 20)
        Label261.TabIndex = 406
        Label261.Text = "Medios de Cobro y Pago"
        '
        'TabPage16
        '
        TabPage16.Controls.Add(TabLocal)
        TabPage16.Location = New System.Drawing.Point(4, 22)
        TabPage16.Name = "TabPage16"
        TabPage16.Padding = New System.Windows.Forms.Padding(3)
        TabPage16.Size = New System.Drawing.Size(750, 468)
        TabPage16.TabIndex = 1
        TabPage16.Text = "Configuración Local - Este equipo"
        TabPage16.UseVisualStyleBackColor = True
        '
        'TabLocal
        '
        TabLocal.Controls.Add(TabPage10)
        TabLocal.Controls.Add(TabPage3)
        TabLocal.Controls.Add(TabPage4)
        TabLocal.Controls.Add(TabPage20)
        TabLocal.Controls.Add(TabPage14)
        TabLocal.Dock = System.Windows.Forms.DockStyle.Fill
        TabLocal.Location = New System.Drawing.Point(3, 3)
        TabLocal.Name = "TabLocal"
        TabLocal.SelectedIndex = 0
        TabLocal.Size = New System.Drawing.Size(744, 462)
        TabLocal.TabIndex = 0
        '
        'TabPage20
        '
        TabPage20.Controls.Add(pnloptnouse)
        TabPage20.Controls.Add(Label107)
        TabPage20.Location = New System.Drawing.Point(4, 22)
        TabPage20.Name = "TabPage20"
        TabPage20.Padding = New System.Windows.Forms.Padding(3)
        TabPage20.Size = New System.Drawing.Size(736, 436)
        TabPage20.TabIndex = 13
        TabPage20.Text = "Accesos"
        TabPage20.UseVisualStyleBackColor = True
        '
        'pnloptnouse
        '
        pnloptnouse.AutoScroll = True
        pnloptnouse.Controls.Add(chlFormProvee)
        pnloptnouse.Controls.Add(chlPedTineVirt)
        pnloptnouse.Controls.Add(Chl63e)
        pnloptnouse.Controls.Add(Chl51e)
        pnloptnouse.Controls.Add(chl50e)
        pnloptnouse.Controls.Add(Label212)
        pnloptnouse.Controls.Add(Label211)
        pnloptnouse.Controls.Add(Label210)
        pnloptnouse.Controls.Add(Label209)
        pnloptnouse.Controls.Add(Label208)
        pnloptnouse.Controls.Add(Label207)
        pnloptnouse.Controls.Add(chl63)
        pnloptnouse.Controls.Add(chl62)
        pnloptnouse.Controls.Add(chl61)
        pnloptnouse.Controls.Add(chl59)
        pnloptnouse.Controls.Add(chl58)
        pnloptnouse.Controls.Add(chl60)
        pnloptnouse.Controls.Add(chl57)
        pnloptnouse.Controls.Add(chl56)
        pnloptnouse.Controls.Add(chl55)
        pnloptnouse.Controls.Add(chl53)
        pnloptnouse.Controls.Add(chl52)
        pnloptnouse.Controls.Add(chl54)
        pnloptnouse.Controls.Add(chl51)
        pnloptnouse.Controls.Add(chl46)
        pnloptnouse.Controls.Add(chl45)
        pnloptnouse.Controls.Add(chl44)
        pnloptnouse.Controls.Add(chl43)
        pnloptnouse.Controls.Add(chl42)
        pnloptnouse.Controls.Add(chl41)
        pnloptnouse.Controls.Add(chl40)
        pnloptnouse.Controls.Add(chl39)
        pnloptnouse.Controls.Add(chl38)
        pnloptnouse.Controls.Add(chl37)
        pnloptnouse.Controls.Add(chl36)
        pnloptnouse.Controls.Add(chl35)
        pnloptnouse.Controls.Add(chl34)
        pnloptnouse.Controls.Add(chl33)
        pnloptnouse.Controls.Add(chl32)
        pnloptnouse.Controls.Add(chl31)
        pnloptnouse.Controls.Add(chl30)
        pnloptnouse.Controls.Add(chl29)
        pnloptnouse.Controls.Add(chl28)
        pnloptnouse.Controls.Add(chl27)
        pnloptnouse.Controls.Add(chl26)
        pnloptnouse.Controls.Add(chl25)
        pnloptnouse.Controls.Add(chl24)
        pnloptnouse.Controls.Add(chl23)
        pnloptnouse.Controls.Add(chl22)
        pnloptnouse.Controls.Add(chl21)
        pnloptnouse.Controls.Add(chl20)
        pnloptnouse.Controls.Add(chl19)
        pnloptnouse.Controls.Add(chl49)
        pnloptnouse.Controls.Add(chl48)
        pnloptnouse.Controls.Add(Label206)
        pnloptnouse.Controls.Add(chl50)
        pnloptnouse.Controls.Add(chl47)
        pnloptnouse.Controls.Add(Label205)
        pnloptnouse.Controls.Add(chl18)
        pnloptnouse.Controls.Add(chl17)
        pnloptnouse.Controls.Add(Label204)
        pnloptnouse.Controls.Add(chl16)
        pnloptnouse.Controls.Add(chl15)
        pnloptnouse.Controls.Add(Label203)
        pnloptnouse.Controls.Add(chl14)
        pnloptnouse.Controls.Add(chl13)
        pnloptnouse.Controls.Add(chl12)
        pnloptnouse.Controls.Add(Label202)
        pnloptnouse.Controls.Add(chl11)
        pnloptnouse.Controls.Add(chl10)
        pnloptnouse.Controls.Add(chl9)
        pnloptnouse.Controls.Add(chl8)
        pnloptnouse.Controls.Add(chl7)
        pnloptnouse.Controls.Add(chl6)
        pnloptnouse.Controls.Add(chl5)
        pnloptnouse.Controls.Add(Label201)
        pnloptnouse.Controls.Add(chl4)
        pnloptnouse.Controls.Add(chl3)
        pnloptnouse.Controls.Add(chl2)
        pnloptnouse.Controls.Add(chl1)
        pnloptnouse.Controls.Add(Label200)
        pnloptnouse.Dock = System.Windows.Forms.DockStyle.Fill
        pnloptnouse.Enabled = False
        pnloptnouse.Location = New System.Drawing.Point(3, 23)
        pnloptnouse.Name = "pnloptnouse"
        pnloptnouse.Size = New System.Drawing.Size(730, 410)
        pnloptnouse.TabIndex = 334
        '
        'chlFormProvee
        '
        chlFormProvee.AutoSize = True
        chlFormProvee.Checked = True
        chlFormProvee.CheckState = System.Windows.Forms.CheckState.Checked
        chlFormProvee.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chlFormProvee.Location = New System.Drawing.Point(518, 624)
        chlFormProvee.Name = "chlFormProvee"
        chlFormProvee.Size = New System.Drawing.Size(157, 19)
        chlFormProvee.TabIndex = 401
        chlFormProvee.Text = "Formulario de Proveedor"
        chlFormProvee.UseVisualStyleBackColor = True
        '
        'chlPedTineVirt
        '
        chlPedTineVirt.AutoSize = True
        chlPedTineVirt.Checked = True
        chlPedTineVirt.CheckState = System.Windows.Forms.CheckState.Checked
        chlPedTineVirt.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chlPedTineVirt.Location = New System.Drawing.Point(268, 129)
        chlPedTineVirt.Name = "chlPedTineVirt"
        chlPedTineVirt.Size = New System.Drawing.Size(160, 19)
        chlPedTineVirt.TabIndex = 400
        chlPedTineVirt.Text = "Pedidos en Tienda Virtual"
        chlPedTineVirt.UseVisualStyleBackColor = True
        '
        'Chl63e
        '
        Chl63e.AutoSize = True
        Chl63e.Checked = True
        Chl63e.CheckState = System.Windows.Forms.CheckState.Checked
        Chl63e.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Chl63e.Location = New System.Drawing.Point(267, 624)
        Chl63e.Name = "Chl63e"
        Chl63e.Size = New System.Drawing.Size(82, 19)
        Chl63e.TabIndex = 399
        Chl63e.Text = "Auto Pago"
        Chl63e.UseVisualStyleBackColor = True
        '
        'Chl51e
        '
        Chl51e.AutoSize = True
        Chl51e.Checked = True
        Chl51e.CheckState = System.Windows.Forms.CheckState.Checked
        Chl51e.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Chl51e.Location = New System.Drawing.Point(518, 500)
        Chl51e.Name = "Chl51e"
        Chl51e.Size = New System.Drawing.Size(126, 19)
        Chl51e.TabIndex = 398
        Chl51e.Text = "Reporte de Egresos"
        Chl51e.UseVisualStyleBackColor = True
        '
        'chl50e
        '
        chl50e.AutoSize = True
        chl50e.Checked = True
        chl50e.CheckState = System.Windows.Forms.CheckState.Checked
        chl50e.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl50e.Location = New System.Drawing.Point(267, 500)
        chl50e.Name = "chl50e"
        chl50e.Size = New System.Drawing.Size(125, 19)
        chl50e.TabIndex = 397
        chl50e.Text = "Reporte Financiero"
        chl50e.UseVisualStyleBackColor = True
        '
        'Label212
        '
        Label212.BackColor = System.Drawing.Color.Gray
        Label212.Location = New System.Drawing.Point(14, 520)
        Label212.Name = "Label212"
        Label212.Size = New System.Drawing.Size(680, 2)
        Label212.TabIndex = 396
        '
        'Label211
        '
        Label211.BackColor = System.Drawing.Color.Gray
        Label211.Location = New System.Drawing.Point(14, 457)
        Label211.Name = "Label211"
        Label211.Size = New System.Drawing.Size(680, 2)
        Label211.TabIndex = 395
        '
        'Label210
        '
        Label210.BackColor = System.Drawing.Color.Gray
        Label210.Location = New System.Drawing.Point(14, 233)
        Label210.Name = "Label210"
        Label210.Size = New System.Drawing.Size(680, 2)
        Label210.TabIndex = 394
        '
        'Label209
        '
        Label209.BackColor = System.Drawing.Color.Gray
        Label209.Location = New System.Drawing.Point(14, 191)
        Label209.Name = "Label209"
        Label209.Size = New System.Drawing.Size(680, 2)
        Label209.TabIndex = 393
        '
        'Label208
        '
        Label208.BackColor = System.Drawing.Color.Gray
        Label208.Location = New System.Drawing.Point(14, 149)
        Label208.Name = "Label208"
        Label208.Size = New System.Drawing.Size(680, 2)
        Label208.TabIndex = 392
        '
        'Label207
        '
        Label207.BackColor = System.Drawing.Color.Gray
        Label207.Location = New System.Drawing.Point(12, 64)
        Label207.Name = "Label207"
        Label207.Size = New System.Drawing.Size(680, 2)
        Label207.TabIndex = 391
        '
        'chl63
        '
        chl63.AutoSize = True
        chl63.Checked = True
        chl63.CheckState = System.Windows.Forms.CheckState.Checked
        chl63.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl63.Location = New System.Drawing.Point(29, 624)
        chl63.Name = "chl63"
        chl63.Size = New System.Drawing.Size(134, 19)
        chl63.TabIndex = 390
        chl63.Text = "Funciones Merchant"
        chl63.UseVisualStyleBackColor = True
        '
        'chl62
        '
        chl62.AutoSize = True
        chl62.Checked = True
        chl62.CheckState = System.Windows.Forms.CheckState.Checked
        chl62.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl62.Location = New System.Drawing.Point(518, 604)
        chl62.Name = "chl62"
        chl62.Size = New System.Drawing.Size(140, 19)
        chl62.TabIndex = 389
        chl62.Text = "Configuración B-Paid"
        chl62.UseVisualStyleBackColor = True
        '
        'chl61
        '
        chl61.AutoSize = True
        chl61.Checked = True
        chl61.CheckState = System.Windows.Forms.CheckState.Checked
        chl61.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl61.Location = New System.Drawing.Point(268, 604)
        chl61.Name = "chl61"
        chl61.Size = New System.Drawing.Size(134, 19)
        chl61.TabIndex = 388
        chl61.Text = "Otras integraciones"
        chl61.UseVisualStyleBackColor = True
        '
        'chl59
        '
        chl59.AutoSize = True
        chl59.Checked = True
        chl59.CheckState = System.Windows.Forms.CheckState.Checked
        chl59.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl59.Location = New System.Drawing.Point(518, 584)
        chl59.Name = "chl59"
        chl59.Size = New System.Drawing.Size(120, 19)
        chl59.TabIndex = 387
        chl59.Text = "Lista de despacho"
        chl59.UseVisualStyleBackColor = True
        '
        'chl58
        '
        chl58.AutoSize = True
        chl58.Checked = True
        chl58.CheckState = System.Windows.Forms.CheckState.Checked
        chl58.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl58.Location = New System.Drawing.Point(268, 584)
        chl58.Name = "chl58"
        chl58.Size = New System.Drawing.Size(148, 19)
        chl58.TabIndex = 386
        chl58.Text = "Publicidad por pantalla"
        chl58.UseVisualStyleBackColor = True
        '
        'chl60
        '
        chl60.AutoSize = True
        chl60.Checked = True
        chl60.CheckState = System.Windows.Forms.CheckState.Checked
        chl60.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl60.Location = New System.Drawing.Point(29, 604)
        chl60.Name = "chl60"
        chl60.Size = New System.Drawing.Size(147, 19)
        chl60.TabIndex = 385
        chl60.Text = "Cupones de descuento"
        chl60.UseVisualStyleBackColor = True
        '
        'chl57
        '
        chl57.AutoSize = True
        chl57.Checked = True
        chl57.CheckState = System.Windows.Forms.CheckState.Checked
        chl57.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl57.Location = New System.Drawing.Point(29, 584)
        chl57.Name = "chl57"
        chl57.Size = New System.Drawing.Size(148, 19)
        chl57.TabIndex = 384
        chl57.Text = "Notificaciones y alertas"
        chl57.UseVisualStyleBackColor = True
        '
        'chl56
        '
        chl56.AutoSize = True
        chl56.Checked = True
        chl56.CheckState = System.Windows.Forms.CheckState.Checked
        chl56.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl56.Location = New System.Drawing.Point(518, 564)
        chl56.Name = "chl56"
        chl56.Size = New System.Drawing.Size(131, 19)
        chl56.TabIndex = 383
        chl56.Text = "Colocar recodatorio"
        chl56.UseVisualStyleBackColor = True
        '
        'chl55
        '
        chl55.AutoSize = True
        chl55.Checked = True
        chl55.CheckState = System.Windows.Forms.CheckState.Checked
        chl55.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl55.Location = New System.Drawing.Point(268, 564)
        chl55.Name = "chl55"
        chl55.Size = New System.Drawing.Size(183, 19)
        chl55.TabIndex = 382
        chl55.Text = "Etiquetas de Código de barras"
        chl55.UseVisualStyleBackColor = True
        '
        'chl53
        '
        chl53.AutoSize = True
        chl53.Checked = True
        chl53.CheckState = System.Windows.Forms.CheckState.Checked
        chl53.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl53.Location = New System.Drawing.Point(518, 544)
        chl53.Name = "chl53"
        chl53.Size = New System.Drawing.Size(142, 19)
        chl53.TabIndex = 381
        chl53.Text = "Consulta de precios ..."
        chl53.UseVisualStyleBackColor = True
        '
        'chl52
        '
        chl52.AutoSize = True
        chl52.Checked = True
        chl52.CheckState = System.Windows.Forms.CheckState.Checked
        chl52.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl52.Location = New System.Drawing.Point(268, 544)
        chl52.Name = "chl52"
        chl52.Size = New System.Drawing.Size(117, 19)
        chl52.TabIndex = 380
        chl52.Text = "Bancos y cuentas"
        chl52.UseVisualStyleBackColor = True
        '
        'chl54
        '
        chl54.AutoSize = True
        chl54.Checked = True
        chl54.CheckState = System.Windows.Forms.CheckState.Checked
        chl54.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl54.Location = New System.Drawing.Point(29, 564)
        chl54.Name = "chl54"
        chl54.Size = New System.Drawing.Size(95, 19)
        chl54.TabIndex = 379
        chl54.Text = "Enviar correo"
        chl54.UseVisualStyleBackColor = True
        '
        'chl51
        '
        chl51.AutoSize = True
        chl51.Checked = True
        chl51.CheckState = System.Windows.Forms.CheckState.Checked
        chl51.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl51.Location = New System.Drawing.Point(29, 544)
        chl51.Name = "chl51"
        chl51.Size = New System.Drawing.Size(89, 19)
        chl51.TabIndex = 378
        chl51.Text = "Calculadora"
        chl51.UseVisualStyleBackColor = True
        '
        'chl46
        '
        chl46.AutoSize = True
        chl46.Checked = True
        chl46.CheckState = System.Windows.Forms.CheckState.Checked
        chl46.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl46.Location = New System.Drawing.Point(518, 437)
        chl46.Name = "chl46"
        chl46.Size = New System.Drawing.Size(147, 19)
        chl46.TabIndex = 377
        chl46.Text = "Enviar datos a balanzas"
        chl46.UseVisualStyleBackColor = True
        '
        'chl45
        '
        chl45.AutoSize = True
        chl45.Checked = True
        chl45.CheckState = System.Windows.Forms.CheckState.Checked
        chl45.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl45.Location = New System.Drawing.Point(268, 437)
        chl45.Name = "chl45"
        chl45.Size = New System.Drawing.Size(98, 19)
        chl45.TabIndex = 376
        chl45.Text = "Tienda virtual"
        chl45.UseVisualStyleBackColor = True
        '
        'chl44
        '
        chl44.AutoSize = True
        chl44.Checked = True
        chl44.CheckState = System.Windows.Forms.CheckState.Checked
        chl44.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl44.Location = New System.Drawing.Point(29, 437)
        chl44.Name = "chl44"
        chl44.Size = New System.Drawing.Size(146, 19)
        chl44.TabIndex = 375
        chl44.Text = "Definir Tasa de cambio"
        chl44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        chl44.UseVisualStyleBackColor = True
        '
        'chl43
        '
        chl43.AutoSize = True
        chl43.Checked = True
        chl43.CheckState = System.Windows.Forms.CheckState.Checked
        chl43.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl43.Location = New System.Drawing.Point(518, 417)
        chl43.Name = "chl43"
        chl43.Size = New System.Drawing.Size(156, 19)
        chl43.TabIndex = 374
        chl43.Text = "Importar base de datos..."
        chl43.UseVisualStyleBackColor = True
        '
        'chl42
        '
        chl42.AutoSize = True
        chl42.Checked = True
        chl42.CheckState = System.Windows.Forms.CheckState.Checked
        chl42.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl42.Location = New System.Drawing.Point(268, 417)
        chl42.Name = "chl42"
        chl42.Size = New System.Drawing.Size(164, 19)
        chl42.TabIndex = 373
        chl42.Text = "Funciones avanzadas bas.."
        chl42.UseVisualStyleBackColor = True
        '
        'chl41
        '
        chl41.AutoSize = True
        chl41.Checked = True
        chl41.CheckState = System.Windows.Forms.CheckState.Checked
        chl41.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl41.Location = New System.Drawing.Point(29, 417)
        chl41.Name = "chl41"
        chl41.Size = New System.Drawing.Size(121, 19)
        chl41.TabIndex = 372
        chl41.Text = "Datos del Servidor"
        chl41.UseVisualStyleBackColor = True
        '
        'chl40
        '
        chl40.AutoSize = True
        chl40.Checked = True
        chl40.CheckState = System.Windows.Forms.CheckState.Checked
        chl40.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl40.Location = New System.Drawing.Point(518, 397)
        chl40.Name = "chl40"
        chl40.Size = New System.Drawing.Size(129, 19)
        chl40.TabIndex = 371
        chl40.Text = "Copia de Seguridad"
        chl40.UseVisualStyleBackColor = True
        '
        'chl39
        '
        chl39.AutoSize = True
        chl39.Checked = True
        chl39.CheckState = System.Windows.Forms.CheckState.Checked
        chl39.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl39.Location = New System.Drawing.Point(268, 397)
        chl39.Name = "chl39"
        chl39.Size = New System.Drawing.Size(81, 19)
        chl39.TabIndex = 370
        chl39.Text = "Sucursales"
        chl39.UseVisualStyleBackColor = True
        '
        'chl38
        '
        chl38.AutoSize = True
        chl38.Checked = True
        chl38.CheckState = System.Windows.Forms.CheckState.Checked
        chl38.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl38.Location = New System.Drawing.Point(29, 397)
        chl38.Name = "chl38"
        chl38.Size = New System.Drawing.Size(145, 19)
        chl38.TabIndex = 369
        chl38.Text = "Selección de empresas"
        chl38.UseVisualStyleBackColor = True
        '
        'chl37
        '
        chl37.AutoSize = True
        chl37.Checked = True
        chl37.CheckState = System.Windows.Forms.CheckState.Checked
        chl37.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl37.Location = New System.Drawing.Point(518, 377)
        chl37.Name = "chl37"
        chl37.Size = New System.Drawing.Size(71, 19)
        chl37.TabIndex = 368
        chl37.Text = "Usuarios"
        chl37.UseVisualStyleBackColor = True
        '
        'chl36
        '
        chl36.AutoSize = True
        chl36.Checked = True
        chl36.CheckState = System.Windows.Forms.CheckState.Checked
        chl36.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl36.Location = New System.Drawing.Point(268, 377)
        chl36.Name = "chl36"
        chl36.Size = New System.Drawing.Size(58, 19)
        chl36.TabIndex = 367
        chl36.Text = "Libros"
        chl36.UseVisualStyleBackColor = True
        '
        'chl35
        '
        chl35.AutoSize = True
        chl35.Checked = True
        chl35.CheckState = System.Windows.Forms.CheckState.Checked
        chl35.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl35.Location = New System.Drawing.Point(29, 377)
        chl35.Name = "chl35"
        chl35.Size = New System.Drawing.Size(95, 19)
        chl35.TabIndex = 366
        chl35.Text = "Retenciones"
        chl35.UseVisualStyleBackColor = True
        '
        'chl34
        '
        chl34.AutoSize = True
        chl34.Checked = True
        chl34.CheckState = System.Windows.Forms.CheckState.Checked
        chl34.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl34.Location = New System.Drawing.Point(518, 357)
        chl34.Name = "chl34"
        chl34.Size = New System.Drawing.Size(84, 19)
        chl34.TabIndex = 365
        chl34.Text = "Empleados"
        chl34.UseVisualStyleBackColor = True
        '
        'chl33
        '
        chl33.AutoSize = True
        chl33.Checked = True
        chl33.CheckState = System.Windows.Forms.CheckState.Checked
        chl33.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl33.Location = New System.Drawing.Point(268, 357)
        chl33.Name = "chl33"
        chl33.Size = New System.Drawing.Size(87, 19)
        chl33.TabIndex = 364
        chl33.Text = "Vendedores"
        chl33.UseVisualStyleBackColor = True
        '
        'chl32
        '
        chl32.AutoSize = True
        chl32.Checked = True
        chl32.CheckState = System.Windows.Forms.CheckState.Checked
        chl32.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl32.Location = New System.Drawing.Point(29, 357)
        chl32.Name = "chl32"
        chl32.Size = New System.Drawing.Size(91, 19)
        chl32.TabIndex = 363
        chl32.Text = "Proveedores"
        chl32.UseVisualStyleBackColor = True
        '
        'chl31
        '
        chl31.AutoSize = True
        chl31.Checked = True
        chl31.CheckState = System.Windows.Forms.CheckState.Checked
        chl31.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl31.Location = New System.Drawing.Point(518, 337)
        chl31.Name = "chl31"
        chl31.Size = New System.Drawing.Size(129, 19)
        chl31.TabIndex = 362
        chl31.Text = "Equipo y mobiliario"
        chl31.UseVisualStyleBackColor = True
        '
        'chl30
        '
        chl30.AutoSize = True
        chl30.Checked = True
        chl30.CheckState = System.Windows.Forms.CheckState.Checked
        chl30.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl30.Location = New System.Drawing.Point(268, 337)
        chl30.Name = "chl30"
        chl30.Size = New System.Drawing.Size(130, 19)
        chl30.TabIndex = 361
        chl30.Text = "Ordenes de Servicio"
        chl30.UseVisualStyleBackColor = True
        '
        'chl29
        '
        chl29.AutoSize = True
        chl29.Checked = True
        chl29.CheckState = System.Windows.Forms.CheckState.Checked
        chl29.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl29.Location = New System.Drawing.Point(29, 337)
        chl29.Name = "chl29"
        chl29.Size = New System.Drawing.Size(181, 19)
        chl29.TabIndex = 360
        chl29.Text = "Compra de Gastos y Servicios"
        chl29.UseVisualStyleBackColor = True
        '
        'chl28
        '
        chl28.AutoSize = True
        chl28.Checked = True
        chl28.CheckState = System.Windows.Forms.CheckState.Checked
        chl28.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl28.Location = New System.Drawing.Point(518, 317)
        chl28.Name = "chl28"
        chl28.Size = New System.Drawing.Size(143, 19)
        chl28.TabIndex = 359
        chl28.Text = "Inventario de servicios"
        chl28.UseVisualStyleBackColor = True
        '
        'chl27
        '
        chl27.AutoSize = True
        chl27.Checked = True
        chl27.CheckState = System.Windows.Forms.CheckState.Checked
        chl27.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl27.Location = New System.Drawing.Point(268, 317)
        chl27.Name = "chl27"
        chl27.Size = New System.Drawing.Size(153, 19)
        chl27.TabIndex = 358
        chl27.Text = "Procesos de producción"
        chl27.UseVisualStyleBackColor = True
        '
        'chl26
        '
        chl26.AutoSize = True
        chl26.Checked = True
        chl26.CheckState = System.Windows.Forms.CheckState.Checked
        chl26.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl26.Location = New System.Drawing.Point(29, 317)
        chl26.Name = "chl26"
        chl26.Size = New System.Drawing.Size(130, 19)
        chl26.TabIndex = 357
        chl26.Text = "Trasladar productos"
        chl26.UseVisualStyleBackColor = True
        '
        'chl25
        '
        chl25.AutoSize = True
        chl25.Checked = True
        chl25.CheckState = System.Windows.Forms.CheckState.Checked
        chl25.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl25.Location = New System.Drawing.Point(518, 297)
        chl25.Name = "chl25"
        chl25.Size = New System.Drawing.Size(120, 19)
        chl25.TabIndex = 356
        chl25.Text = "Ajustar productos"
        chl25.UseVisualStyleBackColor = True
        '
        'chl24
        '
        chl24.AutoSize = True
        chl24.Checked = True
        chl24.CheckState = System.Windows.Forms.CheckState.Checked
        chl24.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl24.Location = New System.Drawing.Point(268, 297)
        chl24.Name = "chl24"
        chl24.Size = New System.Drawing.Size(155, 19)
        chl24.TabIndex = 355
        chl24.Text = "Recepción de mercancia"
        chl24.UseVisualStyleBackColor = True
        '
        'chl23
        '
        chl23.AutoSize = True
        chl23.Checked = True
        chl23.CheckState = System.Windows.Forms.CheckState.Checked
        chl23.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl23.Location = New System.Drawing.Point(29, 297)
        chl23.Name = "chl23"
        chl23.Size = New System.Drawing.Size(119, 19)
        chl23.TabIndex = 354
        chl23.Text = "Orden de compra"
        chl23.UseVisualStyleBackColor = True
        '
        'chl22
        '
        chl22.AutoSize = True
        chl22.Checked = True
        chl22.CheckState = System.Windows.Forms.CheckState.Checked
        chl22.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl22.Location = New System.Drawing.Point(518, 277)
        chl22.Name = "chl22"
        chl22.Size = New System.Drawing.Size(74, 19)
        chl22.TabIndex = 353
        chl22.Text = "Compras"
        chl22.UseVisualStyleBackColor = True
        '
        'chl21
        '
        chl21.AutoSize = True
        chl21.Checked = True
        chl21.CheckState = System.Windows.Forms.CheckState.Checked
        chl21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl21.Location = New System.Drawing.Point(268, 277)
        chl21.Name = "chl21"
        chl21.Size = New System.Drawing.Size(152, 19)
        chl21.TabIndex = 352
        chl21.Text = "Inventario de productos"
        chl21.UseVisualStyleBackColor = True
        '
        'chl20
        '
        chl20.AutoSize = True
        chl20.Checked = True
        chl20.CheckState = System.Windows.Forms.CheckState.Checked
        chl20.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl20.Location = New System.Drawing.Point(29, 277)
        chl20.Name = "chl20"
        chl20.Size = New System.Drawing.Size(157, 19)
        chl20.TabIndex = 351
        chl20.Text = "Departamentos y Marcas"
        chl20.UseVisualStyleBackColor = True
        '
        'chl19
        '
        chl19.AutoSize = True
        chl19.Checked = True
        chl19.CheckState = System.Windows.Forms.CheckState.Checked
        chl19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl19.Location = New System.Drawing.Point(518, 257)
        chl19.Name = "chl19"
        chl19.Size = New System.Drawing.Size(144, 19)
        chl19.TabIndex = 350
        chl19.Text = "Productos y Servicios"
        chl19.UseVisualStyleBackColor = True
        '
        'chl49
        '
        chl49.AutoSize = True
        chl49.Checked = True
        chl49.CheckState = System.Windows.Forms.CheckState.Checked
        chl49.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl49.Location = New System.Drawing.Point(518, 480)
        chl49.Name = "chl49"
        chl49.Size = New System.Drawing.Size(156, 19)
        chl49.TabIndex = 349
        chl49.Text = "Reportes administrativos"
        chl49.UseVisualStyleBackColor = True
        '
        'chl48
        '
        chl48.AutoSize = True
        chl48.Checked = True
        chl48.CheckState = System.Windows.Forms.CheckState.Checked
        chl48.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl48.Location = New System.Drawing.Point(268, 480)
        chl48.Name = "chl48"
        chl48.Size = New System.Drawing.Size(128, 19)
        chl48.TabIndex = 348
        chl48.Text = "Reportes Históricos"
        chl48.UseVisualStyleBackColor = True
        '
        'Label206
        '
        Label206.AutoSize = True
        Label206.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label206.ForeColor = System.Drawing.Color.Gray
        Label206.Location = New System.Drawing.Point(9, 524)
        Label206.Name = "Label206"
        Label206.Size = New System.Drawing.Size(83, 17)
        Label206.TabIndex = 347
        Label206.Text = "Miscelaneos"
        '
        'chl50
        '
        chl50.AutoSize = True
        chl50.Checked = True
        chl50.CheckState = System.Windows.Forms.CheckState.Checked
        chl50.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl50.Location = New System.Drawing.Point(29, 500)
        chl50.Name = "chl50"
        chl50.Size = New System.Drawing.Size(135, 19)
        chl50.TabIndex = 346
        chl50.Text = "Reporte consolidado"
        chl50.UseVisualStyleBackColor = True
        '
        'chl47
        '
        chl47.AutoSize = True
        chl47.Checked = True
        chl47.CheckState = System.Windows.Forms.CheckState.Checked
        chl47.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl47.Location = New System.Drawing.Point(29, 480)
        chl47.Name = "chl47"
        chl47.Size = New System.Drawing.Size(154, 19)
        chl47.TabIndex = 345
        chl47.Text = "Reporte de Documentos"
        chl47.UseVisualStyleBackColor = True
        '
        'Label205
        '
        Label205.AutoSize = True
        Label205.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label205.ForeColor = System.Drawing.Color.Gray
        Label205.Location = New System.Drawing.Point(9, 460)
        Label205.Name = "Label205"
        Label205.Size = New System.Drawing.Size(62, 17)
        Label205.TabIndex = 344
        Label205.Text = "Reportes"
        '
        'chl18
        '
        chl18.AutoSize = True
        chl18.Checked = True
        chl18.CheckState = System.Windows.Forms.CheckState.Checked
        chl18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl18.Location = New System.Drawing.Point(268, 257)
        chl18.Name = "chl18"
        chl18.Size = New System.Drawing.Size(155, 19)
        chl18.TabIndex = 343
        chl18.Text = "Consola de Impresoras .."
        chl18.UseVisualStyleBackColor = True
        '
        'chl17
        '
        chl17.AutoSize = True
        chl17.Checked = True
        chl17.CheckState = System.Windows.Forms.CheckState.Checked
        chl17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl17.Location = New System.Drawing.Point(29, 257)
        chl17.Name = "chl17"
        chl17.Size = New System.Drawing.Size(68, 19)
        chl17.TabIndex = 342
        chl17.Text = "Clientes"
        chl17.UseVisualStyleBackColor = True
        '
        'Label204
        '
        Label204.AutoSize = True
        Label204.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label204.ForeColor = System.Drawing.Color.Gray
        Label204.Location = New System.Drawing.Point(9, 237)
        Label204.Name = "Label204"
        Label204.Size = New System.Drawing.Size(74, 17)
        Label204.TabIndex = 341
        Label204.Text = "Avanzados"
        '
        'chl16
        '
        chl16.AutoSize = True
        chl16.Checked = True
        chl16.CheckState = System.Windows.Forms.CheckState.Checked
        chl16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl16.Location = New System.Drawing.Point(268, 213)
        chl16.Name = "chl16"
        chl16.Size = New System.Drawing.Size(97, 19)
        chl16.TabIndex = 340
        chl16.Text = "Proveedores"
        chl16.UseVisualStyleBackColor = True
        '
        'chl15
        '
        chl15.AutoSize = True
        chl15.Checked = True
        chl15.CheckState = System.Windows.Forms.CheckState.Checked
        chl15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl15.Location = New System.Drawing.Point(29, 213)
        chl15.Name = "chl15"
        chl15.Size = New System.Drawing.Size(70, 19)
        chl15.TabIndex = 339
        chl15.Text = "Clientes"
        chl15.UseVisualStyleBackColor = True
        '
        'Label203
        '
        Label203.AutoSize = True
        Label203.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label203.ForeColor = System.Drawing.Color.Gray
        Label203.Location = New System.Drawing.Point(9, 193)
        Label203.Name = "Label203"
        Label203.Size = New System.Drawing.Size(57, 17)
        Label203.TabIndex = 338
        Label203.Text = "Cuentas"
        '
        'chl14
        '
        chl14.AutoSize = True
        chl14.Checked = True
        chl14.CheckState = System.Windows.Forms.CheckState.Checked
        chl14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl14.Location = New System.Drawing.Point(518, 171)
        chl14.Name = "chl14"
        chl14.Size = New System.Drawing.Size(68, 19)
        chl14.TabIndex = 337
        chl14.Text = "Clientes"
        chl14.UseVisualStyleBackColor = True
        '
        'chl13
        '
        chl13.AutoSize = True
        chl13.Checked = True
        chl13.CheckState = System.Windows.Forms.CheckState.Checked
        chl13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl13.Location = New System.Drawing.Point(268, 171)
        chl13.Name = "chl13"
        chl13.Size = New System.Drawing.Size(72, 19)
        chl13.TabIndex = 336
        chl13.Text = "Servicios"
        chl13.UseVisualStyleBackColor = True
        '
        'chl12
        '
        chl12.AutoSize = True
        chl12.Checked = True
        chl12.CheckState = System.Windows.Forms.CheckState.Checked
        chl12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl12.Location = New System.Drawing.Point(29, 171)
        chl12.Name = "chl12"
        chl12.Size = New System.Drawing.Size(80, 19)
        chl12.TabIndex = 335
        chl12.Text = "Productos"
        chl12.UseVisualStyleBackColor = True
        '
        'Label202
        '
        Label202.AutoSize = True
        Label202.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label202.ForeColor = System.Drawing.Color.Gray
        Label202.Location = New System.Drawing.Point(9, 151)
        Label202.Name = "Label202"
        Label202.Size = New System.Drawing.Size(68, 17)
        Label202.TabIndex = 334
        Label202.Text = "Busqueda"
        '
        'chl11
        '
        chl11.AutoSize = True
        chl11.Checked = True
        chl11.CheckState = System.Windows.Forms.CheckState.Checked
        chl11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl11.Location = New System.Drawing.Point(29, 129)
        chl11.Name = "chl11"
        chl11.Size = New System.Drawing.Size(97, 19)
        chl11.TabIndex = 333
        chl11.Text = "Devoluciones" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        chl11.UseVisualStyleBackColor = True
        '
        'chl10
        '
        chl10.AutoSize = True
        chl10.Checked = True
        chl10.CheckState = System.Windows.Forms.CheckState.Checked
        chl10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl10.Location = New System.Drawing.Point(518, 109)
        chl10.Name = "chl10"
        chl10.Size = New System.Drawing.Size(110, 19)
        chl10.TabIndex = 332
        chl10.Text = "Consignaciones"
        chl10.UseVisualStyleBackColor = True
        '
        'chl9
        '
        chl9.AutoSize = True
        chl9.Checked = True
        chl9.CheckState = System.Windows.Forms.CheckState.Checked
        chl9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl9.Location = New System.Drawing.Point(268, 109)
        chl9.Name = "chl9"
        chl9.Size = New System.Drawing.Size(173, 19)
        chl9.TabIndex = 331
        chl9.Text = "Presupuestos y cotizaciones"
        chl9.UseVisualStyleBackColor = True
        '
        'chl8
        '
        chl8.AutoSize = True
        chl8.Checked = True
        chl8.CheckState = System.Windows.Forms.CheckState.Checked
        chl8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl8.Location = New System.Drawing.Point(29, 109)
        chl8.Name = "chl8"
        chl8.Size = New System.Drawing.Size(159, 19)
        chl8.TabIndex = 330
        chl8.Text = "Documentos por facturar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        chl8.UseVisualStyleBackColor = True
        '
        'chl7
        '
        chl7.AutoSize = True
        chl7.Checked = True
        chl7.CheckState = System.Windows.Forms.CheckState.Checked
        chl7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl7.Location = New System.Drawing.Point(518, 89)
        chl7.Name = "chl7"
        chl7.Size = New System.Drawing.Size(68, 19)
        chl7.TabIndex = 329
        chl7.Text = "Pedidos"
        chl7.UseVisualStyleBackColor = True
        '
        'chl6
        '
        chl6.AutoSize = True
        chl6.Checked = True
        chl6.CheckState = System.Windows.Forms.CheckState.Checked
        chl6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl6.Location = New System.Drawing.Point(268, 89)
        chl6.Name = "chl6"
        chl6.Size = New System.Drawing.Size(109, 19)
        chl6.TabIndex = 328
        chl6.Text = "Parking Control"
        chl6.UseVisualStyleBackColor = True
        '
        'chl5
        '
        chl5.AutoSize = True
        chl5.Checked = True
        chl5.CheckState = System.Windows.Forms.CheckState.Checked
        chl5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl5.Location = New System.Drawing.Point(29, 89)
        chl5.Name = "chl5"
        chl5.Size = New System.Drawing.Size(62, 19)
        chl5.TabIndex = 327
        chl5.Text = "Vender"
        chl5.UseVisualStyleBackColor = True
        '
        'Label201
        '
        Label201.AutoSize = True
        Label201.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label201.ForeColor = System.Drawing.Color.Gray
        Label201.Location = New System.Drawing.Point(9, 69)
        Label201.Name = "Label201"
        Label201.Size = New System.Drawing.Size(49, 17)
        Label201.TabIndex = 326
        Label201.Text = "Ventas"
        '
        'chl4
        '
        chl4.AutoSize = True
        chl4.Checked = True
        chl4.CheckState = System.Windows.Forms.CheckState.Checked
        chl4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl4.Location = New System.Drawing.Point(29, 44)
        chl4.Name = "chl4"
        chl4.Size = New System.Drawing.Size(139, 19)
        chl4.TabIndex = 325
        chl4.Text = "Abrir Cajon de dinero"
        chl4.UseVisualStyleBackColor = True
        '
        'chl3
        '
        chl3.AutoSize = True
        chl3.Checked = True
        chl3.CheckState = System.Windows.Forms.CheckState.Checked
        chl3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl3.Location = New System.Drawing.Point(518, 24)
        chl3.Name = "chl3"
        chl3.Size = New System.Drawing.Size(82, 19)
        chl3.TabIndex = 324
        chl3.Text = "Caja Chica"
        chl3.UseVisualStyleBackColor = True
        '
        'chl2
        '
        chl2.AutoSize = True
        chl2.Checked = True
        chl2.CheckState = System.Windows.Forms.CheckState.Checked
        chl2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl2.Location = New System.Drawing.Point(268, 24)
        chl2.Name = "chl2"
        chl2.Size = New System.Drawing.Size(154, 19)
        chl2.TabIndex = 323
        chl2.Text = "Estaciones y Operadores"
        chl2.UseVisualStyleBackColor = True
        '
        'chl1
        '
        chl1.AutoSize = True
        chl1.Checked = True
        chl1.CheckState = System.Windows.Forms.CheckState.Checked
        chl1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chl1.Location = New System.Drawing.Point(29, 24)
        chl1.Name = "chl1"
        chl1.Size = New System.Drawing.Size(131, 19)
        chl1.TabIndex = 322
        chl1.Text = "Iniciar - Finalizar día"
        chl1.UseVisualStyleBackColor = True
        '
        'Label200
        '
        Label200.AutoSize = True
        Label200.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label200.ForeColor = System.Drawing.Color.Gray
        Label200.Location = New System.Drawing.Point(9, 4)
        Label200.Name = "Label200"
        Label200.Size = New System.Drawing.Size(29, 17)
        Label200.TabIndex = 321
        Label200.Text = "Día"
        '
        'Label107
        '
        Label107.BackColor = System.Drawing.Color.DarkOliveGreen
        Label107.Dock = System.Windows.Forms.DockStyle.Top
        Label107.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Label107.ForeColor = System.Drawing.Color.White
        Label107.Location = New System.Drawing.Point(3, 3)
        Label107.Name = "Label107"
        Label107.Size = New System.Drawing.Size(730, 20)
        Label107.TabIndex = 314
        Label107.Text = "Opciones de Configuración a acceso a menu principales"
        '
        'TabPage14
        '
        TabPage14.Controls.Add(mtime1)
        TabPage14.Controls.Add(Label141)
        TabPage14.Controls.Add(Label140)
        TabPage14.Controls.Add(Label108)
        TabPage14.Controls.Add(Label128)
        TabPage14.Controls.Add(Label134)
        TabPage14.Controls.Add(Label135)
        TabPage14.Controls.Add(ChkRecomendarBackup)
        TabPage14.Controls.Add(chkMakeBackup)
        TabPage14.Location = New System.Drawing.Point(4, 22)
        TabPage14.Name = "TabPage14"
        TabPage14.Padding = New System.Windows.Forms.Padding(3)
        TabPage14.Size = New System.Drawing.Size(736, 436)
        TabPage14.TabIndex = 14
        TabPage14.Text = "Respaldos Automáticos"
        TabPage14.UseVisualStyleBackColor = True
        '
        'mtime1
        '
        mtime1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mtime1.Location = New System.Drawing.Point(186, 116)
        mtime1.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        mtime1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        mtime1.Name = "mtime1"
        mtime1.Size = New System.Drawing.Size(51, 25)
        mtime1.TabIndex = 377
        mtime1.Value = New Decimal(New Integer() {17, 0, 0, 0})
        '
        'Label141
        '
        Label141.AutoSize = True
        Label141.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Label141.ForeColor = System.Drawing.Color.Silver
        Label141.Location = New System.Drawing.Point(243, 118)
        Label141.Name = "Label141"
        Label141.Size = New System.Drawing.Size(163, 17)
        Label141.TabIndex = 376
        Label141.Text = "formato de 24 horas 1-24"
        '
        'Label140
        '
        Label140.AutoSize = True
        Label140.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Label140.ForeColor = System.Drawing.Color.Silver
        Label140.Location = New System.Drawing.Point(63, 118)
        Label140.Name = "Label140"
        Label140.Size = New System.Drawing.Size(117, 17)
        Label140.TabIndex = 375
        Label140.Text = "Hora de Respaldo"
        '
        'Label108
        '
        Label108.AutoSize = True
        Label108.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Label108.ForeColor = System.Drawing.Color.Silver
        Label108.Location = New System.Drawing.Point(63, 84)
        Label108.Name = "Label108"
        Label108.Size = New System.Drawing.Size(179, 17)
        Label108.TabIndex = 373
        Label108.Text = "Diarias en la Ruta ../SafeDB"
        '
        'Label128
        '
        Label128.AutoSize = True
        Label128.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Label128.ForeColor = System.Drawing.Color.Gray
        Label128.Location = New System.Drawing.Point(19, 30)
        Label128.Name = "Label128"

    End Sub

End Class
