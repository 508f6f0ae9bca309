Partial Class invent
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.Label87.Size = New System.Drawing.Size(132, 25)
        Me.Label87.TabIndex = 97
        Me.Label87.Text = "Tipo de Producto"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito3
        '
        Me.txtdeposito3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito3.Location = New System.Drawing.Point(454, 619)
        Me.txtdeposito3.MaxLength = 10
        Me.txtdeposito3.Name = "txtdeposito3"
        Me.txtdeposito3.ReadOnly = True
        Me.txtdeposito3.Size = New System.Drawing.Size(75, 25)
        Me.txtdeposito3.TabIndex = 20
        Me.txtdeposito3.Tag = "."
        Me.txtdeposito3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(6, 185)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(129, 25)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Garantía"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtenproduce
        '
        Me.txtenproduce.BackColor = System.Drawing.Color.Gainsboro
        Me.txtenproduce.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtenproduce.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtenproduce.ForeColor = System.Drawing.Color.Red
        Me.txtenproduce.Location = New System.Drawing.Point(340, 699)
        Me.txtenproduce.Name = "txtenproduce"
        Me.txtenproduce.Size = New System.Drawing.Size(98, 25)
        Me.txtenproduce.TabIndex = 359
        Me.txtenproduce.Text = "0"
        Me.txtenproduce.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtidmarca
        '
        Me.txtidmarca.Enabled = False
        Me.txtidmarca.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidmarca.Location = New System.Drawing.Point(137, 133)
        Me.txtidmarca.MaxLength = 4
        Me.txtidmarca.Name = "txtidmarca"
        Me.txtidmarca.ReadOnly = True
        Me.txtidmarca.Size = New System.Drawing.Size(28, 25)
        Me.txtidmarca.TabIndex = 57
        Me.txtidmarca.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Black
        Me.Label60.Location = New System.Drawing.Point(462, 133)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(157, 25)
        Me.Label60.TabIndex = 168
        Me.Label60.Text = "Medida Empaque"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtapartadoe
        '
        Me.txtapartadoe.BackColor = System.Drawing.Color.Gainsboro
        Me.txtapartadoe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtapartadoe.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtapartadoe.ForeColor = System.Drawing.Color.Red
        Me.txtapartadoe.Location = New System.Drawing.Point(637, 699)
        Me.txtapartadoe.Name = "txtapartadoe"
        Me.txtapartadoe.Size = New System.Drawing.Size(98, 25)
        Me.txtapartadoe.TabIndex = 358
        Me.txtapartadoe.Text = "0"
        Me.txtapartadoe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtprecio1
        '
        Me.txtprecio1.Location = New System.Drawing.Point(140, 466)
        Me.txtprecio1.MaxLength = 20
        Me.txtprecio1.Name = "txtprecio1"
        Me.txtprecio1.ReadOnly = True
        Me.txtprecio1.Size = New System.Drawing.Size(98, 25)
        Me.txtprecio1.TabIndex = 10
        Me.txtprecio1.Tag = "."
        Me.txtprecio1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtprovee
        '
        Me.txtprovee.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprovee.Location = New System.Drawing.Point(166, 159)
        Me.txtprovee.MaxLength = 140
        Me.txtprovee.Name = "txtprovee"
        Me.txtprovee.ReadOnly = True
        Me.txtprovee.Size = New System.Drawing.Size(249, 25)
        Me.txtprovee.TabIndex = 9
        '
        'txtcomprometido
        '
        Me.txtcomprometido.BackColor = System.Drawing.Color.Gainsboro
        Me.txtcomprometido.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtcomprometido.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcomprometido.ForeColor = System.Drawing.Color.Red
        Me.txtcomprometido.Location = New System.Drawing.Point(340, 673)
        Me.txtcomprometido.Name = "txtcomprometido"
        Me.txtcomprometido.Size = New System.Drawing.Size(98, 25)
        Me.txtcomprometido.TabIndex = 357
        Me.txtcomprometido.Text = "0"
        Me.txtcomprometido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmarca
        '
        Me.txtmarca.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmarca.Location = New System.Drawing.Point(166, 133)
        Me.txtmarca.MaxLength = 70
        Me.txtmarca.Name = "txtmarca"
        Me.txtmarca.ReadOnly = True
        Me.txtmarca.Size = New System.Drawing.Size(249, 25)
        Me.txtmarca.TabIndex = 7
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Maroon
        Me.Label28.Location = New System.Drawing.Point(9, 466)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(129, 25)
        Me.Label28.TabIndex = 62
        Me.Label28.Text = "Precio 1 (PVP)"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbempaque
        '
        Me.cmbempaque.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbempaque.Enabled = False
        Me.cmbempaque.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbempaque.FormattingEnabled = True
        Me.cmbempaque.Location = New System.Drawing.Point(621, 133)
        Me.cmbempaque.MaxLength = 5
        Me.cmbempaque.Name = "cmbempaque"
        Me.cmbempaque.Size = New System.Drawing.Size(114, 25)
        Me.cmbempaque.TabIndex = 167
        '
        'txtsucursal
        '
        Me.txtsucursal.BackColor = System.Drawing.Color.Gainsboro
        Me.txtsucursal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtsucursal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsucursal.ForeColor = System.Drawing.Color.Red
        Me.txtsucursal.Location = New System.Drawing.Point(123, 699)
        Me.txtsucursal.Name = "txtsucursal"
        Me.txtsucursal.Size = New System.Drawing.Size(98, 25)
        Me.txtsucursal.TabIndex = 356
        Me.txtsucursal.Text = "0"
        Me.txtsucursal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(462, 185)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(157, 25)
        Me.Label32.TabIndex = 118
        Me.Label32.Text = "Considerar Agotado"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtprecio2
        '
        Me.txtprecio2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprecio2.Location = New System.Drawing.Point(140, 492)
        Me.txtprecio2.MaxLength = 20
        Me.txtprecio2.Name = "txtprecio2"
        Me.txtprecio2.ReadOnly = True
        Me.txtprecio2.Size = New System.Drawing.Size(98, 25)
        Me.txtprecio2.TabIndex = 11
        Me.txtprecio2.Tag = "."
        Me.txtprecio2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(6, 159)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(129, 25)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Proveedor"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label110
        '
        Me.Label110.BackColor = System.Drawing.Color.DimGray
        Me.Label110.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label110.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label110.Location = New System.Drawing.Point(9, 452)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(282, 13)
        Me.Label110.TabIndex = 355
        Me.Label110.Text = "Precios de Venta definido como principal"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdsublinea
        '
        Me.cmdsublinea.Enabled = False
        Me.cmdsublinea.Location = New System.Drawing.Point(418, 80)
        Me.cmdsublinea.Name = "cmdsublinea"
        Me.cmdsublinea.Size = New System.Drawing.Size(38, 26)
        Me.cmdsublinea.TabIndex = 4
        Me.cmdsublinea.Text = "..."
        Me.cmdsublinea.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(9, 492)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(129, 25)
        Me.Label29.TabIndex = 64
        Me.Label29.Text = "Precio 2 (Mayor)"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtextras
        '
        Me.txtextras.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtextras.Location = New System.Drawing.Point(137, 211)
        Me.txtextras.MaxLength = 100
        Me.txtextras.Name = "txtextras"
        Me.txtextras.ReadOnly = True
        Me.txtextras.Size = New System.Drawing.Size(319, 25)
        Me.txtextras.TabIndex = 8
        '
        'Label109
        '
        Me.Label109.BackColor = System.Drawing.Color.DimGray
        Me.Label109.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label109.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label109.Location = New System.Drawing.Point(554, 451)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(51, 14)
        Me.Label109.TabIndex = 354
        Me.Label109.Text = "Aplicación"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtiddep
        '
        Me.txtiddep.Enabled = False
        Me.txtiddep.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtiddep.Location = New System.Drawing.Point(137, 55)
        Me.txtiddep.MaxLength = 4
        Me.txtiddep.Name = "txtiddep"
        Me.txtiddep.ReadOnly = True
        Me.txtiddep.Size = New System.Drawing.Size(28, 25)
        Me.txtiddep.TabIndex = 54
        Me.txtiddep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtprecio3
        '
        Me.txtprecio3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprecio3.Location = New System.Drawing.Point(140, 518)
        Me.txtprecio3.MaxLength = 20
        Me.txtprecio3.Name = "txtprecio3"
        Me.txtprecio3.ReadOnly = True
        Me.txtprecio3.Size = New System.Drawing.Size(98, 25)
        Me.txtprecio3.TabIndex = 12
        Me.txtprecio3.Tag = "."
        Me.txtprecio3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(6, 211)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(129, 25)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Extras"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label108
        '
        Me.Label108.BackColor = System.Drawing.Color.DimGray
        Me.Label108.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label108.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label108.Location = New System.Drawing.Point(293, 452)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(149, 13)
        Me.Label108.TabIndex = 353
        Me.Label108.Text = "Precio calculado al Cambio"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmddepart
        '
        Me.cmddepart.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmddepart.Enabled = False
        Me.cmddepart.FlatAppearance.BorderSize = 0
        Me.cmddepart.Location = New System.Drawing.Point(418, 54)
        Me.cmddepart.Name = "cmddepart"
        Me.cmddepart.Size = New System.Drawing.Size(38, 26)
        Me.cmddepart.TabIndex = 3
        Me.cmddepart.Text = "..."
        Me.cmddepart.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(9, 518)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(129, 25)
        Me.Label30.TabIndex = 66
        Me.Label30.Text = "Precio 3 (Oferta)"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label107
        '
        Me.Label107.BackColor = System.Drawing.Color.DimGray
        Me.Label107.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label107.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label107.Location = New System.Drawing.Point(501, 451)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(51, 14)
        Me.Label107.TabIndex = 352
        Me.Label107.Text = "% Impuesto"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtidprovee
        '
        Me.txtidprovee.Enabled = False
        Me.txtidprovee.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidprovee.Location = New System.Drawing.Point(137, 159)
        Me.txtidprovee.MaxLength = 4
        Me.txtidprovee.Name = "txtidprovee"
        Me.txtidprovee.ReadOnly = True
        Me.txtidprovee.Size = New System.Drawing.Size(28, 25)
        Me.txtidprovee.TabIndex = 52
        Me.txtidprovee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtprecio4
        '
        Me.txtprecio4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprecio4.Location = New System.Drawing.Point(140, 544)
        Me.txtprecio4.MaxLength = 20
        Me.txtprecio4.Name = "txtprecio4"
        Me.txtprecio4.ReadOnly = True
        Me.txtprecio4.Size = New System.Drawing.Size(98, 25)
        Me.txtprecio4.TabIndex = 13
        Me.txtprecio4.Tag = "."
        Me.txtprecio4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Gainsboro
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.DimGray
        Me.Label11.Location = New System.Drawing.Point(463, 296)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(272, 19)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Precio de Costo Full"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label106
        '
        Me.Label106.BackColor = System.Drawing.Color.DimGray
        Me.Label106.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label106.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.Gold
        Me.Label106.Location = New System.Drawing.Point(444, 451)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(56, 14)
        Me.Label106.TabIndex = 351
        Me.Label106.Text = "% Ganancia"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label71
        '
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label71.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.Maroon
        Me.Label71.Location = New System.Drawing.Point(7, 259)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(129, 25)
        Me.Label71.TabIndex = 322
        Me.Label71.Text = "Moneda"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(9, 544)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(129, 25)
        Me.Label31.TabIndex = 68
        Me.Label31.Text = "Precio 4 (Alterno)"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbmonedappal
        '
        Me.cmbmonedappal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmonedappal.Enabled = False
        Me.cmbmonedappal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbmonedappal.FormattingEnabled = True
        Me.cmbmonedappal.Location = New System.Drawing.Point(138, 259)
        Me.cmbmonedappal.MaxLength = 5
        Me.cmbmonedappal.Name = "cmbmonedappal"
        Me.cmbmonedappal.Size = New System.Drawing.Size(151, 25)
        Me.cmbmonedappal.TabIndex = 323
        '
        'Label105
        '
        Me.Label105.BackColor = System.Drawing.Color.DimGray
        Me.Label105.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label105.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.ForeColor = System.Drawing.Color.Gold
        Me.Label105.Location = New System.Drawing.Point(654, 518)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(62, 25)
        Me.Label105.TabIndex = 350
        Me.Label105.Text = "Unidades"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.Gainsboro
        Me.Label67.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.Maroon
        Me.Label67.Location = New System.Drawing.Point(224, 699)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(113, 25)
        Me.Label67.TabIndex = 320
        Me.Label67.Text = "En Producción"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtpr1
        '
        Me.txtpr1.Location = New System.Drawing.Point(444, 466)
        Me.txtpr1.MaxLength = 8
        Me.txtpr1.Name = "txtpr1"
        Me.txtpr1.ReadOnly = True
        Me.txtpr1.Size = New System.Drawing.Size(56, 25)
        Me.txtpr1.TabIndex = 23
        Me.txtpr1.Tag = "."
        Me.txtpr1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.Color.Gray
        Me.Label73.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label73.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.White
        Me.Label73.Location = New System.Drawing.Point(241, 466)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(50, 25)
        Me.Label73.TabIndex = 324
        Me.Label73.Text = "Bs.$$$"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label104
        '
        Me.Label104.BackColor = System.Drawing.Color.DimGray
        Me.Label104.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label104.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.ForeColor = System.Drawing.Color.Gold
        Me.Label104.Location = New System.Drawing.Point(654, 492)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(62, 25)
        Me.Label104.TabIndex = 349
        Me.Label104.Text = "Unidades"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtpr2
        '
        Me.txtpr2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpr2.Location = New System.Drawing.Point(444, 492)
        Me.txtpr2.MaxLength = 8
        Me.txtpr2.Name = "txtpr2"
        Me.txtpr2.ReadOnly = True
        Me.txtpr2.Size = New System.Drawing.Size(56, 25)
        Me.txtpr2.TabIndex = 24
        Me.txtpr2.Tag = "."
        Me.txtpr2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.Color.Gray
        Me.Label75.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label75.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.White
        Me.Label75.Location = New System.Drawing.Point(241, 492)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(50, 25)
        Me.Label75.TabIndex = 325
        Me.Label75.Text = "Bs.$$$"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label103
        '
        Me.Label103.BackColor = System.Drawing.Color.Gainsboro
        Me.Label103.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label103.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label103.Location = New System.Drawing.Point(554, 570)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(52, 25)
        Me.Label103.TabIndex = 348
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.DarkCyan
        Me.Label46.Location = New System.Drawing.Point(59, 813)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(254, 13)
        Me.Label46.TabIndex = 175
        Me.Label46.Text = "Código usado para diferenciación de productos"
        '
        'txtpr3
        '
        Me.txtpr3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpr3.Location = New System.Drawing.Point(444, 518)
        Me.txtpr3.MaxLength = 8
        Me.txtpr3.Name = "txtpr3"
        Me.txtpr3.ReadOnly = True
        Me.txtpr3.Size = New System.Drawing.Size(56, 25)
        Me.txtpr3.TabIndex = 25
        Me.txtpr3.Tag = "."
        Me.txtpr3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.Color.Gray
        Me.Label76.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label76.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.White
        Me.Label76.Location = New System.Drawing.Point(241, 518)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(50, 25)
        Me.Label76.TabIndex = 326
        Me.Label76.Text = "Bs.$$$"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label102
        '
        Me.Label102.BackColor = System.Drawing.Color.Gainsboro
        Me.Label102.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label102.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label102.Location = New System.Drawing.Point(554, 544)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(52, 25)
        Me.Label102.TabIndex = 347
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtintercode
        '
        Me.txtintercode.Location = New System.Drawing.Point(190, 784)
        Me.txtintercode.MaxLength = 18
        Me.txtintercode.Name = "txtintercode"
        Me.txtintercode.ReadOnly = True
        Me.txtintercode.Size = New System.Drawing.Size(123, 25)
        Me.txtintercode.TabIndex = 173
        '
        'txtpr4
        '
        Me.txtpr4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpr4.Location = New System.Drawing.Point(444, 544)
        Me.txtpr4.MaxLength = 8
        Me.txtpr4.Name = "txtpr4"
        Me.txtpr4.ReadOnly = True
        Me.txtpr4.Size = New System.Drawing.Size(56, 25)
        Me.txtpr4.TabIndex = 26
        Me.txtpr4.Tag = "."
        Me.txtpr4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.Color.Gray
        Me.Label83.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label83.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.White
        Me.Label83.Location = New System.Drawing.Point(241, 544)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(50, 25)
        Me.Label83.TabIndex = 327
        Me.Label83.Text = "Bs.$$$"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Gainsboro
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(554, 466)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(52, 25)
        Me.Label14.TabIndex = 346
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.Label63.ForeColor = System.Drawing.Color.Maroon
        Me.Label63.Location = New System.Drawing.Point(608, 570)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(111, 25)
        Me.Label63.TabIndex = 172
        Me.Label63.Text = "Precio Total Por Empaque"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt3mas
        '
        Me.txt3mas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt3mas.Location = New System.Drawing.Point(608, 518)
        Me.txt3mas.MaxLength = 5
        Me.txt3mas.Name = "txt3mas"
        Me.txt3mas.ReadOnly = True
        Me.txt3mas.Size = New System.Drawing.Size(45, 25)
        Me.txt3mas.TabIndex = 28
        Me.txt3mas.Tag = "."
        '
        'Label86
        '
        Me.Label86.BackColor = System.Drawing.Color.Gray
        Me.Label86.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label86.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.White
        Me.Label86.Location = New System.Drawing.Point(241, 570)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(50, 25)
        Me.Label86.TabIndex = 328
        Me.Label86.Text = "Bs.$$$"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.DimGray
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Gold
        Me.Label16.Location = New System.Drawing.Point(554, 518)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 25)
        Me.Label16.TabIndex = 345
        Me.Label16.Text = "Mas de"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtpr5
        '
        Me.txtpr5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpr5.Location = New System.Drawing.Point(444, 570)
        Me.txtpr5.MaxLength = 8
        Me.txtpr5.Name = "txtpr5"
        Me.txtpr5.ReadOnly = True
        Me.txtpr5.Size = New System.Drawing.Size(56, 25)
        Me.txtpr5.TabIndex = 164
        Me.txtpr5.Tag = "."
        Me.txtpr5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Chkserial
        '
        Me.Chkserial.AutoSize = True
        Me.Chkserial.BackColor = System.Drawing.Color.Transparent
        Me.Chkserial.Enabled = False
        Me.Chkserial.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chkserial.Location = New System.Drawing.Point(140, 757)
        Me.Chkserial.Name = "Chkserial"
        Me.Chkserial.Size = New System.Drawing.Size(74, 21)
        Me.Chkserial.TabIndex = 29
        Me.Chkserial.Text = "Seriales"
        Me.Chkserial.UseVisualStyleBackColor = False
        '
        'lblpreciop1
        '
        Me.lblpreciop1.BackColor = System.Drawing.Color.DarkGray
        Me.lblpreciop1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpreciop1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpreciop1.ForeColor = System.Drawing.Color.White
        Me.lblpreciop1.Location = New System.Drawing.Point(293, 466)
        Me.lblpreciop1.Name = "lblpreciop1"
        Me.lblpreciop1.Size = New System.Drawing.Size(98, 25)
        Me.lblpreciop1.TabIndex = 329
        Me.lblpreciop1.Text = "0"
        Me.lblpreciop1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label101
        '
        Me.Label101.BackColor = System.Drawing.Color.DimGray
        Me.Label101.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label101.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.Gold
        Me.Label101.Location = New System.Drawing.Point(554, 492)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(52, 25)
        Me.Label101.TabIndex = 344
        Me.Label101.Text = "Mas de"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label52.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.Black
        Me.Label52.Location = New System.Drawing.Point(9, 570)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(129, 25)
        Me.Label52.TabIndex = 165
        Me.Label52.Text = "Precio 5 (Empaq)"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Gainsboro
        Me.Label50.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Maroon
        Me.Label50.Location = New System.Drawing.Point(9, 699)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(111, 25)
        Me.Label50.TabIndex = 92
        Me.Label50.Text = "Sucursales"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpreciop2
        '
        Me.lblpreciop2.BackColor = System.Drawing.Color.DarkGray
        Me.lblpreciop2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpreciop2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpreciop2.ForeColor = System.Drawing.Color.White
        Me.lblpreciop2.Location = New System.Drawing.Point(293, 492)
        Me.lblpreciop2.Name = "lblpreciop2"
        Me.lblpreciop2.Size = New System.Drawing.Size(98, 25)
        Me.lblpreciop2.TabIndex = 330
        Me.lblpreciop2.Text = "0"
        Me.lblpreciop2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txteiva1
        '
        Me.txteiva1.BackColor = System.Drawing.Color.DarkGray
        Me.txteiva1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txteiva1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txteiva1.ForeColor = System.Drawing.Color.White
        Me.txteiva1.Location = New System.Drawing.Point(502, 466)
        Me.txteiva1.Name = "txteiva1"
        Me.txteiva1.Size = New System.Drawing.Size(50, 129)
        Me.txteiva1.TabIndex = 339
        Me.txteiva1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtprecio5
        '
        Me.txtprecio5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprecio5.Location = New System.Drawing.Point(140, 570)
        Me.txtprecio5.MaxLength = 20
        Me.txtprecio5.Name = "txtprecio5"
        Me.txtprecio5.ReadOnly = True
        Me.txtprecio5.Size = New System.Drawing.Size(98, 25)
        Me.txtprecio5.TabIndex = 163
        Me.txtprecio5.Tag = "."
        Me.txtprecio5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtalerta
        '
        Me.txtalerta.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtalerta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtalerta.Location = New System.Drawing.Point(224, 836)
        Me.txtalerta.MaxLength = 250
        Me.txtalerta.Name = "txtalerta"
        Me.txtalerta.Size = New System.Drawing.Size(516, 25)
        Me.txtalerta.TabIndex = 94
        '
        'lblpreciop3
        '
        Me.lblpreciop3.BackColor = System.Drawing.Color.DarkGray
        Me.lblpreciop3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpreciop3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpreciop3.ForeColor = System.Drawing.Color.White
        Me.lblpreciop3.Location = New System.Drawing.Point(293, 518)
        Me.lblpreciop3.Name = "lblpreciop3"
        Me.lblpreciop3.Size = New System.Drawing.Size(98, 25)
        Me.lblpreciop3.TabIndex = 331
        Me.lblpreciop3.Text = "0"
        Me.lblpreciop3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label95
        '
        Me.Label95.BackColor = System.Drawing.Color.DarkGray
        Me.Label95.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label95.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.ForeColor = System.Drawing.Color.White
        Me.Label95.Location = New System.Drawing.Point(392, 570)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(50, 25)
        Me.Label95.TabIndex = 338
        Me.Label95.Text = "Bs.$$$"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.SteelBlue
        Me.Label56.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label56.ForeColor = System.Drawing.Color.White
        Me.Label56.Location = New System.Drawing.Point(11, 905)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(428, 18)
        Me.Label56.TabIndex = 131
        Me.Label56.Text = "Restricciones"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label35.ForeColor = System.Drawing.Color.DarkRed
        Me.Label35.Location = New System.Drawing.Point(612, 435)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(126, 54)
        Me.Label35.TabIndex = 95
        Me.Label35.Text = "Formula de Precios de Venta: Costo + Ganancia + Iva"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblpreciop4
        '
        Me.lblpreciop4.BackColor = System.Drawing.Color.DarkGray
        Me.lblpreciop4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpreciop4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpreciop4.ForeColor = System.Drawing.Color.White
        Me.lblpreciop4.Location = New System.Drawing.Point(293, 544)
        Me.lblpreciop4.Name = "lblpreciop4"
        Me.lblpreciop4.Size = New System.Drawing.Size(98, 25)
        Me.lblpreciop4.TabIndex = 332
        Me.lblpreciop4.Text = "0"
        Me.lblpreciop4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label97
        '
        Me.Label97.BackColor = System.Drawing.Color.DarkGray
        Me.Label97.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label97.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.White
        Me.Label97.Location = New System.Drawing.Point(392, 544)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(50, 25)
        Me.Label97.TabIndex = 337
        Me.Label97.Text = "Bs.$$$"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.SteelBlue
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(9, 734)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(731, 18)
        Me.Label34.TabIndex = 122
        Me.Label34.Text = "Otros"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label96
        '
        Me.Label96.BackColor = System.Drawing.Color.SteelBlue
        Me.Label96.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.White
        Me.Label96.Location = New System.Drawing.Point(9, 598)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(212, 18)
        Me.Label96.TabIndex = 100
        Me.Label96.Text = "Existencia Principal"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblpreciop5
        '
        Me.lblpreciop5.BackColor = System.Drawing.Color.DarkGray
        Me.lblpreciop5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpreciop5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpreciop5.ForeColor = System.Drawing.Color.White
        Me.lblpreciop5.Location = New System.Drawing.Point(293, 570)
        Me.lblpreciop5.Name = "lblpreciop5"
        Me.lblpreciop5.Size = New System.Drawing.Size(98, 25)
        Me.lblpreciop5.TabIndex = 333
        Me.lblpreciop5.Text = "0"
        Me.lblpreciop5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.DarkGray
        Me.Label98.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label98.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.White
        Me.Label98.Location = New System.Drawing.Point(392, 518)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(50, 25)
        Me.Label98.TabIndex = 336
        Me.Label98.Text = "Bs.$$$"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.Color.DarkGray
        Me.Label100.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label100.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.White
        Me.Label100.Location = New System.Drawing.Point(392, 466)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(50, 25)
        Me.Label100.TabIndex = 334
        Me.Label100.Text = "Bs.$$$"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.DarkGray
        Me.Label99.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label99.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.White
        Me.Label99.Location = New System.Drawing.Point(392, 492)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(50, 25)
        Me.Label99.TabIndex = 335
        Me.Label99.Text = "Bs.$$$"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label122
        '
        Me.Label122.BackColor = System.Drawing.Color.SteelBlue
        Me.Label122.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.ForeColor = System.Drawing.Color.White
        Me.Label122.Location = New System.Drawing.Point(9, 413)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(729, 18)
        Me.Label122.TabIndex = 398
        Me.Label122.Text = "Precios de Venta"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(779, 601)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Estadística"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl2, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(773, 595)
        Me.TableLayoutPanel1.TabIndex = 113
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(3, 3)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(767, 589)
        Me.TabControl2.TabIndex = 1
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(759, 559)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Ultimos Movimientos"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.dbhistoric, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(753, 553)
        Me.TableLayoutPanel6.TabIndex = 255
        '
        'dbhistoric
        '
        Me.dbhistoric.AllowUserToAddRows = False
        Me.dbhistoric.AllowUserToDeleteRows = False
        Me.dbhistoric.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.dbhistoric.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dbhistoric.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbhistoric.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dbhistoric.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbhistoric.Location = New System.Drawing.Point(3, 46)
        Me.dbhistoric.Name = "dbhistoric"
        Me.dbhistoric.ReadOnly = True
        Me.dbhistoric.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbhistoric.Size = New System.Drawing.Size(747, 504)
        Me.dbhistoric.TabIndex = 8
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 5
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 114.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 59.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 114.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.ToolStrip3, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.datePeriodoDesde, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label21, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label18, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.datePeriodoHasta, 3, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(747, 37)
        Me.TableLayoutPanel3.TabIndex = 9
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.ToolStripSeparator1, Me.lblTipoReporte, Me.ToolStripSeparator7, Me.tlprt1, Me.tlexport, Me.ToolStripSeparator8, Me.ToolStripLabel1})
        Me.ToolStrip3.Location = New System.Drawing.Point(345, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(402, 37)
        Me.ToolStrip3.TabIndex = 42
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripSeparator10, Me.SoloEntradasYSalidasRealesToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.application_form_magnify
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(45, 34)
        Me.ToolStripDropDownButton1.ToolTipText = "Opciones de Consulta"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem3.Text = "Movimientos"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem4.Text = "Informe de Ventas"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(166, 6)
        '
        'SoloEntradasYSalidasRealesToolStripMenuItem
        '
        Me.SoloEntradasYSalidasRealesToolStripMenuItem.Name = "SoloEntradasYSalidasRealesToolStripMenuItem"
        Me.SoloEntradasYSalidasRealesToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.SoloEntradasYSalidasRealesToolStripMenuItem.Text = "Entradas y Salidas"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 37)
        '
        'lblTipoReporte
        '
        Me.lblTipoReporte.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoReporte.ForeColor = System.Drawing.Color.Gray
        Me.lblTipoReporte.Name = "lblTipoReporte"
        Me.lblTipoReporte.Size = New System.Drawing.Size(80, 34)
        Me.lblTipoReporte.Text = "Movimientos"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 37)
        '
        'tlprt1
        '
        Me.tlprt1.Enabled = False
        Me.tlprt1.Image = My.Resources.Resources.printer_empty
        Me.tlprt1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlprt1.Name = "tlprt1"
        Me.tlprt1.Size = New System.Drawing.Size(36, 34)
        '
        'tlexport
        '
        Me.tlexport.Enabled = False
        Me.tlexport.Image = My.Resources.Resources.arrow_switch
        Me.tlexport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlexport.Name = "tlexport"
        Me.tlexport.Size = New System.Drawing.Size(36, 34)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 37)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.DarkGreen
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(174, 34)
        Me.ToolStripLabel1.Text = "Doble click sobre registro para ver mas"
        '
        'datePeriodoDesde
        '
        Me.datePeriodoDesde.Dock = System.Windows.Forms.DockStyle.Fill
        Me.datePeriodoDesde.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datePeriodoDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.datePeriodoDesde.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.datePeriodoDesde.Location = New System.Drawing.Point(61, 3)
        Me.datePeriodoDesde.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.datePeriodoDesde.Name = "datePeriodoDesde"
        Me.datePeriodoDesde.Size = New System.Drawing.Size(108, 25)
        Me.datePeriodoDesde.TabIndex = 35
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(3, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(52, 37)
        Me.Label21.TabIndex = 33
        Me.Label21.Text = "Desde"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(175, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 37)
        Me.Label18.TabIndex = 34
        Me.Label18.Text = "Hasta"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'datePeriodoHasta
        '
        Me.datePeriodoHasta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.datePeriodoHasta.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datePeriodoHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.datePeriodoHasta.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.datePeriodoHasta.Location = New System.Drawing.Point(234, 3)
        Me.datePeriodoHasta.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.datePeriodoHasta.Name = "datePeriodoHasta"
        Me.datePeriodoHasta.Size = New System.Drawing.Size(108, 25)
        Me.datePeriodoHasta.TabIndex = 36
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Panel1)
        Me.TabPage5.Controls.Add(Me.DbEstadistics)
        Me.TabPage5.Controls.Add(Me.ToolStrip2)
        Me.TabPage5.Location = New System.Drawing.Point(4, 26)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(759, 559)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "Valoración"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblutimafecha)
        Me.Panel1.Controls.Add(Me.LbltrasladosdesdeSuc)
        Me.Panel1.Controls.Add(Me.lblcostocopy)
        Me.Panel1.Controls.Add(Me.lblcostoponderado)
        Me.Panel1.Controls.Add(Me.lblinventinicial)
        Me.Panel1.Controls.Add(Me.lblpromingproduce)
        Me.Panel1.Controls.Add(Me.lblcostoinicial)
        Me.Panel1.Controls.Add(Me.lblpromcostcomp)
        Me.Panel1.Controls.Add(Me.lblprominvinicia)
        Me.Panel1.Controls.Add(Me.lblcostcomp)
        Me.Panel1.Controls.Add(Me.lblentradas)
        Me.Panel1.Controls.Add(Me.lblcantcomp)
        Me.Panel1.Controls.Add(Me.lblcostoentradas)
        Me.Panel1.Controls.Add(Me.lblcostoingproduce)
        Me.Panel1.Controls.Add(Me.lblpromentradas)
        Me.Panel1.Controls.Add(Me.lblcantingproduce)
        Me.Panel1.Controls.Add(Me.lblsalidas)
        Me.Panel1.Controls.Add(Me.lblpromproduce)
        Me.Panel1.Controls.Add(Me.lblprosalida)
        Me.Panel1.Controls.Add(Me.lblcostoproduce)
        Me.Panel1.Controls.Add(Me.lblajustado)
        Me.Panel1.Controls.Add(Me.lblcantproduce)
        Me.Panel1.Controls.Add(Me.lblcostoajustado)
        Me.Panel1.Controls.Add(Me.lblhoyentratotal)
        Me.Panel1.Controls.Add(Me.lblproajusta)
        Me.Panel1.Controls.Add(Me.lblhoyentra)
        Me.Panel1.Controls.Add(Me.lblcostosalidas)
        Me.Panel1.Controls.Add(Me.lblcostorealvendido)
        Me.Panel1.Controls.Add(Me.LbltrasladosaSuc)
        Me.Panel1.Controls.Add(Me.lblhoytotal)
        Me.Panel1.Controls.Add(Me.lblhoysale)
        Me.Panel1.Location = New System.Drawing.Point(261, 244)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(236, 70)
        Me.Panel1.TabIndex = 303
        Me.Panel1.Visible = False
        '
        'lblutimafecha
        '
        Me.lblutimafecha.AutoSize = True
        Me.lblutimafecha.ForeColor = System.Drawing.Color.Blue
        Me.lblutimafecha.Location = New System.Drawing.Point(3, 0)
        Me.lblutimafecha.Name = "lblutimafecha"
        Me.lblutimafecha.Size = New System.Drawing.Size(33, 17)
        Me.lblutimafecha.TabIndex = 142
        Me.lblutimafecha.Text = "Hoy"
        Me.lblutimafecha.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbltrasladosdesdeSuc
        '
        Me.LbltrasladosdesdeSuc.AutoSize = True
        Me.LbltrasladosdesdeSuc.BackColor = System.Drawing.Color.Gray

    End Sub

End Class
