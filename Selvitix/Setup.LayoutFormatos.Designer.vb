Partial Class Setup
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        TabPageX.Controls.Add(Me.txtiva2)
        TabPageX.Controls.Add(Me.txtiva1)
        TabPageX.Controls.Add(Me.cmbuseriva)
        TabPageX.Location = New System.Drawing.Point(4, 22)
        TabPageX.Name = "TabPageX"
        TabPageX.Padding = New System.Windows.Forms.Padding(3)
        TabPageX.Size = New System.Drawing.Size(736, 436)
        TabPageX.TabIndex = 5
        TabPageX.Text = "Formatos"
        TabPageX.UseVisualStyleBackColor = True
        '
        'Label153
        '
        Me.Label153.BackColor = System.Drawing.Color.DarkGray
        Me.Label153.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label153.ForeColor = System.Drawing.Color.White
        Me.Label153.Location = New System.Drawing.Point(359, 130)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(112, 19)
        Me.Label153.TabIndex = 431
        Me.Label153.Text = "Unidad tributaría"
        Me.Label153.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtUnidadTributaria
        '
        Me.TxtUnidadTributaria.Enabled = False
        Me.TxtUnidadTributaria.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUnidadTributaria.Location = New System.Drawing.Point(359, 150)
        Me.TxtUnidadTributaria.MaxLength = 8
        Me.TxtUnidadTributaria.Name = "TxtUnidadTributaria"
        Me.TxtUnidadTributaria.Size = New System.Drawing.Size(112, 25)
        Me.TxtUnidadTributaria.TabIndex = 430
        '
        'lblmonedab
        '
        Me.lblmonedab.BackColor = System.Drawing.Color.DimGray
        Me.lblmonedab.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmonedab.ForeColor = System.Drawing.Color.White
        Me.lblmonedab.Location = New System.Drawing.Point(199, 265)
        Me.lblmonedab.Name = "lblmonedab"
        Me.lblmonedab.Size = New System.Drawing.Size(163, 22)
        Me.lblmonedab.TabIndex = 429
        Me.lblmonedab.Text = "0"
        Me.lblmonedab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblmonedaa
        '
        Me.lblmonedaa.BackColor = System.Drawing.Color.DimGray
        Me.lblmonedaa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmonedaa.ForeColor = System.Drawing.Color.White
        Me.lblmonedaa.Location = New System.Drawing.Point(199, 218)
        Me.lblmonedaa.Name = "lblmonedaa"
        Me.lblmonedaa.Size = New System.Drawing.Size(163, 22)
        Me.lblmonedaa.TabIndex = 428
        Me.lblmonedaa.Text = "0"
        Me.lblmonedaa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.DarkGray
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.White
        Me.Label42.Location = New System.Drawing.Point(199, 245)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(163, 19)
        Me.Label42.TabIndex = 427
        Me.Label42.Text = "Moneda B Pre-Definida"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnmoneychangue
        '
        Me.btnmoneychangue.Enabled = False
        Me.btnmoneychangue.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnmoneychangue.Location = New System.Drawing.Point(362, 197)
        Me.btnmoneychangue.Name = "btnmoneychangue"
        Me.btnmoneychangue.Size = New System.Drawing.Size(40, 91)
        Me.btnmoneychangue.TabIndex = 424
        Me.btnmoneychangue.Text = "..."
        Me.btnmoneychangue.UseVisualStyleBackColor = True
        '
        'Label213
        '
        Me.Label213.BackColor = System.Drawing.Color.DarkGray
        Me.Label213.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label213.ForeColor = System.Drawing.Color.White
        Me.Label213.Location = New System.Drawing.Point(199, 198)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(163, 19)
        Me.Label213.TabIndex = 421
        Me.Label213.Text = "Moneda A Pre-Definida"
        Me.Label213.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.DarkGray
        Me.Label49.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Location = New System.Drawing.Point(28, 198)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(165, 19)
        Me.Label49.TabIndex = 420
        Me.Label49.Text = "Moneda Principal del País"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Italic)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(25, 246)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(168, 43)
        Me.Label7.TabIndex = 419
        Me.Label7.Text = "Las Monedas A y B deben tener un valor de cambio en relación con la Moneda princi" &
    "pal."
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Gray
        Me.Label38.Location = New System.Drawing.Point(19, 178)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(137, 17)
        Me.Label38.TabIndex = 418
        Me.Label38.Text = "Formatos y Monedas"
        '
        'chkSiPvpOtra
        '
        Me.chkSiPvpOtra.AutoSize = True
        Me.chkSiPvpOtra.Enabled = False
        Me.chkSiPvpOtra.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSiPvpOtra.ForeColor = System.Drawing.Color.Black
        Me.chkSiPvpOtra.Location = New System.Drawing.Point(28, 304)
        Me.chkSiPvpOtra.Name = "chkSiPvpOtra"
        Me.chkSiPvpOtra.Size = New System.Drawing.Size(249, 21)
        Me.chkSiPvpOtra.TabIndex = 417
        Me.chkSiPvpOtra.Text = "Permitir los precios en otra moneda"
        Me.chkSiPvpOtra.UseVisualStyleBackColor = True
        '
        'cmbmoneda
        '
        Me.cmbmoneda.Enabled = False
        Me.cmbmoneda.FormattingEnabled = True
        Me.cmbmoneda.Location = New System.Drawing.Point(28, 219)
        Me.cmbmoneda.MaxLength = 5
        Me.cmbmoneda.Name = "cmbmoneda"
        Me.cmbmoneda.Size = New System.Drawing.Size(165, 21)
        Me.cmbmoneda.TabIndex = 416
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.DarkGray
        Me.Label47.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.Location = New System.Drawing.Point(497, 130)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(144, 19)
        Me.Label47.TabIndex = 379
        Me.Label47.Text = "En Renglón y Totales"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.DarkGray
        Me.Label50.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.White
        Me.Label50.Location = New System.Drawing.Point(355, 84)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(42, 19)
        Me.Label50.TabIndex = 373
        Me.Label50.Text = "ID"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblidcontribuye
        '
        Me.lblidcontribuye.BackColor = System.Drawing.Color.DimGray
        Me.lblidcontribuye.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcontribuye.ForeColor = System.Drawing.Color.White
        Me.lblidcontribuye.Location = New System.Drawing.Point(355, 103)
        Me.lblidcontribuye.Name = "lblidcontribuye"
        Me.lblidcontribuye.Size = New System.Drawing.Size(42, 22)
        Me.lblidcontribuye.TabIndex = 372
        Me.lblidcontribuye.Text = "0"
        Me.lblidcontribuye.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.DarkGray
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.White
        Me.Label41.Location = New System.Drawing.Point(240, 130)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(100, 19)
        Me.Label41.TabIndex = 370
        Me.Label41.Text = "Tasa Iva 1s"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.DarkGray
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.White
        Me.Label40.Location = New System.Drawing.Point(134, 130)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(100, 19)
        Me.Label40.TabIndex = 369
        Me.Label40.Text = "Tasa Iva 1s"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.DarkGray
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.White
        Me.Label39.Location = New System.Drawing.Point(28, 130)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(100, 19)
        Me.Label39.TabIndex = 368
        Me.Label39.Text = "Tasa Iva 1s"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label174
        '
        Me.Label174.BackColor = System.Drawing.Color.DarkGray
        Me.Label174.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label174.ForeColor = System.Drawing.Color.White
        Me.Label174.Location = New System.Drawing.Point(620, 36)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(101, 19)
        Me.Label174.TabIndex = 367
        Me.Label174.Text = "Impuesto"
        Me.Label174.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label173
        '
        Me.Label173.BackColor = System.Drawing.Color.DarkGray
        Me.Label173.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label173.ForeColor = System.Drawing.Color.White
        Me.Label173.Location = New System.Drawing.Point(527, 36)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(87, 19)
        Me.Label173.TabIndex = 366
        Me.Label173.Text = "Moneda"
        Me.Label173.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label172
        '
        Me.Label172.BackColor = System.Drawing.Color.DarkGray
        Me.Label172.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label172.ForeColor = System.Drawing.Color.White
        Me.Label172.Location = New System.Drawing.Point(449, 36)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(72, 19)
        Me.Label172.TabIndex = 365
        Me.Label172.Text = "ID Fiscal"
        Me.Label172.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.DarkGray
        Me.Label98.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.White
        Me.Label98.Location = New System.Drawing.Point(355, 36)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(89, 19)
        Me.Label98.TabIndex = 364
        Me.Label98.Text = "Código País"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label171
        '
        Me.Label171.BackColor = System.Drawing.Color.DarkGray
        Me.Label171.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label171.ForeColor = System.Drawing.Color.White
        Me.Label171.Location = New System.Drawing.Point(28, 52)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(43, 25)
        Me.Label171.TabIndex = 363
        Me.Label171.Text = "País"
        Me.Label171.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltaxname
        '
        Me.lbltaxname.BackColor = System.Drawing.Color.DimGray
        Me.lbltaxname.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltaxname.ForeColor = System.Drawing.Color.White
        Me.lbltaxname.Location = New System.Drawing.Point(620, 55)
        Me.lbltaxname.Name = "lbltaxname"
        Me.lbltaxname.Size = New System.Drawing.Size(101, 22)
        Me.lbltaxname.TabIndex = 356
        Me.lbltaxname.Text = "134439030"
        Me.lbltaxname.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblmonesimbol1
        '
        Me.lblmonesimbol1.BackColor = System.Drawing.Color.DimGray
        Me.lblmonesimbol1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmonesimbol1.ForeColor = System.Drawing.Color.White
        Me.lblmonesimbol1.Location = New System.Drawing.Point(527, 55)
        Me.lblmonesimbol1.Name = "lblmonesimbol1"
        Me.lblmonesimbol1.Size = New System.Drawing.Size(87, 22)
        Me.lblmonesimbol1.TabIndex = 354
        Me.lblmonesimbol1.Text = "134439030"
        Me.lblmonesimbol1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblelifisc
        '
        Me.lblelifisc.BackColor = System.Drawing.Color.DimGray
        Me.lblelifisc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblelifisc.ForeColor = System.Drawing.Color.White
        Me.lblelifisc.Location = New System.Drawing.Point(449, 55)
        Me.lblelifisc.Name = "lblelifisc"
        Me.lblelifisc.Size = New System.Drawing.Size(72, 22)
        Me.lblelifisc.TabIndex = 353
        Me.lblelifisc.Text = "134439030"
        Me.lblelifisc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label129.Location = New System.Drawing.Point(573, 213)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(23, 17)
        Me.Label129.TabIndex = 352
        Me.Label129.Text = " %"
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.Location = New System.Drawing.Point(485, 190)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(118, 17)
        Me.Label126.TabIndex = 351
        Me.Label126.Text = "Retenerme en IVA"
        '
        'txtmireten
        '
        Me.txtmireten.Enabled = False
        Me.txtmireten.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmireten.Location = New System.Drawing.Point(497, 210)
        Me.txtmireten.MaxLength = 5
        Me.txtmireten.Name = "txtmireten"
        Me.txtmireten.Size = New System.Drawing.Size(70, 25)
        Me.txtmireten.TabIndex = 350
        '
        'lblidcountry
        '
        Me.lblidcountry.BackColor = System.Drawing.Color.DimGray
        Me.lblidcountry.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcountry.ForeColor = System.Drawing.Color.White
        Me.lblidcountry.Location = New System.Drawing.Point(355, 55)
        Me.lblidcountry.Name = "lblidcountry"
        Me.lblidcountry.Size = New System.Drawing.Size(89, 22)
        Me.lblidcountry.TabIndex = 345
        Me.lblidcountry.Text = "0"
        Me.lblidcountry.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.Gray
        Me.Label63.Location = New System.Drawing.Point(497, 108)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(149, 17)
        Me.Label63.TabIndex = 336
        Me.Label63.Text = "Cantidad de Decimales"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Gray
        Me.Label61.Location = New System.Drawing.Point(19, 30)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(246, 17)
        Me.Label61.TabIndex = 314
        Me.Label61.Text = "Configuración de Región  (Rif, ID, NIT)"
        '
        'lblformatoseimp
        '
        Me.lblformatoseimp.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lblformatoseimp.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblformatoseimp.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblformatoseimp.ForeColor = System.Drawing.Color.White
        Me.lblformatoseimp.Location = New System.Drawing.Point(3, 3)
        Me.lblformatoseimp.Name = "lblformatoseimp"
        Me.lblformatoseimp.Size = New System.Drawing.Size(730, 20)
        Me.lblformatoseimp.TabIndex = 313
        Me.lblformatoseimp.Text = "Contribuyentes, Impuestos, Monedas"
        '
        'Label102
        '
        Me.Label102.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label102.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label102.Location = New System.Drawing.Point(494, 286)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(231, 39)
        Me.Label102.TabIndex = 304
        Me.Label102.Text = "El formato de fecha se hereda de la configuración regional del equipo"
        '
        'rbt2
        '
        Me.rbt2.AutoSize = True
        Me.rbt2.Enabled = False
        Me.rbt2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbt2.Location = New System.Drawing.Point(611, 262)
        Me.rbt2.Name = "rbt2"
        Me.rbt2.Size = New System.Drawing.Size(98, 21)
        Me.rbt2.TabIndex = 302
        Me.rbt2.Text = "mm/dd/yyyy"
        Me.rbt2.UseVisualStyleBackColor = True
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label100.Location = New System.Drawing.Point(485, 242)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(118, 17)
        Me.Label100.TabIndex = 301
        Me.Label100.Text = "Formato de Fecha"
        '
        'rbt1
        '
        Me.rbt1.AutoSize = True
        Me.rbt1.Checked = True
        Me.rbt1.Enabled = False
        Me.rbt1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbt1.Location = New System.Drawing.Point(497, 262)
        Me.rbt1.Name = "rbt1"
        Me.rbt1.Size = New System.Drawing.Size(98, 21)
        Me.rbt1.TabIndex = 300
        Me.rbt1.TabStop = True
        Me.rbt1.Text = "dd/mm/yyyy"
        Me.rbt1.UseVisualStyleBackColor = True
        '
        'cmbcountry
        '
        Me.cmbcountry.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbcountry.Enabled = False
        Me.cmbcountry.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcountry.FormattingEnabled = True
        Me.cmbcountry.Location = New System.Drawing.Point(74, 52)
        Me.cmbcountry.MaxLength = 10
        Me.cmbcountry.Name = "cmbcountry"
        Me.cmbcountry.Size = New System.Drawing.Size(275, 25)
        Me.cmbcountry.TabIndex = 297
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Gray
        Me.Label60.Location = New System.Drawing.Point(19, 80)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(234, 17)
        Me.Label60.TabIndex = 291
        Me.Label60.Text = "Tipo de Contribuyente de Impuestos"
        '
        'Nutotales
        '
        Me.Nutotales.Enabled = False
        Me.Nutotales.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nutotales.Location = New System.Drawing.Point(497, 150)
        Me.Nutotales.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Nutotales.Name = "Nutotales"
        Me.Nutotales.Size = New System.Drawing.Size(144, 25)
        Me.Nutotales.TabIndex = 33
        Me.Nutotales.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtiva3
        '
        Me.txtiva3.Enabled = False
        Me.txtiva3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtiva3.Location = New System.Drawing.Point(240, 150)
        Me.txtiva3.MaxLength = 8
        Me.txtiva3.Name = "txtiva3"
        Me.txtiva3.Size = New System.Drawing.Size(100, 25)
        Me.txtiva3.TabIndex = 6
        '
        'txtiva2
        '
        Me.txtiva2.Enabled = False
        Me.txtiva2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtiva2.Location = New System.Drawing.Point(134, 150)
        Me.txtiva2.MaxLength = 8
        Me.txtiva2.Name = "txtiva2"
        Me.txtiva2.Size = New System.Drawing.Size(100, 25)
        Me.txtiva2.TabIndex = 4
        '
        'txtiva1
        '
        Me.txtiva1.Enabled = False
        Me.txtiva1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtiva1.Location = New System.Drawing.Point(28, 150)
        Me.txtiva1.MaxLength = 8
        Me.txtiva1.Name = "txtiva1"
        Me.txtiva1.Size = New System.Drawing.Size(100, 25)
        Me.txtiva1.TabIndex = 2
        '
        'cmbuseriva
        '
        Me.cmbuseriva.Enabled = False
        Me.cmbuseriva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbuseriva.FormattingEnabled = True
        Me.cmbuseriva.Location = New System.Drawing.Point(28, 100)
        Me.cmbuseriva.Name = "cmbuseriva"
        Me.cmbuseriva.Size = New System.Drawing.Size(321, 25)
        Me.cmbuseriva.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.LinkLabel3)
        Me.TabPage3.Controls.Add(Me.g11)
        Me.TabPage3.Controls.Add(Me.Label112)
        Me.TabPage3.Controls.Add(Me.Label68)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(736, 436)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Documentos"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.Location = New System.Drawing.Point(21, 405)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(189, 17)
        Me.LinkLabel3.TabIndex = 317
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Restaurar valores por defecto"
        '
        'g11
        '
        Me.g11.Controls.Add(Me.TabPage11)
        Me.g11.Controls.Add(Me.TabPage12)
        Me.g11.Controls.Add(Me.TabPage13)
        Me.g11.Enabled = False
        Me.g11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.g11.Location = New System.Drawing.Point(6, 26)
        Me.g11.Name = "g11"
        Me.g11.SelectedIndex = 0
        Me.g11.Size = New System.Drawing.Size(738, 376)
        Me.g11.TabIndex = 316
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.TxtSerieNumberB)
        Me.TabPage11.Controls.Add(Me.Label272)
        Me.TabPage11.Controls.Add(Me.TxtSerieNumberA)
        Me.TabPage11.Controls.Add(Me.Label196)
        Me.TabPage11.Controls.Add(Me.nucopiafactAlterna)
        Me.TabPage11.Controls.Add(Me.Label144)
        Me.TabPage11.Controls.Add(Me.Label121)
        Me.TabPage11.Controls.Add(Me.Label142)
        Me.TabPage11.Controls.Add(Me.btnprinterfacturaAlterna)
        Me.TabPage11.Controls.Add(Me.Label143)
        Me.TabPage11.Controls.Add(Me.btnconfigfacturaAlterna)
        Me.TabPage11.Controls.Add(Me.txtimpresorafactAlterna)
        Me.TabPage11.Controls.Add(Me.cmfacturaaquiAlterna)
        Me.TabPage11.Controls.Add(Me.nucopiremote)
        Me.TabPage11.Controls.Add(Me.Label226)
        Me.TabPage11.Controls.Add(Me.Label159)
        Me.TabPage11.Controls.Add(Me.Label168)
        Me.TabPage11.Controls.Add(Me.Label28)
        Me.TabPage11.Controls.Add(Me.Label27)
        Me.TabPage11.Controls.Add(Me.btnconfigcopiafact)
        Me.TabPage11.Controls.Add(Me.Chkcbhojaser)
        Me.TabPage11.Controls.Add(Me.btnprintercopiafactura)
        Me.TabPage11.Controls.Add(Me.chkotros)
        Me.TabPage11.Controls.Add(Me.cmbremotafact)
        Me.TabPage11.Controls.Add(Me.Label155)
        Me.TabPage11.Controls.Add(Me.txtImpresoraRemota)
        Me.TabPage11.Controls.Add(Me.btnprinterfactura)
        Me.TabPage11.Controls.Add(Me.Label154)
        Me.TabPage11.Controls.Add(Me.btnconfigfactura)
        Me.TabPage11.Controls.Add(Me.nucopiafact)
        Me.TabPage11.Controls.Add(Me.txtimpresorafact)
        Me.TabPage11.Controls.Add(Me.cmfacturaaqui)
        Me.TabPage11.Controls.Add(Me.Label6)
        Me.TabPage11.Controls.Add(Me.chkexigectrl)
        Me.TabPage11.Location = New System.Drawing.Point(4, 24)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(730, 348)
        Me.TabPage11.TabIndex = 0
        Me.TabPage11.Text = "Facturación"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'TxtSerieNumberB
        '
        Me.TxtSerieNumberB.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSerieNumberB.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSerieNumberB.Location = New System.Drawing.Point(150, 193)
        Me.TxtSerieNumberB.MaxLength = 2
        Me.TxtSerieNumberB.Name = "TxtSerieNumberB"
        Me.TxtSerieNumberB.Size = New System.Drawing.Size(73, 25)
        Me.TxtSerieNumberB.TabIndex = 416
        '
        'Label272
        '
        Me.Label272.BackColor = System.Drawing.Color.Transparent
        Me.Label272.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label272.ForeColor = System.Drawing.Color.Black
        Me.Label272.Location = New System.Drawing.Point(30, 193)
        Me.Label272.Name = "Label272"
        Me.Label272.Size = New System.Drawing.Size(119, 25)
        Me.Label272.TabIndex = 415
        Me.Label272.Text = "Numero de Serie"
        Me.Label272.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSerieNumberA
        '
        Me.TxtSerieNumberA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSerieNumberA.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSerieNumberA.Location = New System.Drawing.Point(151, 84)
        Me.TxtSerieNumberA.MaxLength = 2
        Me.TxtSerieNumberA.Name = "TxtSerieNumberA"
        Me.TxtSerieNumberA.Size = New System.Drawing.Size(73, 25)
        Me.TxtSerieNumberA.TabIndex = 414
        '
        'Label196
        '
        Me.Label196.BackColor = System.Drawing.Color.Transparent
        Me.Label196.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label196.ForeColor = System.Drawing.Color.Black
        Me.Label196.Location = New System.Drawing.Point(31, 84)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(119, 25)
        Me.Label196.TabIndex = 413
        Me.Label196.Text = "Numero de Serie"
        Me.Label196.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nucopiafactAlterna
        '
        Me.nucopiafactAlterna.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nucopiafactAlterna.Location = New System.Drawing.Point(527, 162)
        Me.nucopiafactAlterna.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nucopiafactAlterna.Name = "nucopiafactAlterna"
        Me.nucopiafactAlterna.Size = New System.Drawing.Size(51, 25)
        Me.nucopiafactAlterna.TabIndex = 411
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Enabled = False
        Me.Label144.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.Location = New System.Drawing.Point(524, 142)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(122, 17)
        Me.Label144.TabIndex = 412
        Me.Label144.Text = "Copias adicionales"
        '
        'Label121
        '
        Me.Label121.BackColor = System.Drawing.Color.Transparent
        Me.Label121.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.ForeColor = System.Drawing.Color.Black
        Me.Label121.Location = New System.Drawing.Point(30, 166)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(119, 25)
        Me.Label121.TabIndex = 410
        Me.Label121.Text = "Impresora"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label142
        '
        Me.Label142.BackColor = System.Drawing.Color.Transparent
        Me.Label142.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.ForeColor = System.Drawing.Color.Black
        Me.Label142.Location = New System.Drawing.Point(30, 139)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(119, 25)
        Me.Label142.TabIndex = 409
        Me.Label142.Text = "Modelo Actual"
        Me.Label142.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnprinterfacturaAlterna
        '
        Me.btnprinterfacturaAlterna.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnprinterfacturaAlterna.Location = New System.Drawing.Point(470, 165)
        Me.btnprinterfacturaAlterna.Name = "btnprinterfacturaAlterna"
        Me.btnprinterfacturaAlterna.Size = New System.Drawing.Size(40, 27)
        Me.btnprinterfacturaAlterna.TabIndex = 407
        Me.btnprinterfacturaAlterna.Text = "..."
        Me.btnprinterfacturaAlterna.UseVisualStyleBackColor = True
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label143.ForeColor = System.Drawing.Color.Maroon
        Me.Label143.Location = New System.Drawing.Point(11, 122)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(226, 17)
        Me.Label143.TabIndex = 408
        Me.Label143.Text = "Modelos de Facturación Secundaria"
        '
        'btnconfigfacturaAlterna
        '
        Me.btnconfigfacturaAlterna.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnconfigfacturaAlterna.Location = New System.Drawing.Point(470, 138)
        Me.btnconfigfacturaAlterna.Name = "btnconfigfacturaAlterna"
        Me.btnconfigfacturaAlterna.Size = New System.Drawing.Size(40, 27)
        Me.btnconfigfacturaAlterna.TabIndex = 404
        Me.btnconfigfacturaAlterna.Text = "..."
        Me.btnconfigfacturaAlterna.UseVisualStyleBackColor = True
        '
        'txtimpresorafactAlterna
        '
        Me.txtimpresorafactAlterna.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorafactAlterna.Location = New System.Drawing.Point(150, 166)
        Me.txtimpresorafactAlterna.Name = "txtimpresorafactAlterna"
        Me.txtimpresorafactAlterna.ReadOnly = True
        Me.txtimpresorafactAlterna.Size = New System.Drawing.Size(318, 25)
        Me.txtimpresorafactAlterna.TabIndex = 406
        '
        'cmfacturaaquiAlterna
        '
        Me.cmfacturaaquiAlterna.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmfacturaaquiAlterna.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmfacturaaquiAlterna.FormattingEnabled = True
        Me.cmfacturaaquiAlterna.Location = New System.Drawing.Point(150, 139)
        Me.cmfacturaaquiAlterna.Name = "cmfacturaaquiAlterna"
        Me.cmfacturaaquiAlterna.Size = New System.Drawing.Size(318, 25)
        Me.cmfacturaaquiAlterna.TabIndex = 405
        '
        'nucopiremote
        '
        Me.nucopiremote.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nucopiremote.Location = New System.Drawing.Point(529, 311)
        Me.nucopiremote.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nucopiremote.Name = "nucopiremote"
        Me.nucopiremote.Size = New System.Drawing.Size(51, 25)
        Me.nucopiremote.TabIndex = 402
        '
        'Label226
        '
        Me.Label226.AutoSize = True
        Me.Label226.Enabled = False
        Me.Label226.Font = New System.Drawing.Font("Segoe UI", 7.0!, System.Drawing.FontStyle.Bold)
        Me.Label226.Location = New System.Drawing.Point(527, 296)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(89, 12)
        Me.Label226.TabIndex = 403
        Me.Label226.Text = "Copias adicionales"
        '
        'Label159
        '
        Me.Label159.BackColor = System.Drawing.Color.Transparent
        Me.Label159.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label159.ForeColor = System.Drawing.Color.Black
        Me.Label159.Location = New System.Drawing.Point(31, 299)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(119, 25)
        Me.Label159.TabIndex = 376
        Me.Label159.Text = "Impresora"
        Me.Label159.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label168
        '
        Me.Label168.BackColor = System.Drawing.Color.Transparent
        Me.Label168.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label168.ForeColor = System.Drawing.Color.Black
        Me.Label168.Location = New System.Drawing.Point(31, 272)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(119, 25)
        Me.Label168.TabIndex = 375
        Me.Label168.Text = "Modelo Actual"
        Me.Label168.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(31, 56)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(119, 25)
        Me.Label28.TabIndex = 374
        Me.Label28.Text = "Impresora"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(31, 29)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(119, 25)
        Me.Label27.TabIndex = 373
        Me.Label27.Text = "Modelo Actual"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnconfigcopiafact
        '
        Me.btnconfigcopiafact.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnconfigcopiafact.Location = New System.Drawing.Point(471, 272)
        Me.btnconfigcopiafact.Name = "btnconfigcopiafact"
        Me.btnconfigcopiafact.Size = New System.Drawing.Size(40, 27)
        Me.btnconfigcopiafact.TabIndex = 372
        Me.btnconfigcopiafact.Text = "..."
        Me.btnconfigcopiafact.UseVisualStyleBackColor = True
        '
        'Chkcbhojaser
        '
        Me.Chkcbhojaser.AutoSize = True
        Me.Chkcbhojaser.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Chkcbhojaser.Location = New System.Drawing.Point(33, 224)
        Me.Chkcbhojaser.Name = "Chkcbhojaser"
        Me.Chkcbhojaser.Size = New System.Drawing.Size(298, 19)
        Me.Chkcbhojaser.TabIndex = 24
        Me.Chkcbhojaser.Text = "Imprimir  Seriales al facturar (Documento No Fiscal)"
        Me.Chkcbhojaser.UseVisualStyleBackColor = True
        '
        'btnprintercopiafactura
        '
        Me.btnprintercopiafactura.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnprintercopiafactura.Location = New System.Drawing.Point(471, 299)
        Me.btnprintercopiafactura.Name = "btnprintercopiafactura"
        Me.btnprintercopiafactura.Size = New System.Drawing.Size(40, 27)
        Me.btnprintercopiafactura.TabIndex = 11
        Me.btnprintercopiafactura.Text = "..."
        Me.btnprintercopiafactura.UseVisualStyleBackColor = True
        '
        'chkotros
        '
        Me.chkotros.AutoSize = True
        Me.chkotros.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkotros.Location = New System.Drawing.Point(528, 272)
        Me.chkotros.Name = "chkotros"
        Me.chkotros.Size = New System.Drawing.Size(123, 21)
        Me.chkotros.TabIndex = 282
        Me.chkotros.Text = "Activar Función"
        Me.chkotros.UseVisualStyleBackColor = True
        '
        'cmbremotafact
        '
        Me.cmbremotafact.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbremotafact.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbremotafact.FormattingEnabled = True
        Me.cmbremotafact.Location = New System.Drawing.Point(151, 273)
        Me.cmbremotafact.Name = "cmbremotafact"
        Me.cmbremotafact.Size = New System.Drawing.Size(318, 25)
        Me.cmbremotafact.TabIndex = 283
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label155.ForeColor = System.Drawing.Color.Maroon
        Me.Label155.Location = New System.Drawing.Point(11, 253)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(162, 17)
        Me.Label155.TabIndex = 369
        Me.Label155.Text = "Copia Remota de Factura"
        '
        'txtImpresoraRemota
        '
        Me.txtImpresoraRemota.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImpresoraRemota.Location = New System.Drawing.Point(151, 300)
        Me.txtImpresoraRemota.Name = "txtImpresoraRemota"
        Me.txtImpresoraRemota.ReadOnly = True
        Me.txtImpresoraRemota.Size = New System.Drawing.Size(318, 25)
        Me.txtImpresoraRemota.TabIndex = 9
        '
        'btnprinterfactura
        '
        Me.btnprinterfactura.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnprinterfactura.Location = New System.Drawing.Point(471, 55)
        Me.btnprinterfactura.Name = "btnprinterfactura"
        Me.btnprinterfactura.Size = New System.Drawing.Size(40, 27)
        Me.btnprinterfactura.TabIndex = 5
        Me.btnprinterfactura.Text = "..."
        Me.btnprinterfactura.UseVisualStyleBackColor = True
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label154.ForeColor = System.Drawing.Color.Maroon
        Me.Label154.Location = New System.Drawing.Point(11, 10)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(213, 17)
        Me.Label154.TabIndex = 368
        Me.Label154.Text = "Modelos de Facturación Principal"
        '
        'btnconfigfactura
        '
        Me.btnconfigfactura.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnconfigfactura.Location = New System.Drawing.Point(471, 28)
        Me.btnconfigfactura.Name = "btnconfigfactura"
        Me.btnconfigfactura.Size = New System.Drawing.Size(40, 27)
        Me.btnconfigfactura.TabIndex = 0
        Me.btnconfigfactura.Text = "..."
        Me.btnconfigfactura.UseVisualStyleBackColor = True
        '
        'nucopiafact
        '
        Me.nucopiafact.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nucopiafact.Location = New System.Drawing.Point(528, 48)
        Me.nucopiafact.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nucopiafact.Name = "nucopiafact"
        Me.nucopiafact.Size = New System.Drawing.Size(51, 25)
        Me.nucopiafact.TabIndex = 25
        '
        'txtimpresorafact
        '
        Me.txtimpresorafact.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorafact.Location = New System.Drawing.Point(151, 56)
        Me.txtimpresorafact.Name = "txtimpresorafact"
        Me.txtimpresorafact.ReadOnly = True
        Me.txtimpresorafact.Size = New System.Drawing.Size(318, 25)
        Me.txtimpresorafact.TabIndex = 2
        '
        'cmfacturaaqui
        '
        Me.cmfacturaaqui.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmfacturaaqui.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmfacturaaqui.FormattingEnabled = True
        Me.cmfacturaaqui.Location = New System.Drawing.Point(151, 29)
        Me.cmfacturaaqui.Name = "cmfacturaaqui"
        Me.cmfacturaaqui.Size = New System.Drawing.Size(318, 25)
        Me.cmfacturaaqui.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Enabled = False
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(525, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(122, 17)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Copias adicionales"
        '
        'chkexigectrl
        '
        Me.chkexigectrl.AutoSize = True
        Me.chkexigectrl.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkexigectrl.Location = New System.Drawing.Point(359, 224)
        Me.chkexigectrl.Name = "chkexigectrl"
        Me.chkexigectrl.Size = New System.Drawing.Size(288, 19)
        Me.chkexigectrl.TabIndex = 23
        Me.chkexigectrl.Text = "Exigir el Numero de Control (Facturas forma libre)"
        Me.chkexigectrl.UseVisualStyleBackColor = True
        '
        'TabPage12
        '
        Me.TabPage12.AutoScroll = True
        Me.TabPage12.Controls.Add(Me.Label256)
        Me.TabPage12.Controls.Add(Me.CmbOrdenCompra)
        Me.TabPage12.Controls.Add(Me.BtnOrdenCompra)
        Me.TabPage12.Controls.Add(Me.Label265)
        Me.TabPage12.Controls.Add(Me.nutraslado)
        Me.TabPage12.Controls.Add(Me.Label244)
        Me.TabPage12.Controls.Add(Me.Label223)
        Me.TabPage12.Controls.Add(Me.Label224)
        Me.TabPage12.Controls.Add(Me.btnprinttraslado)
        Me.TabPage12.Controls.Add(Me.txtimpresoratraslado)
        Me.TabPage12.Controls.Add(Me.cmbguiatraslado)
        Me.TabPage12.Controls.Add(Me.btnconfiguratraslado)
        Me.TabPage12.Controls.Add(Me.Label225)
        Me.TabPage12.Controls.Add(Me.nuguia)
        Me.TabPage12.Controls.Add(Me.Label188)
        Me.TabPage12.Controls.Add(Me.Label23)
        Me.TabPage12.Controls.Add(Me.Label146)
        Me.TabPage12.Controls.Add(Me.btnpringuia)
        Me.TabPage12.Controls.Add(Me.txtimpresoraguia)
        Me.TabPage12.Controls.Add(Me.cmbguiadespacho)
        Me.TabPage12.Controls.Add(Me.btnconfigraguia)
        Me.TabPage12.Controls.Add(Me.Label187)
        Me.TabPage12.Controls.Add(Me.Label156)
        Me.TabPage12.Controls.Add(Me.Label157)
        Me.TabPage12.Controls.Add(Me.Chkeste3)
        Me.TabPage12.Controls.Add(Me.BtnSetPrinterOrdenE)
        Me.TabPage12.Controls.Add(Me.txtimpresoraorden)
        Me.TabPage12.Controls.Add(Me.cmborden)
        Me.TabPage12.Controls.Add(Me.BtnConfirgOrdenEntre)
        Me.TabPage12.Controls.Add(Me.Label32)
        Me.TabPage12.Controls.Add(Me.nuordene)
        Me.TabPage12.Controls.Add(Me.Label34)
        Me.TabPage12.Location = New System.Drawing.Point(4, 24)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(730, 348)
        Me.TabPage12.TabIndex = 1
        Me.TabPage12.Text = "Ordenes de entrega, Despacho y traslado"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'Label256
        '
        Me.Label256.BackColor = System.Drawing.Color.Gainsboro
        Me.Label256.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label256.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label256.Location = New System.Drawing.Point(24, 294)
        Me.Label256.Name = "Label256"
        Me.Label256.Size = New System.Drawing.Size(119, 25)
        Me.Label256.TabIndex = 414
        Me.Label256.Text = "Modelo Actual"
        Me.Label256.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbOrdenCompra
        '
        Me.CmbOrdenCompra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOrdenCompra.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CmbOrdenCompra.FormattingEnabled = True
        Me.CmbOrdenCompra.Location = New System.Drawing.Point(144, 295)
        Me.CmbOrdenCompra.Name = "CmbOrdenCompra"
        Me.CmbOrdenCompra.Size = New System.Drawing.Size(318, 25)
        Me.CmbOrdenCompra.TabIndex = 413
        '
        'BtnOrdenCompra
        '
        Me.BtnOrdenCompra.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOrdenCompra.Location = New System.Drawing.Point(464, 294)
        Me.BtnOrdenCompra.Name = "BtnOrdenCompra"
        Me.BtnOrdenCompra.Size = New System.Drawing.Size(40, 27)
        Me.BtnOrdenCompra.TabIndex = 412
        Me.BtnOrdenCompra.Text = "..."
        Me.BtnOrdenCompra.UseVisualStyleBackColor = True
        '
        'Label265
        '
        Me.Label265.AutoSize = True
        Me.Label265.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label265.ForeColor = System.Drawing.Color.Gray
        Me.Label265.Location = New System.Drawing.Point(11, 277)
        Me.Label265.Name = "Label265"
        Me.Label265.Size = New System.Drawing.Size(130, 17)
        Me.Label265.TabIndex = 411
        Me.Label265.Text = "Ordenes de Compra"
        '
        'nutraslado
        '
        Me.nutraslado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nutraslado.Location = New System.Drawing.Point(519, 228)
        Me.nutraslado.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nutraslado.Name = "nutraslado"
        Me.nutraslado.Size = New System.Drawing.Size(51, 25)
        Me.nutraslado.TabIndex = 409
        '
        'Label244
        '
        Me.Label244.AutoSize = True
        Me.Label244.Enabled = False
        Me.Label244.Font = New System.Drawing.Font("Segoe UI", 7.0!, System.Drawing.FontStyle.Bold)
        Me.Label244.Location = New System.Drawing.Point(518, 209)
        Me.Label244.Name = "Label244"
        Me.Label244.Size = New System.Drawing.Size(163, 12)
        Me.Label244.TabIndex = 410
        Me.Label244.Text = "Copias adicionales del Documento"
        '
        'Label223
        '
        Me.Label223.BackColor = System.Drawing.Color.Gainsboro
        Me.Label223.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label223.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label223.Location = New System.Drawing.Point(24, 236)
        Me.Label223.Name = "Label223"
        Me.Label223.Size = New System.Drawing.Size(119, 25)
        Me.Label223.TabIndex = 408
        Me.Label223.Text = "Impresora"
        Me.Label223.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label224
        '
        Me.Label224.BackColor = System.Drawing.Color.Gainsboro
        Me.Label224.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label224.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label224.Location = New System.Drawing.Point(24, 209)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(119, 25)
        Me.Label224.TabIndex = 407
        Me.Label224.Text = "Modelo Actual"
        Me.Label224.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnprinttraslado
        '
        Me.btnprinttraslado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnprinttraslado.Location = New System.Drawing.Point(464, 235)
        Me.btnprinttraslado.Name = "btnprinttraslado"
        Me.btnprinttraslado.Size = New System.Drawing.Size(40, 27)
        Me.btnprinttraslado.TabIndex = 406
        Me.btnprinttraslado.Text = "..."
        Me.btnprinttraslado.UseVisualStyleBackColor = True
        '
        'txtimpresoratraslado
        '
        Me.txtimpresoratraslado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresoratraslado.Location = New System.Drawing.Point(144, 236)
        Me.txtimpresoratraslado.Name = "txtimpresoratraslado"
        Me.txtimpresoratraslado.ReadOnly = True
        Me.txtimpresoratraslado.Size = New System.Drawing.Size(318, 25)
        Me.txtimpresoratraslado.TabIndex = 405
        '
        'cmbguiatraslado
        '
        Me.cmbguiatraslado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbguiatraslado.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmbguiatraslado.FormattingEnabled = True
        Me.cmbguiatraslado.Location = New System.Drawing.Point(144, 210)
        Me.cmbguiatraslado.Name = "cmbguiatraslado"
        Me.cmbguiatraslado.Size = New System.Drawing.Size(318, 25)
        Me.cmbguiatraslado.TabIndex = 404
        '
        'btnconfiguratraslado
        '
        Me.btnconfiguratraslado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnconfiguratraslado.Location = New System.Drawing.Point(464, 209)
        Me.btnconfiguratraslado.Name = "btnconfiguratraslado"
        Me.btnconfiguratraslado.Size = New System.Drawing.Size(40, 27)
        Me.btnconfiguratraslado.TabIndex = 403
        Me.btnconfiguratraslado.Text = "..."
        Me.btnconfiguratraslado.UseVisualStyleBackColor = True
        '
        'Label225
        '
        Me.Label225.AutoSize = True
        Me.Label225.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label225.ForeColor = System.Drawing.Color.Gray
        Me.Label225.Location = New System.Drawing.Point(11, 192)
        Me.Label225.Name = "Label225"
        Me.Label225.Size = New System.Drawing.Size(111, 17)
        Me.Label225.TabIndex = 402
        Me.Label225.Text = "Guía de Traslado"
        '
        'nuguia
        '
        Me.nuguia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nuguia.Location = New System.Drawing.Point(520, 131)
        Me.nuguia.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nuguia.Name = "nuguia"
        Me.nuguia.Size = New System.Drawing.Size(51, 25)
        Me.nuguia.TabIndex = 400
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.Enabled = False
        Me.Label188.Font = New System.Drawing.Font("Segoe UI", 7.0!, System.Drawing.FontStyle.Bold)
        Me.Label188.Location = New System.Drawing.Point(519, 112)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(163, 12)
        Me.Label188.TabIndex = 401
        Me.Label188.Text = "Copias adicionales del Documento"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Gainsboro
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label23.Location = New System.Drawing.Point(24, 138)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(119, 25)
        Me.Label23.TabIndex = 399
        Me.Label23.Text = "Impresora"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label146
        '
        Me.Label146.BackColor = System.Drawing.Color.Gainsboro
        Me.Label146.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label146.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label146.Location = New System.Drawing.Point(24, 111)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(119, 25)
        Me.Label146.TabIndex = 398
        Me.Label146.Text = "Modelo Actual"
        Me.Label146.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnpringuia
        '
        Me.btnpringuia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnpringuia.Location = New System.Drawing.Point(464, 137)
        Me.btnpringuia.Name = "btnpringuia"
        Me.btnpringuia.Size = New System.Drawing.Size(40, 27)
        Me.btnpringuia.TabIndex = 397
        Me.btnpringuia.Text = "..."
        Me.btnpringuia.UseVisualStyleBackColor = True
        '
        'txtimpresoraguia
        '
        Me.txtimpresoraguia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresoraguia.Location = New System.Drawing.Point(144, 138)
        Me.txtimpresoraguia.Name = "txtimpresoraguia"
        Me.txtimpresoraguia.ReadOnly = True
        Me.txtimpresoraguia.Size = New System.Drawing.Size(318, 25)
        Me.txtimpresoraguia.TabIndex = 396
        '
        'cmbguiadespacho
        '
        Me.cmbguiadespacho.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbguiadespacho.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmbguiadespacho.FormattingEnabled = True
        Me.cmbguiadespacho.Location = New System.Drawing.Point(144, 112)
        Me.cmbguiadespacho.Name = "cmbguiadespacho"
        Me.cmbguiadespacho.Size = New System.Drawing.Size(318, 25)
        Me.cmbguiadespacho.TabIndex = 395
        '
        'btnconfigraguia
        '
        Me.btnconfigraguia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnconfigraguia.Location = New System.Drawing.Point(464, 111)
        Me.btnconfigraguia.Name = "btnconfigraguia"
        Me.btnconfigraguia.Size = New System.Drawing.Size(40, 27)
        Me.btnconfigraguia.TabIndex = 394
        Me.btnconfigraguia.Text = "..."
        Me.btnconfigraguia.UseVisualStyleBackColor = True
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label187.ForeColor = System.Drawing.Color.Gray
        Me.Label187.Location = New System.Drawing.Point(11, 94)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(119, 17)
        Me.Label187.TabIndex = 393
        Me.Label187.Text = "Guía de Despacho"
        '
        'Label156
        '
        Me.Label156.BackColor = System.Drawing.Color.Gainsboro
        Me.Label156.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label156.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label156.Location = New System.Drawing.Point(24, 56)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(119, 25)
        Me.Label156.TabIndex = 392
        Me.Label156.Text = "Impresora"
        Me.Label156.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label157
        '
        Me.Label157.BackColor = System.Drawing.Color.Gainsboro
        Me.Label157.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label157.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label157.Location = New System.Drawing.Point(24, 29)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(119, 25)
        Me.Label157.TabIndex = 391
        Me.Label157.Text = "Modelo Actual"
        Me.Label157.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSetPrinterOrdenE
        '
        Me.BtnSetPrinterOrdenE.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSetPrinterOrdenE.Location = New System.Drawing.Point(464, 55)
        Me.BtnSetPrinterOrdenE.Name = "BtnSetPrinterOrdenE"
        Me.BtnSetPrinterOrdenE.Size = New System.Drawing.Size(40, 27)
        Me.BtnSetPrinterOrdenE.TabIndex = 386
        Me.BtnSetPrinterOrdenE.Text = "..."
        Me.BtnSetPrinterOrdenE.UseVisualStyleBackColor = True
        '
        'txtimpresoraorden
        '
        Me.txtimpresoraorden.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresoraorden.Location = New System.Drawing.Point(144, 56)
        Me.txtimpresoraorden.Name = "txtimpresoraorden"
        Me.txtimpresoraorden.ReadOnly = True
        Me.txtimpresoraorden.Size = New System.Drawing.Size(318, 25)
        Me.txtimpresoraorden.TabIndex = 385
        '
        'cmborden
        '
        Me.cmborden.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmborden.Font = New System.Drawing.Font("Segoe UI", 9.75!)
    End Sub

End Class
