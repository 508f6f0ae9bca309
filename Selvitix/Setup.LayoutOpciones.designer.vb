Partial Public Class Setup
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.cmborden.FormattingEnabled = True
        Me.cmborden.Location = New System.Drawing.Point(144, 30)
        Me.cmborden.Name = "cmborden"
        Me.cmborden.Size = New System.Drawing.Size(318, 25)
        Me.cmborden.TabIndex = 384
        '
        'BtnConfirgOrdenEntre
        '
        Me.BtnConfirgOrdenEntre.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnConfirgOrdenEntre.Location = New System.Drawing.Point(464, 29)
        Me.BtnConfirgOrdenEntre.Name = "BtnConfirgOrdenEntre"
        Me.BtnConfirgOrdenEntre.Size = New System.Drawing.Size(40, 27)
        Me.BtnConfirgOrdenEntre.TabIndex = 383
        Me.BtnConfirgOrdenEntre.Text = "..."
        Me.BtnConfirgOrdenEntre.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Maroon
        Me.Label32.Location = New System.Drawing.Point(11, 12)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(129, 17)
        Me.Label32.TabIndex = 382
        Me.Label32.Text = "Ordenes de Entrega"
        '
        'nuordene
        '
        Me.nuordene.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nuordene.Location = New System.Drawing.Point(520, 54)
        Me.nuordene.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nuordene.Name = "nuordene"
        Me.nuordene.Size = New System.Drawing.Size(51, 25)
        Me.nuordene.TabIndex = 27
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Enabled = False
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 7.0!, System.Drawing.FontStyle.Bold)
        Me.Label34.Location = New System.Drawing.Point(519, 35)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(163, 12)
        Me.Label34.TabIndex = 28
        Me.Label34.Text = "Copias adicionales del Documento"
        '
        'TabPage13
        '
        Me.TabPage13.AutoScroll = True
        Me.TabPage13.Controls.Add(Me.Label240)
        Me.TabPage13.Controls.Add(Me.CmbOrdenesServicio)
        Me.TabPage13.Controls.Add(Me.TxtPrinterOrdenservicio)
        Me.TabPage13.Controls.Add(Me.BtnOrdenServicio)
        Me.TabPage13.Controls.Add(Me.BtnSelectprintordencser)
        Me.TabPage13.Controls.Add(Me.Label241)
        Me.TabPage13.Controls.Add(Me.Label242)
        Me.TabPage13.Controls.Add(Me.Label36)
        Me.TabPage13.Controls.Add(Me.CmbpresuModelo)
        Me.TabPage13.Controls.Add(Me.Label46)
        Me.TabPage13.Controls.Add(Me.impresorapres2)
        Me.TabPage13.Controls.Add(Me.cmbtiporecibos)
        Me.TabPage13.Controls.Add(Me.Button13)
        Me.TabPage13.Controls.Add(Me.Label94)
        Me.TabPage13.Controls.Add(Me.Button5)
        Me.TabPage13.Controls.Add(Me.Label35)
        Me.TabPage13.Controls.Add(Me.Label158)
        Me.TabPage13.Controls.Add(Me.Label37)
        Me.TabPage13.Controls.Add(Me.Label125)
        Me.TabPage13.Controls.Add(Me.Button14)
        Me.TabPage13.Controls.Add(Me.txtimpresorapedi)
        Me.TabPage13.Controls.Add(Me.cmbpedido)
        Me.TabPage13.Controls.Add(Me.Button15)
        Me.TabPage13.Controls.Add(Me.cmbrecip)
        Me.TabPage13.Controls.Add(Me.Label33)
        Me.TabPage13.Controls.Add(Me.Label92)
        Me.TabPage13.Location = New System.Drawing.Point(4, 24)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(730, 348)
        Me.TabPage13.TabIndex = 2
        Me.TabPage13.Text = "Presupuestos, Pedidos y Recibos"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'Label240
        '
        Me.Label240.AutoSize = True
        Me.Label240.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label240.ForeColor = System.Drawing.Color.Gray
        Me.Label240.Location = New System.Drawing.Point(11, 265)
        Me.Label240.Name = "Label240"
        Me.Label240.Size = New System.Drawing.Size(131, 17)
        Me.Label240.TabIndex = 402
        Me.Label240.Text = "Ordenes de Servicio"
        '
        'CmbOrdenesServicio
        '
        Me.CmbOrdenesServicio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOrdenesServicio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbOrdenesServicio.FormattingEnabled = True
        Me.CmbOrdenesServicio.Location = New System.Drawing.Point(151, 282)
        Me.CmbOrdenesServicio.Name = "CmbOrdenesServicio"
        Me.CmbOrdenesServicio.Size = New System.Drawing.Size(318, 25)
        Me.CmbOrdenesServicio.TabIndex = 404
        '
        'TxtPrinterOrdenservicio
        '
        Me.TxtPrinterOrdenservicio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrinterOrdenservicio.Location = New System.Drawing.Point(151, 309)
        Me.TxtPrinterOrdenservicio.Name = "TxtPrinterOrdenservicio"
        Me.TxtPrinterOrdenservicio.ReadOnly = True
        Me.TxtPrinterOrdenservicio.Size = New System.Drawing.Size(318, 25)
        Me.TxtPrinterOrdenservicio.TabIndex = 405
        '
        'BtnOrdenServicio
        '
        Me.BtnOrdenServicio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOrdenServicio.Location = New System.Drawing.Point(471, 281)
        Me.BtnOrdenServicio.Name = "BtnOrdenServicio"
        Me.BtnOrdenServicio.Size = New System.Drawing.Size(40, 27)
        Me.BtnOrdenServicio.TabIndex = 403
        Me.BtnOrdenServicio.Text = "..."
        Me.BtnOrdenServicio.UseVisualStyleBackColor = True
        '
        'BtnSelectprintordencser
        '
        Me.BtnSelectprintordencser.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSelectprintordencser.Location = New System.Drawing.Point(471, 308)
        Me.BtnSelectprintordencser.Name = "BtnSelectprintordencser"
        Me.BtnSelectprintordencser.Size = New System.Drawing.Size(40, 27)
        Me.BtnSelectprintordencser.TabIndex = 406
        Me.BtnSelectprintordencser.Text = "..."
        Me.BtnSelectprintordencser.UseVisualStyleBackColor = True
        '
        'Label241
        '
        Me.Label241.BackColor = System.Drawing.Color.Gainsboro
        Me.Label241.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label241.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label241.Location = New System.Drawing.Point(31, 282)
        Me.Label241.Name = "Label241"
        Me.Label241.Size = New System.Drawing.Size(119, 25)
        Me.Label241.TabIndex = 407
        Me.Label241.Text = "Modelo Actual"
        Me.Label241.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label242
        '
        Me.Label242.BackColor = System.Drawing.Color.Gainsboro
        Me.Label242.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label242.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label242.Location = New System.Drawing.Point(31, 309)
        Me.Label242.Name = "Label242"
        Me.Label242.Size = New System.Drawing.Size(119, 25)
        Me.Label242.TabIndex = 408
        Me.Label242.Text = "Impresora"
        Me.Label242.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Gray
        Me.Label36.Location = New System.Drawing.Point(11, 12)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(182, 17)
        Me.Label36.TabIndex = 369
        Me.Label36.Text = "Presupuestos y Cotizaciones"
        '
        'CmbpresuModelo
        '
        Me.CmbpresuModelo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbpresuModelo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbpresuModelo.FormattingEnabled = True
        Me.CmbpresuModelo.Location = New System.Drawing.Point(151, 29)
        Me.CmbpresuModelo.Name = "CmbpresuModelo"
        Me.CmbpresuModelo.Size = New System.Drawing.Size(318, 25)
        Me.CmbpresuModelo.TabIndex = 371
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Gainsboro
        Me.Label46.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(31, 195)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(119, 25)
        Me.Label46.TabIndex = 401
        Me.Label46.Text = "Modelo Actual"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'impresorapres2
        '
        Me.impresorapres2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.impresorapres2.Location = New System.Drawing.Point(151, 56)
        Me.impresorapres2.Name = "impresorapres2"
        Me.impresorapres2.ReadOnly = True
        Me.impresorapres2.Size = New System.Drawing.Size(318, 25)
        Me.impresorapres2.TabIndex = 372
        '
        'cmbtiporecibos
        '
        Me.cmbtiporecibos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtiporecibos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtiporecibos.FormattingEnabled = True
        Me.cmbtiporecibos.Location = New System.Drawing.Point(152, 195)
        Me.cmbtiporecibos.Name = "cmbtiporecibos"
        Me.cmbtiporecibos.Size = New System.Drawing.Size(359, 25)
        Me.cmbtiporecibos.TabIndex = 400
        '
        'Button13
        '
        Me.Button13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Location = New System.Drawing.Point(471, 28)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(40, 27)
        Me.Button13.TabIndex = 370
        Me.Button13.Text = "..."
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Label94
        '
        Me.Label94.BackColor = System.Drawing.Color.Gainsboro
        Me.Label94.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.Maroon
        Me.Label94.Location = New System.Drawing.Point(31, 223)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(119, 25)
        Me.Label94.TabIndex = 398
        Me.Label94.Text = "Impresora"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(471, 55)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(40, 27)
        Me.Button5.TabIndex = 375
        Me.Button5.Text = "..."
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Gainsboro
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Maroon
        Me.Label35.Location = New System.Drawing.Point(31, 140)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(119, 25)
        Me.Label35.TabIndex = 397
        Me.Label35.Text = "Impresora"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label158
        '
        Me.Label158.BackColor = System.Drawing.Color.Gainsboro
        Me.Label158.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label158.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label158.Location = New System.Drawing.Point(31, 29)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(119, 25)
        Me.Label158.TabIndex = 389
        Me.Label158.Text = "Modelo Actual"
        Me.Label158.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Gainsboro
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(31, 113)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(119, 25)
        Me.Label37.TabIndex = 396
        Me.Label37.Text = "Modelo Actual"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label125
        '
        Me.Label125.BackColor = System.Drawing.Color.Gainsboro
        Me.Label125.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label125.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label125.Location = New System.Drawing.Point(31, 56)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(119, 25)
        Me.Label125.TabIndex = 390
        Me.Label125.Text = "Impresora"
        Me.Label125.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button14
        '
        Me.Button14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(471, 139)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(40, 27)
        Me.Button14.TabIndex = 389
        Me.Button14.Text = "..."
        Me.Button14.UseVisualStyleBackColor = True
        '
        'txtimpresorapedi
        '
        Me.txtimpresorapedi.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorapedi.Location = New System.Drawing.Point(152, 140)
        Me.txtimpresorapedi.Name = "txtimpresorapedi"
        Me.txtimpresorapedi.ReadOnly = True
        Me.txtimpresorapedi.Size = New System.Drawing.Size(317, 25)
        Me.txtimpresorapedi.TabIndex = 388
        '
        'cmbpedido
        '
        Me.cmbpedido.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpedido.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbpedido.FormattingEnabled = True
        Me.cmbpedido.Location = New System.Drawing.Point(152, 113)
        Me.cmbpedido.Name = "cmbpedido"
        Me.cmbpedido.Size = New System.Drawing.Size(317, 25)
        Me.cmbpedido.TabIndex = 387
        '
        'Button15
        '
        Me.Button15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.Location = New System.Drawing.Point(471, 112)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(40, 27)
        Me.Button15.TabIndex = 386
        Me.Button15.Text = "..."
        Me.Button15.UseVisualStyleBackColor = True
        '
        'cmbrecip
        '
        Me.cmbrecip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbrecip.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbrecip.FormattingEnabled = True
        Me.cmbrecip.Items.AddRange(New Object() {"Usar Impresora Fiscal", "Selección de Impresoras Instaladas"})
        Me.cmbrecip.Location = New System.Drawing.Point(152, 223)
        Me.cmbrecip.Name = "cmbrecip"
        Me.cmbrecip.Size = New System.Drawing.Size(359, 25)
        Me.cmbrecip.TabIndex = 383
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Gray
        Me.Label33.Location = New System.Drawing.Point(11, 178)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(97, 17)
        Me.Label33.TabIndex = 384
        Me.Label33.Text = "Recibos Varios"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.ForeColor = System.Drawing.Color.Gray
        Me.Label92.Location = New System.Drawing.Point(11, 96)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(57, 17)
        Me.Label92.TabIndex = 369
        Me.Label92.Text = "Pedidos"
        '
        'Label112
        '
        Me.Label112.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label112.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label112.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label112.ForeColor = System.Drawing.Color.White
        Me.Label112.Location = New System.Drawing.Point(3, 3)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(730, 20)
        Me.Label112.TabIndex = 315
        Me.Label112.Text = "Configuración de Documentos e Impresiones (Afecta solo a este equipo)"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label68.Location = New System.Drawing.Point(232, 407)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(332, 15)
        Me.Label68.TabIndex = 302
        Me.Label68.Text = "Las configuraciones realizadas aqui solo afectan a este equipo"
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.chkexigirpiezasinproducts)
        Me.TabPage8.Controls.Add(Me.chkApartadosDivisas)
        Me.TabPage8.Controls.Add(Me.ChKCuentasenDivisas)
        Me.TabPage8.Controls.Add(Me.chktasacambioprod)
        Me.TabPage8.Controls.Add(Me.chklotesinsecuencia)
        Me.TabPage8.Controls.Add(Me.chkaplicarbloqueocompras)
        Me.TabPage8.Controls.Add(Me.chkfijarprecioporcaja)
        Me.TabPage8.Controls.Add(Me.chknte)
        Me.TabPage8.Controls.Add(Me.Label151)
        Me.TabPage8.Controls.Add(Me.chkservicios)
        Me.TabPage8.Controls.Add(Me.Label93)
        Me.TabPage8.Controls.Add(Me.Label119)
        Me.TabPage8.Controls.Add(Me.Label117)
        Me.TabPage8.Controls.Add(Me.chkcupones)
        Me.TabPage8.Controls.Add(Me.Label114)
        Me.TabPage8.Controls.Add(Me.nblimitar)
        Me.TabPage8.Controls.Add(Me.Label113)
        Me.TabPage8.Controls.Add(Me.Label83)
        Me.TabPage8.Controls.Add(Me.chkventasbajocosto)
        Me.TabPage8.Controls.Add(Me.chkimpuesto)
        Me.TabPage8.Controls.Add(Me.chkexigirseriales)
        Me.TabPage8.Controls.Add(Me.chkpreciossiniva)
        Me.TabPage8.Controls.Add(Me.chkduplicatecode)
        Me.TabPage8.Controls.Add(Me.chkrefeshow)
        Me.TabPage8.Controls.Add(Me.chkmarcashow)
        Me.TabPage8.Controls.Add(Me.chkmenos)
        Me.TabPage8.Controls.Add(Me.chkpvp2)
        Me.TabPage8.Controls.Add(Me.chkexigecliente)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(736, 436)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Opciones"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'chkexigirpiezasinproducts
        '
        Me.chkexigirpiezasinproducts.AutoSize = True
        Me.chkexigirpiezasinproducts.Enabled = False
        Me.chkexigirpiezasinproducts.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkexigirpiezasinproducts.Location = New System.Drawing.Point(408, 344)
        Me.chkexigirpiezasinproducts.Name = "chkexigirpiezasinproducts"
        Me.chkexigirpiezasinproducts.Size = New System.Drawing.Size(276, 19)
        Me.chkexigirpiezasinproducts.TabIndex = 364
        Me.chkexigirpiezasinproducts.Text = "Exigir la Cantidad de Piezas al Vender productos"
        Me.chkexigirpiezasinproducts.UseVisualStyleBackColor = True
        '
        'chkApartadosDivisas
        '
        Me.chkApartadosDivisas.AutoSize = True
        Me.chkApartadosDivisas.Enabled = False
        Me.chkApartadosDivisas.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkApartadosDivisas.Location = New System.Drawing.Point(408, 319)
        Me.chkApartadosDivisas.Name = "chkApartadosDivisas"
        Me.chkApartadosDivisas.Size = New System.Drawing.Size(284, 19)
        Me.chkApartadosDivisas.TabIndex = 363
        Me.chkApartadosDivisas.Text = "Manejar los apartados y sus cobros en Moneda A"
        Me.chkApartadosDivisas.UseVisualStyleBackColor = True
        '
        'ChKCuentasenDivisas
        '
        Me.ChKCuentasenDivisas.AutoSize = True
        Me.ChKCuentasenDivisas.Enabled = False
        Me.ChKCuentasenDivisas.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ChKCuentasenDivisas.Location = New System.Drawing.Point(408, 294)
        Me.ChKCuentasenDivisas.Name = "ChKCuentasenDivisas"
        Me.ChKCuentasenDivisas.Size = New System.Drawing.Size(287, 19)
        Me.ChKCuentasenDivisas.TabIndex = 362
        Me.ChKCuentasenDivisas.Text = "Manejar cuentas por cobrar y pagar en Moneda A"
        Me.ChKCuentasenDivisas.UseVisualStyleBackColor = True
        '
        'chktasacambioprod
        '
        Me.chktasacambioprod.AutoSize = True
        Me.chktasacambioprod.Cursor = System.Windows.Forms.Cursors.Default
        Me.chktasacambioprod.Enabled = False
        Me.chktasacambioprod.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chktasacambioprod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chktasacambioprod.Location = New System.Drawing.Point(30, 134)
        Me.chktasacambioprod.Name = "chktasacambioprod"
        Me.chktasacambioprod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chktasacambioprod.Size = New System.Drawing.Size(249, 21)
        Me.chktasacambioprod.TabIndex = 360
        Me.chktasacambioprod.Text = "Manejar tasa de cambio del producto"
        Me.chktasacambioprod.UseVisualStyleBackColor = False
        '
        'chklotesinsecuencia
        '
        Me.chklotesinsecuencia.AutoSize = True
        Me.chklotesinsecuencia.Enabled = False
        Me.chklotesinsecuencia.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chklotesinsecuencia.Location = New System.Drawing.Point(408, 255)
        Me.chklotesinsecuencia.Name = "chklotesinsecuencia"
        Me.chklotesinsecuencia.Size = New System.Drawing.Size(249, 19)
        Me.chklotesinsecuencia.TabIndex = 359
        Me.chklotesinsecuencia.Text = "Vender Lotes en secuencia de vencimiento"
        Me.chklotesinsecuencia.UseVisualStyleBackColor = True
        '
        'chkaplicarbloqueocompras
        '
        Me.chkaplicarbloqueocompras.AutoSize = True
        Me.chkaplicarbloqueocompras.Enabled = False
        Me.chkaplicarbloqueocompras.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkaplicarbloqueocompras.Location = New System.Drawing.Point(408, 230)
        Me.chkaplicarbloqueocompras.Name = "chkaplicarbloqueocompras"
        Me.chkaplicarbloqueocompras.Size = New System.Drawing.Size(246, 19)
        Me.chkaplicarbloqueocompras.TabIndex = 358
        Me.chkaplicarbloqueocompras.Text = "Aplicar compras luego de finalizado el día"
        Me.chkaplicarbloqueocompras.UseVisualStyleBackColor = True
        '
        'chkfijarprecioporcaja
        '
        Me.chkfijarprecioporcaja.AutoSize = True
        Me.chkfijarprecioporcaja.Enabled = False
        Me.chkfijarprecioporcaja.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkfijarprecioporcaja.Location = New System.Drawing.Point(408, 196)
        Me.chkfijarprecioporcaja.Name = "chkfijarprecioporcaja"
        Me.chkfijarprecioporcaja.Size = New System.Drawing.Size(252, 19)
        Me.chkfijarprecioporcaja.TabIndex = 357
        Me.chkfijarprecioporcaja.Text = "Permitir Definir un precio fijo en un Equipo"
        Me.chkfijarprecioporcaja.UseVisualStyleBackColor = True
        '
        'chknte
        '
        Me.chknte.AutoSize = True
        Me.chknte.Enabled = False
        Me.chknte.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chknte.Location = New System.Drawing.Point(30, 317)
        Me.chknte.Name = "chknte"
        Me.chknte.Size = New System.Drawing.Size(312, 19)
        Me.chknte.TabIndex = 356
        Me.chknte.Text = "Permitir Ordenes de Entrega (Facturar Posteriormente)"
        Me.chknte.UseVisualStyleBackColor = True
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label151.ForeColor = System.Drawing.Color.Gray
        Me.Label151.Location = New System.Drawing.Point(396, 154)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(102, 17)
        Me.Label151.TabIndex = 355
        Me.Label151.Text = "Otras Opciones"
        '
        'chkservicios
        '
        Me.chkservicios.Enabled = False
        Me.chkservicios.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkservicios.Location = New System.Drawing.Point(408, 50)
        Me.chkservicios.Name = "chkservicios"
        Me.chkservicios.Size = New System.Drawing.Size(295, 35)
        Me.chkservicios.TabIndex = 354
        Me.chkservicios.Text = "No Permitir Servicios o Descripción extra (CTRL+S) o (CTRL+F2) o (CTRL+F3) en Vent" & _
            "as"
        Me.chkservicios.UseVisualStyleBackColor = True
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.ForeColor = System.Drawing.Color.Gray
        Me.Label93.Location = New System.Drawing.Point(396, 30)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(155, 17)
        Me.Label93.TabIndex = 353
        Me.Label93.Text = "Opciones de Restricción"
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.ForeColor = System.Drawing.Color.Gray
        Me.Label119.Location = New System.Drawing.Point(19, 164)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(209, 17)
        Me.Label119.TabIndex = 352
        Me.Label119.Text = "Opciones que Afectan las Ventas"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.ForeColor = System.Drawing.Color.Gray
        Me.Label117.Location = New System.Drawing.Point(19, 30)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(225, 17)
        Me.Label117.TabIndex = 351
        Me.Label117.Text = "Opciones que Afectan el Inventario"
        '
        'chkcupones
        '
        Me.chkcupones.AutoSize = True
        Me.chkcupones.Enabled = False
        Me.chkcupones.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcupones.Location = New System.Drawing.Point(408, 174)
        Me.chkcupones.Name = "chkcupones"
        Me.chkcupones.Size = New System.Drawing.Size(260, 21)
        Me.chkcupones.TabIndex = 319
        Me.chkcupones.Text = "Permitir aplicar Cupones con Descuento"
        Me.chkcupones.UseVisualStyleBackColor = True
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(683, 105)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(32, 17)
        Me.Label114.TabIndex = 318
        Me.Label114.Text = "dias"
        '
        'nblimitar
        '
        Me.nblimitar.Enabled = False
        Me.nblimitar.Location = New System.Drawing.Point(629, 104)
        Me.nblimitar.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.nblimitar.Name = "nblimitar"
        Me.nblimitar.Size = New System.Drawing.Size(48, 20)
        Me.nblimitar.TabIndex = 317
        '
        'Label113
        '
        Me.Label113.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.Location = New System.Drawing.Point(405, 94)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(227, 35)
        Me.Label113.TabIndex = 316
        Me.Label113.Text = "Restringir la facturación a Clientes (por productos restringidos) a cada"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label83.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label83.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label83.ForeColor = System.Drawing.Color.White
        Me.Label83.Location = New System.Drawing.Point(0, 0)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(736, 20)
        Me.Label83.TabIndex = 313
        Me.Label83.Text = "Opciones Permitidas en el desempeño global del Programa"
        '
        'chkventasbajocosto
        '
        Me.chkventasbajocosto.AutoSize = True
        Me.chkventasbajocosto.Enabled = False
        Me.chkventasbajocosto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkventasbajocosto.Location = New System.Drawing.Point(30, 250)
        Me.chkventasbajocosto.Name = "chkventasbajocosto"
        Me.chkventasbajocosto.Size = New System.Drawing.Size(353, 21)
        Me.chkventasbajocosto.TabIndex = 307
        Me.chkventasbajocosto.Text = "Vender Productos con Precios de Venta inferior al costo"
        Me.chkventasbajocosto.UseVisualStyleBackColor = True
        '
        'chkimpuesto
        '
        Me.chkimpuesto.AutoSize = True
        Me.chkimpuesto.Enabled = False
        Me.chkimpuesto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkimpuesto.ForeColor = System.Drawing.Color.Blue
        Me.chkimpuesto.Location = New System.Drawing.Point(30, 272)
        Me.chkimpuesto.Name = "chkimpuesto"
        Me.chkimpuesto.Size = New System.Drawing.Size(349, 21)
        Me.chkimpuesto.TabIndex = 286
        Me.chkimpuesto.Text = "No Incluir Impuestos al facturar (Hacer ventas Exentas) "
        Me.chkimpuesto.UseVisualStyleBackColor = True
        '
        'chkexigirseriales
        '
        Me.chkexigirseriales.AutoSize = True
        Me.chkexigirseriales.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkexigirseriales.Enabled = False
        Me.chkexigirseriales.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkexigirseriales.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkexigirseriales.Location = New System.Drawing.Point(30, 113)
        Me.chkexigirseriales.Name = "chkexigirseriales"
        Me.chkexigirseriales.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkexigirseriales.Size = New System.Drawing.Size(306, 21)
        Me.chkexigirseriales.TabIndex = 283
        Me.chkexigirseriales.Text = "Exigir Seriales al Ingresar Producto al Inventario"
        Me.chkexigirseriales.UseVisualStyleBackColor = False
        '
        'chkpreciossiniva
        '
        Me.chkpreciossiniva.AutoSize = True
        Me.chkpreciossiniva.Enabled = False
        Me.chkpreciossiniva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkpreciossiniva.Location = New System.Drawing.Point(30, 50)
        Me.chkpreciossiniva.Name = "chkpreciossiniva"
        Me.chkpreciossiniva.Size = New System.Drawing.Size(235, 21)
        Me.chkpreciossiniva.TabIndex = 282
        Me.chkpreciossiniva.Text = "Precios de Venta con  Iva incluido"
        Me.chkpreciossiniva.UseVisualStyleBackColor = True
        '
        'chkduplicatecode
        '
        Me.chkduplicatecode.AutoSize = True
        Me.chkduplicatecode.Enabled = False
        Me.chkduplicatecode.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkduplicatecode.Location = New System.Drawing.Point(30, 294)
        Me.chkduplicatecode.Name = "chkduplicatecode"
        Me.chkduplicatecode.Size = New System.Drawing.Size(261, 21)
        Me.chkduplicatecode.TabIndex = 280
        Me.chkduplicatecode.Text = "No permitir código duplicado en ventas"
        Me.chkduplicatecode.UseVisualStyleBackColor = True
        '
        'chkrefeshow
        '
        Me.chkrefeshow.AutoSize = True
        Me.chkrefeshow.Enabled = False
        Me.chkrefeshow.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkrefeshow.Location = New System.Drawing.Point(30, 206)
        Me.chkrefeshow.Name = "chkrefeshow"
        Me.chkrefeshow.Size = New System.Drawing.Size(318, 21)
        Me.chkrefeshow.TabIndex = 278
        Me.chkrefeshow.Text = "Permitir Facturar en Moneda distinta a la Principal"
        Me.chkrefeshow.UseVisualStyleBackColor = True
        '
        'chkmarcashow
        '
        Me.chkmarcashow.AutoSize = True
        Me.chkmarcashow.Enabled = False
        Me.chkmarcashow.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkmarcashow.Location = New System.Drawing.Point(30, 184)
        Me.chkmarcashow.Name = "chkmarcashow"
        Me.chkmarcashow.Size = New System.Drawing.Size(311, 21)
        Me.chkmarcashow.TabIndex = 277
        Me.chkmarcashow.Text = "Exigir Seriales al Vender (Productos con seriales)"
        Me.chkmarcashow.UseVisualStyleBackColor = True
        '
        'chkmenos
        '
        Me.chkmenos.AutoSize = True
        Me.chkmenos.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkmenos.Enabled = False
        Me.chkmenos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkmenos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkmenos.Location = New System.Drawing.Point(30, 71)
        Me.chkmenos.Name = "chkmenos"
        Me.chkmenos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkmenos.Size = New System.Drawing.Size(342, 21)
        Me.chkmenos.TabIndex = 271
        Me.chkmenos.Text = "Permitir vender Productos sin existencia (en Negativo)"
        Me.chkmenos.UseVisualStyleBackColor = False
        '
        'chkpvp2
        '
        Me.chkpvp2.AutoSize = True
        Me.chkpvp2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkpvp2.Enabled = False
        Me.chkpvp2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkpvp2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkpvp2.Location = New System.Drawing.Point(30, 92)
        Me.chkpvp2.Name = "chkpvp2"
        Me.chkpvp2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkpvp2.Size = New System.Drawing.Size(324, 21)
        Me.chkpvp2.TabIndex = 275
        Me.chkpvp2.Text = "Definir el Precio 2  (Como Precio predeterminado) "
        Me.chkpvp2.UseVisualStyleBackColor = False
        '
        'chkexigecliente
        '
        Me.chkexigecliente.AutoSize = True
        Me.chkexigecliente.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkexigecliente.Enabled = False
        Me.chkexigecliente.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkexigecliente.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkexigecliente.Location = New System.Drawing.Point(30, 228)
        Me.chkexigecliente.Name = "chkexigecliente"
        Me.chkexigecliente.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkexigecliente.Size = New System.Drawing.Size(332, 21)
        Me.chkexigecliente.TabIndex = 276
        Me.chkexigecliente.Text = "Exigir Cliente Antes de Agregar Productos en Ventas"
        Me.chkexigecliente.UseVisualStyleBackColor = False
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.chkenviafinal)
        Me.TabPage9.Controls.Add(Me.chkenviainicio)
        Me.TabPage9.Controls.Add(Me.Label163)
        Me.TabPage9.Controls.Add(Me.Label110)
        Me.TabPage9.Controls.Add(Me.chkenviar)
        Me.TabPage9.Controls.Add(Me.lblinternet1)
        Me.TabPage9.Controls.Add(Me.GroupBox3)
        Me.TabPage9.Controls.Add(Me.GroupBox1)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(736, 436)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "Internet"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'chkenviafinal
        '
        Me.chkenviafinal.AutoSize = True
        Me.chkenviafinal.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkenviafinal.Enabled = False
        Me.chkenviafinal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkenviafinal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkenviafinal.Location = New System.Drawing.Point(144, 77)
        Me.chkenviafinal.Name = "chkenviafinal"
        Me.chkenviafinal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkenviafinal.Size = New System.Drawing.Size(123, 21)
        Me.chkenviafinal.TabIndex = 278
        Me.chkenviafinal.Text = "Al finalizar el día"
        Me.chkenviafinal.UseVisualStyleBackColor = False
        '
        'chkenviainicio
        '
        Me.chkenviainicio.AutoSize = True
        Me.chkenviainicio.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkenviainicio.Enabled = False
        Me.chkenviainicio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkenviainicio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkenviainicio.Location = New System.Drawing.Point(22, 77)
        Me.chkenviainicio.Name = "chkenviainicio"
        Me.chkenviainicio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkenviainicio.Size = New System.Drawing.Size(112, 21)
        Me.chkenviainicio.TabIndex = 279
        Me.chkenviainicio.Text = "Al Iniciar el día"
        Me.chkenviainicio.UseVisualStyleBackColor = False
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label163.ForeColor = System.Drawing.Color.Gray
        Me.Label163.Location = New System.Drawing.Point(19, 30)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(95, 17)
        Me.Label163.TabIndex = 315
        Me.Label163.Text = "Configuración"
        '
        'Label110
        '
        Me.Label110.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label110.Location = New System.Drawing.Point(19, 275)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(261, 66)
        Me.Label110.TabIndex = 314
        Me.Label110.Text = "La Configuración de Correo depende del tipo de servidor de correo que esté utiliza" & _
            "ndo, para configurarlo estos datos debe conocer la Información de servidor y pro" & _
            "tocolos" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'chkenviar
        '
        Me.chkenviar.AutoSize = True
        Me.chkenviar.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkenviar.Enabled = False
        Me.chkenviar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkenviar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkenviar.Location = New System.Drawing.Point(22, 50)
        Me.chkenviar.Name = "chkenviar"
        Me.chkenviar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkenviar.Size = New System.Drawing.Size(192, 21)
        Me.chkenviar.TabIndex = 277
        Me.chkenviar.Text = "Enviar Información al correo"
        Me.chkenviar.UseVisualStyleBackColor = False
        '
        'lblinternet1
        '
        Me.lblinternet1.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lblinternet1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblinternet1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblinternet1.ForeColor = System.Drawing.Color.White
        Me.lblinternet1.Location = New System.Drawing.Point(0, 0)
        Me.lblinternet1.Name = "lblinternet1"
        Me.lblinternet1.Size = New System.Drawing.Size(736, 20)
        Me.lblinternet1.TabIndex = 313
        Me.lblinternet1.Text = "Opciones de Informes y Correo Electrónico"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chksend10)
        Me.GroupBox3.Controls.Add(Me.chksend8)
        Me.GroupBox3.Controls.Add(Me.chksend9)
        Me.GroupBox3.Controls.Add(Me.lbldatosenviasend)
        Me.GroupBox3.Controls.Add(Me.chksend6)
        Me.GroupBox3.Controls.Add(Me.chksend5)
        Me.GroupBox3.Controls.Add(Me.chksend4)
        Me.GroupBox3.Controls.Add(Me.chksend2)
        Me.GroupBox3.Controls.Add(Me.chksend7)
        Me.GroupBox3.Controls.Add(Me.chksend3)
        Me.GroupBox3.Controls.Add(Me.chksend1)
        Me.GroupBox3.Enabled = False
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(22, 105)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(260, 167)
        Me.GroupBox3.TabIndex = 286
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Información que Requiero"
        '
        'chksend10
        '
        Me.chksend10.AutoSize = True
        Me.chksend10.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend10.Enabled = False
        Me.chksend10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend10.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend10.Location = New System.Drawing.Point(198, 120)
        Me.chksend10.Name = "chksend10"
        Me.chksend10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend10.Size = New System.Drawing.Size(90, 19)
        Me.chksend10.TabIndex = 326
        Me.chksend10.Text = "No Definido"
        Me.chksend10.UseVisualStyleBackColor = False
        Me.chksend10.Visible = False
        '
        'chksend8
        '
        Me.chksend8.AutoSize = True
        Me.chksend8.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend8.Enabled = False
        Me.chksend8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend8.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend8.Location = New System.Drawing.Point(198, 140)
        Me.chksend8.Name = "chksend8"
        Me.chksend8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend8.Size = New System.Drawing.Size(90, 19)
        Me.chksend8.TabIndex = 325
        Me.chksend8.Text = "No Definido"
        Me.chksend8.UseVisualStyleBackColor = False
        Me.chksend8.Visible = False
        '
        'chksend9
        '
        Me.chksend9.AutoSize = True
        Me.chksend9.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend9.Enabled = False
        Me.chksend9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend9.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend9.Location = New System.Drawing.Point(198, 106)
        Me.chksend9.Name = "chksend9"
        Me.chksend9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend9.Size = New System.Drawing.Size(90, 19)
        Me.chksend9.TabIndex = 324
        Me.chksend9.Text = "No Definido"
        Me.chksend9.UseVisualStyleBackColor = False
        Me.chksend9.Visible = False
        '
        'lbldatosenviasend
        '
        Me.lbldatosenviasend.AutoSize = True
        Me.lbldatosenviasend.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldatosenviasend.Location = New System.Drawing.Point(166, 142)
        Me.lbldatosenviasend.Name = "lbldatosenviasend"
        Me.lbldatosenviasend.Size = New System.Drawing.Size(78, 17)
        Me.lbldatosenviasend.TabIndex = 323
        Me.lbldatosenviasend.Text = "1000000000"
        Me.lbldatosenviasend.Visible = False
        '
        'chksend6
        '
        Me.chksend6.AutoSize = True
        Me.chksend6.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend6.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend6.Location = New System.Drawing.Point(20, 120)
        Me.chksend6.Name = "chksend6"
        Me.chksend6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend6.Size = New System.Drawing.Size(129, 19)
        Me.chksend6.TabIndex = 322
        Me.chksend6.Text = "Cuentas por Cobrar"
        Me.chksend6.UseVisualStyleBackColor = False
        '
        'chksend5
        '
        Me.chksend5.AutoSize = True
        Me.chksend5.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend5.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend5.Location = New System.Drawing.Point(20, 100)
        Me.chksend5.Name = "chksend5"
        Me.chksend5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend5.Size = New System.Drawing.Size(173, 19)
        Me.chksend5.TabIndex = 321
        Me.chksend5.Text = "Lista de Productos Vencidos"
        Me.chksend5.UseVisualStyleBackColor = False
        '
        'chksend4
        '
        Me.chksend4.AutoSize = True
        Me.chksend4.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend4.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend4.Location = New System.Drawing.Point(20, 80)
        Me.chksend4.Name = "chksend4"
        Me.chksend4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend4.Size = New System.Drawing.Size(177, 19)
        Me.chksend4.TabIndex = 320
        Me.chksend4.Text = "Lista de Productos Agotados"
        Me.chksend4.UseVisualStyleBackColor = False
        '
        'chksend2
        '
        Me.chksend2.AutoSize = True
        Me.chksend2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend2.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend2.Location = New System.Drawing.Point(20, 40)
        Me.chksend2.Name = "chksend2"
        Me.chksend2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend2.Size = New System.Drawing.Size(148, 19)
        Me.chksend2.TabIndex = 319
        Me.chksend2.Text = "Reporte Administrativo"
        Me.chksend2.UseVisualStyleBackColor = False
        '
        'chksend7
        '
        Me.chksend7.AutoSize = True
        Me.chksend7.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend7.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend7.Location = New System.Drawing.Point(20, 140)
        Me.chksend7.Name = "chksend7"
        Me.chksend7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend7.Size = New System.Drawing.Size(140, 19)
        Me.chksend7.TabIndex = 318
        Me.chksend7.Text = "Informe de Seguridad"
        Me.chksend7.UseVisualStyleBackColor = False
        '
        'chksend3
        '
        Me.chksend3.AutoSize = True
        Me.chksend3.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend3.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend3.Location = New System.Drawing.Point(20, 60)
        Me.chksend3.Name = "chksend3"
        Me.chksend3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend3.Size = New System.Drawing.Size(219, 19)
        Me.chksend3.TabIndex = 317
        Me.chksend3.Text = "Reporte de Ventas por departamento"
        Me.chksend3.UseVisualStyleBackColor = False
        '
        'chksend1
        '
        Me.chksend1.AutoSize = True
        Me.chksend1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksend1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chksend1.ForeColor = System.Drawing.Color.MediumBlue
        Me.chksend1.Location = New System.Drawing.Point(20, 20)
        Me.chksend1.Name = "chksend1"
        Me.chksend1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksend1.Size = New System.Drawing.Size(169, 19)
        Me.chksend1.TabIndex = 316
        Me.chksend1.Text = "Resumen financiero del día"
        Me.chksend1.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label76)
        Me.GroupBox1.Controls.Add(Me.txtfrom)
        Me.GroupBox1.Controls.Add(Me.LinkLabel2)
        Me.GroupBox1.Controls.Add(Me.LinkLabel1)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Label77)
        Me.GroupBox1.Controls.Add(Me.txtrecip)
        Me.GroupBox1.Controls.Add(Me.Label74)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(297, 23)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(368, 318)
        Me.GroupBox1.TabIndex = 280
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Configuración de Correo Electronico"
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.Color.DarkGray
        Me.Label76.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.White
        Me.Label76.Location = New System.Drawing.Point(19, 62)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(323, 19)
        Me.Label76.TabIndex = 365
        Me.Label76.Text = "Dirección de Correo que recibe"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtfrom
        '
        Me.txtfrom.AutoSize = True
        Me.txtfrom.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfrom.ForeColor = System.Drawing.Color.Green
        Me.txtfrom.Location = New System.Drawing.Point(16, 36)
        Me.txtfrom.Name = "txtfrom"
        Me.txtfrom.Size = New System.Drawing.Size(170, 17)
        Me.txtfrom.TabIndex = 9
        Me.txtfrom.Text = "programa@programa.com"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.Location = New System.Drawing.Point(25, 291)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(130, 17)
        Me.LinkLabel2.TabIndex = 7
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Almacenar Cambios"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(181, 291)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(168, 17)
        Me.LinkLabel1.TabIndex = 6
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Comprobar Configuración"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label80)
        Me.GroupBox2.Controls.Add(Me.Label79)
        Me.GroupBox2.Controls.Add(Me.Label82)
        Me.GroupBox2.Controls.Add(Me.Label123)
        Me.GroupBox2.Controls.Add(Me.chkssl)
        Me.GroupBox2.Controls.Add(Me.txtstmp)
        Me.GroupBox2.Controls.Add(Me.txthostpassword)
        Me.GroupBox2.Controls.Add(Me.txthostuser)
        Me.GroupBox2.Controls.Add(Me.txtmailport)
        Me.GroupBox2.Controls.Add(Me.Label78)
        Me.GroupBox2.Location = New System.Drawing.Point(19, 131)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(323, 157)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Avanzados"
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.DarkGray
        Me.Label80.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.White
        Me.Label80.Location = New System.Drawing.Point(165, 85)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(150, 19)
        Me.Label80.TabIndex = 369
        Me.Label80.Text = "Password del HOST"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.DarkGray
        Me.Label79.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.White
        Me.Label79.Location = New System.Drawing.Point(12, 85)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(147, 19)
        Me.Label79.TabIndex = 368
        Me.Label79.Text = "Usuario de HOST"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.Color.DarkGray
        Me.Label82.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.White
        Me.Label82.Location = New System.Drawing.Point(12, 35)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(53, 19)
        Me.Label82.TabIndex = 367
        Me.Label82.Text = "Puerto"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label123
        '
        Me.Label123.BackColor = System.Drawing.Color.DarkGray
        Me.Label123.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.ForeColor = System.Drawing.Color.White
        Me.Label123.Location = New System.Drawing.Point(71, 35)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(244, 19)
        Me.Label123.TabIndex = 366
        Me.Label123.Text = "Servidor SMTP"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkssl
        '
        Me.chkssl.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkssl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkssl.Location = New System.Drawing.Point(12, 135)
        Me.chkssl.Name = "chkssl"
        Me.chkssl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkssl.Size = New System.Drawing.Size(234, 22)
        Me.chkssl.TabIndex = 279
        Me.chkssl.Text = "Requiere Seguridad SSL"
        Me.chkssl.UseVisualStyleBackColor = False
        '
        'txtstmp
        '
        Me.txtstmp.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtstmp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstmp.Location = New System.Drawing.Point(71, 55)
        Me.txtstmp.MaxLength = 100
        Me.txtstmp.Name = "txtstmp"
        Me.txtstmp.Size = New System.Drawing.Size(244, 25)
        Me.txtstmp.TabIndex = 13
        Me.txtstmp.Text = "smtp.live.com"
        '
        'txthostpassword
        '
        Me.txthostpassword.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txthostpassword.Location = New System.Drawing.Point(165, 106)
        Me.txthostpassword.MaxLength = 100
        Me.txthostpassword.Name = "txthostpassword"
        Me.txthostpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txthostpassword.Size = New System.Drawing.Size(150, 25)
        Me.txthostpassword.TabIndex = 11
        Me.txthostpassword.Text = "Admin"
        '
        'txthostuser
        '
        Me.txthostuser.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txthostuser.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txthostuser.Location = New System.Drawing.Point(12, 106)
        Me.txthostuser.MaxLength = 100
        Me.txthostuser.Name = "txthostuser"
        Me.txthostuser.Size = New System.Drawing.Size(147, 25)
        Me.txthostuser.TabIndex = 9
        Me.txthostuser.Text = "tucorreo"
        '
        'txtmailport
        '
        Me.txtmailport.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmailport.Location = New System.Drawing.Point(12, 55)
        Me.txtmailport.MaxLength = 100
        Me.txtmailport.Name = "txtmailport"
        Me.txtmailport.Size = New System.Drawing.Size(53, 25)
        Me.txtmailport.TabIndex = 7
        Me.txtmailport.Text = "587"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label78.ForeColor = System.Drawing.Color.Green
        Me.Label78.Location = New System.Drawing.Point(6, 16)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(267, 15)
        Me.Label78.TabIndex = 5
        Me.Label78.Text = "¡Especifique los datos de su servidor de correo!"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label77.ForeColor = System.Drawing.Color.Maroon
        Me.Label77.Location = New System.Drawing.Point(19, 110)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(257, 15)
        Me.Label77.TabIndex = 4
        Me.Label77.Text = "Si es mas de un correo separar por una coma (,)"
        '
        'txtrecip
        '
        Me.txtrecip.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtrecip.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrecip.Location = New System.Drawing.Point(19, 82)
        Me.txtrecip.MaxLength = 100
        Me.txtrecip.Name = "txtrecip"
        Me.txtrecip.Size = New System.Drawing.Size(323, 25)
        Me.txtrecip.TabIndex = 3
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(16, 20)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(186, 17)
        Me.Label74.TabIndex = 0
        Me.Label74.Text = "Dirección de Correo que Envia"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label111)
        Me.TabPage7.Controls.Add(Me.TxtApKey)
    End Sub
End Class
