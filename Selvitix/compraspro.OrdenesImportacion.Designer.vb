Partial Class compraspro
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Me.lblhora.TabIndex = 469
        Me.lblhora.Text = "0"
        Me.lblhora.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblhora.Visible = False
        '
        'lblobservaciones
        '
        Me.lblobservaciones.BackColor = System.Drawing.Color.Transparent
        Me.lblobservaciones.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblobservaciones.ForeColor = System.Drawing.Color.Maroon
        Me.lblobservaciones.Location = New System.Drawing.Point(603, -2)
        Me.lblobservaciones.Name = "lblobservaciones"
        Me.lblobservaciones.Size = New System.Drawing.Size(21, 25)
        Me.lblobservaciones.TabIndex = 468
        Me.lblobservaciones.Text = "0"
        Me.lblobservaciones.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblobservaciones.Visible = False
        '
        'lbltransporte
        '
        Me.lbltransporte.BackColor = System.Drawing.Color.Transparent
        Me.lbltransporte.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbltransporte.ForeColor = System.Drawing.Color.Maroon
        Me.lbltransporte.Location = New System.Drawing.Point(576, -2)
        Me.lbltransporte.Name = "lbltransporte"
        Me.lbltransporte.Size = New System.Drawing.Size(21, 25)
        Me.lbltransporte.TabIndex = 467
        Me.lbltransporte.Text = "0"
        Me.lbltransporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbltransporte.Visible = False
        '
        'lblobservadoc
        '
        Me.lblobservadoc.BackColor = System.Drawing.Color.Transparent
        Me.lblobservadoc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblobservadoc.ForeColor = System.Drawing.Color.Maroon
        Me.lblobservadoc.Location = New System.Drawing.Point(552, 0)
        Me.lblobservadoc.Name = "lblobservadoc"
        Me.lblobservadoc.Size = New System.Drawing.Size(21, 25)
        Me.lblobservadoc.TabIndex = 466
        Me.lblobservadoc.Text = "0"
        Me.lblobservadoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblobservadoc.Visible = False
        '
        'cmbprotocolo
        '
        Me.cmbprotocolo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbprotocolo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbprotocolo.FormattingEnabled = True
        Me.cmbprotocolo.Location = New System.Drawing.Point(8, 20)
        Me.cmbprotocolo.MaxLength = 70
        Me.cmbprotocolo.Name = "cmbprotocolo"
        Me.cmbprotocolo.Size = New System.Drawing.Size(164, 23)
        Me.cmbprotocolo.TabIndex = 465
        '
        'lblislrret
        '
        Me.lblislrret.BackColor = System.Drawing.Color.Transparent
        Me.lblislrret.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblislrret.ForeColor = System.Drawing.Color.Maroon
        Me.lblislrret.Location = New System.Drawing.Point(392, -3)
        Me.lblislrret.Name = "lblislrret"
        Me.lblislrret.Size = New System.Drawing.Size(21, 25)
        Me.lblislrret.TabIndex = 464
        Me.lblislrret.Text = "0"
        Me.lblislrret.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblislrret.Visible = False
        '
        'lblivaret
        '
        Me.lblivaret.BackColor = System.Drawing.Color.Transparent
        Me.lblivaret.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblivaret.ForeColor = System.Drawing.Color.Maroon
        Me.lblivaret.Location = New System.Drawing.Point(372, 0)
        Me.lblivaret.Name = "lblivaret"
        Me.lblivaret.Size = New System.Drawing.Size(21, 25)
        Me.lblivaret.TabIndex = 463
        Me.lblivaret.Text = "0"
        Me.lblivaret.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblivaret.Visible = False
        '
        'lblstatusoc
        '
        Me.lblstatusoc.BackColor = System.Drawing.Color.Transparent
        Me.lblstatusoc.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblstatusoc.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblstatusoc.Location = New System.Drawing.Point(351, 3)
        Me.lblstatusoc.Name = "lblstatusoc"
        Me.lblstatusoc.Size = New System.Drawing.Size(130, 20)
        Me.lblstatusoc.TabIndex = 460
        Me.lblstatusoc.Text = "No Definida"
        Me.lblstatusoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dbocitems
        '
        Me.dbocitems.AllowUserToAddRows = False
        Me.dbocitems.AllowUserToDeleteRows = False
        Me.dbocitems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbocitems.Location = New System.Drawing.Point(462, 5)
        Me.dbocitems.Name = "dbocitems"
        Me.dbocitems.ReadOnly = True
        Me.dbocitems.Size = New System.Drawing.Size(67, 12)
        Me.dbocitems.TabIndex = 459
        Me.dbocitems.Visible = False
        '
        'lblmonedaordenc
        '
        Me.lblmonedaordenc.BackColor = System.Drawing.Color.Transparent
        Me.lblmonedaordenc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblmonedaordenc.ForeColor = System.Drawing.Color.Maroon
        Me.lblmonedaordenc.Location = New System.Drawing.Point(711, -5)
        Me.lblmonedaordenc.Name = "lblmonedaordenc"
        Me.lblmonedaordenc.Size = New System.Drawing.Size(74, 25)
        Me.lblmonedaordenc.TabIndex = 458
        Me.lblmonedaordenc.Text = "Bs."
        Me.lblmonedaordenc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label129
        '
        Me.Label129.BackColor = System.Drawing.Color.Transparent
        Me.Label129.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label129.Location = New System.Drawing.Point(635, -5)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(70, 25)
        Me.Label129.TabIndex = 457
        Me.Label129.Text = "Moneda"
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblitemsordenc
        '
        Me.lblitemsordenc.BackColor = System.Drawing.Color.Transparent
        Me.lblitemsordenc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblitemsordenc.ForeColor = System.Drawing.Color.Maroon
        Me.lblitemsordenc.Location = New System.Drawing.Point(711, 20)
        Me.lblitemsordenc.Name = "lblitemsordenc"
        Me.lblitemsordenc.Size = New System.Drawing.Size(74, 25)
        Me.lblitemsordenc.TabIndex = 456
        Me.lblitemsordenc.Text = "0"
        Me.lblitemsordenc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label165
        '
        Me.Label165.BackColor = System.Drawing.Color.Transparent
        Me.Label165.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label165.Location = New System.Drawing.Point(635, 20)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(70, 25)
        Me.Label165.TabIndex = 455
        Me.Label165.Text = "Items"
        Me.Label165.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblfechaordenc
        '
        Me.lblfechaordenc.BackColor = System.Drawing.Color.Transparent
        Me.lblfechaordenc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblfechaordenc.ForeColor = System.Drawing.Color.Maroon
        Me.lblfechaordenc.Location = New System.Drawing.Point(546, 20)
        Me.lblfechaordenc.Name = "lblfechaordenc"
        Me.lblfechaordenc.Size = New System.Drawing.Size(84, 25)
        Me.lblfechaordenc.TabIndex = 454
        Me.lblfechaordenc.Text = "10/11/2020"
        Me.lblfechaordenc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label128
        '
        Me.Label128.BackColor = System.Drawing.Color.Transparent
        Me.Label128.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label128.Location = New System.Drawing.Point(478, 20)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(62, 25)
        Me.Label128.TabIndex = 453
        Me.Label128.Text = "De fecha"
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnorden
        '
        Me.btnorden.Location = New System.Drawing.Point(305, 19)
        Me.btnorden.Name = "btnorden"
        Me.btnorden.Size = New System.Drawing.Size(40, 25)
        Me.btnorden.TabIndex = 450
        Me.btnorden.Text = "..."
        Me.tpl1.SetToolTip(Me.btnorden, "Escriba el número de Orden y presione aqui para buscar")
        Me.btnorden.UseVisualStyleBackColor = True
        '
        'lbldetordenc
        '
        Me.lbldetordenc.BackColor = System.Drawing.Color.Transparent
        Me.lbldetordenc.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lbldetordenc.ForeColor = System.Drawing.Color.Maroon
        Me.lbldetordenc.Location = New System.Drawing.Point(351, 19)
        Me.lbldetordenc.Name = "lbldetordenc"
        Me.lbldetordenc.Size = New System.Drawing.Size(130, 25)
        Me.lbldetordenc.TabIndex = 452
        Me.lbldetordenc.Text = "No Definida"
        Me.lbldetordenc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(177, 25)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(34, 15)
        Me.Label47.TabIndex = 451
        Me.Label47.Text = "Nro. "
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtnrordene
        '
        Me.txtnrordene.Location = New System.Drawing.Point(213, 19)
        Me.txtnrordene.MaxLength = 140
        Me.txtnrordene.Name = "txtnrordene"
        Me.txtnrordene.Size = New System.Drawing.Size(88, 25)
        Me.txtnrordene.TabIndex = 450
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LinkLabel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(0, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(263, 17)
        Me.LinkLabel1.TabIndex = 449
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "1. Ordenes de Compra u otros Protocolos"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.LinkLabel4)
        Me.Panel5.Controls.Add(Me.lblpagadodeuda)
        Me.Panel5.Controls.Add(Me.Label70)
        Me.Panel5.Controls.Add(Me.GroupBox2)
        Me.Panel5.Controls.Add(Me.Label163)
        Me.Panel5.Controls.Add(Me.Label91)
        Me.Panel5.Controls.Add(Me.Label138)
        Me.Panel5.Controls.Add(Me.lbltotalr)
        Me.Panel5.Controls.Add(Me.btnfinpaso1)
        Me.Panel5.Controls.Add(Me.lblTcostosdirectos)
        Me.Panel5.Controls.Add(Me.Label135)
        Me.Panel5.Controls.Add(Me.Label132)
        Me.Panel5.Controls.Add(Me.Label137)
        Me.Panel5.Controls.Add(Me.lbltTcostoimport)
        Me.Panel5.Controls.Add(Me.lblpr1)
        Me.Panel5.Controls.Add(Me.lblTcostosindirectos)
        Me.Panel5.Controls.Add(Me.Label143)
        Me.Panel5.Controls.Add(Me.Label130)
        Me.Panel5.Controls.Add(Me.lblpr2)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 1102)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(790, 193)
        Me.Panel5.TabIndex = 453
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.LinkLabel4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel4.Location = New System.Drawing.Point(0, 0)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(359, 17)
        Me.LinkLabel4.TabIndex = 456
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "8. Total Calculos, Resumen e Inicio de Carga de los Items"
        '
        'lblpagadodeuda
        '
        Me.lblpagadodeuda.BackColor = System.Drawing.Color.Transparent
        Me.lblpagadodeuda.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpagadodeuda.ForeColor = System.Drawing.Color.LightGray
        Me.lblpagadodeuda.Location = New System.Drawing.Point(253, 170)
        Me.lblpagadodeuda.Name = "lblpagadodeuda"
        Me.lblpagadodeuda.Size = New System.Drawing.Size(140, 12)
        Me.lblpagadodeuda.TabIndex = 455
        Me.lblpagadodeuda.Text = "0"
        Me.lblpagadodeuda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label70
        '
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.LightGray
        Me.Label70.Location = New System.Drawing.Point(10, 170)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(242, 12)
        Me.Label70.TabIndex = 454
        Me.Label70.Text = "Total Costos Directos"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblchequestyle)
        Me.GroupBox2.Controls.Add(Me.lblfulprot)
        Me.GroupBox2.Controls.Add(Me.lblmainubica)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(18, 75)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(154, 68)
        Me.GroupBox2.TabIndex = 453
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "medios de pago"
        Me.GroupBox2.Visible = False
        '
        'lblchequestyle
        '
        Me.lblchequestyle.BackColor = System.Drawing.Color.OliveDrab
        Me.lblchequestyle.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblchequestyle.ForeColor = System.Drawing.Color.Maroon
        Me.lblchequestyle.Location = New System.Drawing.Point(51, 21)
        Me.lblchequestyle.Name = "lblchequestyle"
        Me.lblchequestyle.Size = New System.Drawing.Size(10, 10)
        Me.lblchequestyle.TabIndex = 420
        Me.lblchequestyle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblchequestyle.Visible = False
        '
        'lblfulprot
        '
        Me.lblfulprot.BackColor = System.Drawing.Color.OliveDrab
        Me.lblfulprot.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfulprot.ForeColor = System.Drawing.Color.Maroon
        Me.lblfulprot.Location = New System.Drawing.Point(67, 21)
        Me.lblfulprot.Name = "lblfulprot"
        Me.lblfulprot.Size = New System.Drawing.Size(10, 10)
        Me.lblfulprot.TabIndex = 418
        Me.lblfulprot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblfulprot.Visible = False
        '
        'lblmainubica
        '
        Me.lblmainubica.BackColor = System.Drawing.Color.Yellow
        Me.lblmainubica.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblmainubica.ForeColor = System.Drawing.Color.Gray
        Me.lblmainubica.Location = New System.Drawing.Point(77, 17)
        Me.lblmainubica.Name = "lblmainubica"
        Me.lblmainubica.Size = New System.Drawing.Size(20, 20)
        Me.lblmainubica.TabIndex = 200
        Me.lblmainubica.Text = "0"
        Me.lblmainubica.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label163
        '
        Me.Label163.BackColor = System.Drawing.Color.Gainsboro
        Me.Label163.ForeColor = System.Drawing.Color.Blue
        Me.Label163.Location = New System.Drawing.Point(436, 142)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(30, 25)
        Me.Label163.TabIndex = 449
        Me.Label163.Text = "%"
        Me.Label163.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label91
        '
        Me.Label91.BackColor = System.Drawing.Color.Gainsboro
        Me.Label91.ForeColor = System.Drawing.Color.Blue
        Me.Label91.Location = New System.Drawing.Point(436, 86)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(30, 25)
        Me.Label91.TabIndex = 448
        Me.Label91.Text = "%"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label138
        '
        Me.Label138.BackColor = System.Drawing.Color.DimGray
        Me.Label138.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label138.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label138.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label138.Location = New System.Drawing.Point(479, 29)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(306, 25)
        Me.Label138.TabIndex = 447
        Me.Label138.Text = "Total Costos Directos + Indirectos"
        Me.Label138.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotalr
        '
        Me.lbltotalr.BackColor = System.Drawing.Color.DarkGray
        Me.lbltotalr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbltotalr.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lbltotalr.ForeColor = System.Drawing.Color.White
        Me.lbltotalr.Location = New System.Drawing.Point(478, 58)
        Me.lbltotalr.Name = "lbltotalr"
        Me.lbltotalr.Size = New System.Drawing.Size(307, 37)
        Me.lbltotalr.TabIndex = 446
        Me.lbltotalr.Text = "0"
        Me.lbltotalr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnfinpaso1
        '
        Me.btnfinpaso1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnfinpaso1.ForeColor = System.Drawing.Color.Blue
        Me.btnfinpaso1.Image = My.Resources.Resources.flast
        Me.btnfinpaso1.Location = New System.Drawing.Point(478, 99)
        Me.btnfinpaso1.Name = "btnfinpaso1"
        Me.btnfinpaso1.Size = New System.Drawing.Size(307, 72)
        Me.btnfinpaso1.TabIndex = 23
        Me.btnfinpaso1.Text = "Continuar con los productos"
        Me.btnfinpaso1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnfinpaso1.UseVisualStyleBackColor = True
        '
        'lblTcostosdirectos
        '
        Me.lblTcostosdirectos.BackColor = System.Drawing.Color.Gainsboro
        Me.lblTcostosdirectos.ForeColor = System.Drawing.Color.Blue
        Me.lblTcostosdirectos.Location = New System.Drawing.Point(258, 58)
        Me.lblTcostosdirectos.Name = "lblTcostosdirectos"
        Me.lblTcostosdirectos.Size = New System.Drawing.Size(208, 25)
        Me.lblTcostosdirectos.TabIndex = 239
        Me.lblTcostosdirectos.Text = "0"
        Me.lblTcostosdirectos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label135
        '
        Me.Label135.BackColor = System.Drawing.Color.Transparent
        Me.Label135.Location = New System.Drawing.Point(10, 109)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(242, 25)
        Me.Label135.TabIndex = 229
        Me.Label135.Text = "Total Costos Indirectos"
        Me.Label135.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label132
        '
        Me.Label132.BackColor = System.Drawing.Color.Transparent
        Me.Label132.Location = New System.Drawing.Point(10, 53)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(242, 25)
        Me.Label132.TabIndex = 227
        Me.Label132.Text = "Total Costos Directos"
        Me.Label132.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label137
        '
        Me.Label137.BackColor = System.Drawing.Color.Transparent
        Me.Label137.Location = New System.Drawing.Point(10, 81)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(242, 25)
        Me.Label137.TabIndex = 231
        Me.Label137.Text = "Porcentaje costos Directos"
        Me.Label137.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltTcostoimport
        '
        Me.lbltTcostoimport.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lbltTcostoimport.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltTcostoimport.ForeColor = System.Drawing.Color.Red
        Me.lbltTcostoimport.Location = New System.Drawing.Point(258, 29)
        Me.lbltTcostoimport.Name = "lbltTcostoimport"
        Me.lbltTcostoimport.Size = New System.Drawing.Size(208, 25)
        Me.lbltTcostoimport.TabIndex = 206
        Me.lbltTcostoimport.Text = "0"
        Me.lbltTcostoimport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpr1
        '
        Me.lblpr1.BackColor = System.Drawing.Color.DarkGray
        Me.lblpr1.ForeColor = System.Drawing.Color.Gold
        Me.lblpr1.Location = New System.Drawing.Point(258, 86)
        Me.lblpr1.Name = "lblpr1"
        Me.lblpr1.Size = New System.Drawing.Size(177, 25)
        Me.lblpr1.TabIndex = 232
        Me.lblpr1.Text = "0"
        Me.lblpr1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTcostosindirectos
        '
        Me.lblTcostosindirectos.BackColor = System.Drawing.Color.Gainsboro
        Me.lblTcostosindirectos.ForeColor = System.Drawing.Color.Blue
        Me.lblTcostosindirectos.Location = New System.Drawing.Point(258, 114)
        Me.lblTcostosindirectos.Name = "lblTcostosindirectos"
        Me.lblTcostosindirectos.Size = New System.Drawing.Size(208, 25)
        Me.lblTcostosindirectos.TabIndex = 240
        Me.lblTcostosindirectos.Text = "0"
        Me.lblTcostosindirectos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label143
        '
        Me.Label143.BackColor = System.Drawing.Color.Transparent
        Me.Label143.Location = New System.Drawing.Point(10, 137)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(242, 25)
        Me.Label143.TabIndex = 237
        Me.Label143.Text = "Porcentaje costos Indirectos"
        Me.Label143.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label130
        '
        Me.Label130.BackColor = System.Drawing.Color.Transparent
        Me.Label130.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.Location = New System.Drawing.Point(13, 25)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(242, 24)
        Me.Label130.TabIndex = 208
        Me.Label130.Text = "Total Costos de Importación Bs."
        Me.Label130.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpr2
        '
        Me.lblpr2.BackColor = System.Drawing.Color.DarkGray
        Me.lblpr2.ForeColor = System.Drawing.Color.Gold
        Me.lblpr2.Location = New System.Drawing.Point(258, 142)
        Me.lblpr2.Name = "lblpr2"
        Me.lblpr2.Size = New System.Drawing.Size(177, 25)
        Me.lblpr2.TabIndex = 238
        Me.lblpr2.Text = "0"
        Me.lblpr2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpshow1
        '
        Me.grpshow1.Controls.Add(Me.linklabelimporta)
        Me.grpshow1.Controls.Add(Me.Label120)
        Me.grpshow1.Controls.Add(Me.Label121)
        Me.grpshow1.Controls.Add(Me.GroupBox4)
        Me.grpshow1.Controls.Add(Me.GroupBox5)
        Me.grpshow1.Controls.Add(Me.Label118)
        Me.grpshow1.Controls.Add(Me.GroupBox17)
        Me.grpshow1.Controls.Add(Me.Label119)
        Me.grpshow1.Controls.Add(Me.Label81)
        Me.grpshow1.Controls.Add(Me.Label116)
        Me.grpshow1.Controls.Add(Me.Label112)
        Me.grpshow1.Controls.Add(Me.GroupBox3)
        Me.grpshow1.Controls.Add(Me.lblgt1)
        Me.grpshow1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpshow1.Enabled = False
        Me.grpshow1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpshow1.Location = New System.Drawing.Point(3, 708)
        Me.grpshow1.Name = "grpshow1"
        Me.grpshow1.Size = New System.Drawing.Size(790, 388)
        Me.grpshow1.TabIndex = 5
        '
        'linklabelimporta
        '
        Me.linklabelimporta.AutoSize = True
        Me.linklabelimporta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.linklabelimporta.Dock = System.Windows.Forms.DockStyle.Top
        Me.linklabelimporta.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linklabelimporta.Location = New System.Drawing.Point(0, 0)
        Me.linklabelimporta.Name = "linklabelimporta"
        Me.linklabelimporta.Size = New System.Drawing.Size(115, 17)
        Me.linklabelimporta.TabIndex = 240
        Me.linklabelimporta.TabStop = True
        Me.linklabelimporta.Text = "7. Importaciones "
        '
        'Label120
        '
        Me.Label120.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.Location = New System.Drawing.Point(588, 301)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(197, 19)
        Me.Label120.TabIndex = 239
        Me.Label120.Text = "0"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label121
        '
        Me.Label121.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.Location = New System.Drawing.Point(589, 261)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(194, 40)
        Me.Label121.TabIndex = 238
        Me.Label121.Text = "Total Gastos No Incluidos en Documento"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtExpediente)
        Me.GroupBox4.Controls.Add(Me.Label141)
        Me.GroupBox4.Controls.Add(Me.txtPLanillaImport)
        Me.GroupBox4.Controls.Add(Me.Label99)
        Me.GroupBox4.Controls.Add(Me.Label113)
        Me.GroupBox4.Controls.Add(Me.Label104)
        Me.GroupBox4.Controls.Add(Me.lbltcambio)
        Me.GroupBox4.Controls.Add(Me.lblformat)
        Me.GroupBox4.Controls.Add(Me.Label83)
        Me.GroupBox4.Controls.Add(Me.Label109)
        Me.GroupBox4.Controls.Add(Me.Label108)
        Me.GroupBox4.Controls.Add(Me.txtseguroi)
        Me.GroupBox4.Controls.Add(Me.Label107)
        Me.GroupBox4.Controls.Add(Me.txtfobi)
        Me.GroupBox4.Controls.Add(Me.Label103)
        Me.GroupBox4.Controls.Add(Me.txtfletei)
        Me.GroupBox4.Controls.Add(Me.txtajusti)
        Me.GroupBox4.Controls.Add(Me.txtotri)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox4.Location = New System.Drawing.Point(4, 23)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(777, 103)
        Me.GroupBox4.TabIndex = 219
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Documento de Importación"
        '
        'txtExpediente
        '
        Me.txtExpediente.Location = New System.Drawing.Point(587, 70)
        Me.txtExpediente.MaxLength = 20
        Me.txtExpediente.Name = "txtExpediente"
        Me.txtExpediente.Size = New System.Drawing.Size(182, 23)
        Me.txtExpediente.TabIndex = 493
        Me.txtExpediente.Tag = "."
        Me.txtExpediente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label141
        '
        Me.Label141.BackColor = System.Drawing.Color.Gray
        Me.Label141.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label141.ForeColor = System.Drawing.Color.Gold
        Me.Label141.Location = New System.Drawing.Point(374, 70)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(207, 23)
        Me.Label141.TabIndex = 492
        Me.Label141.Text = "Nro. Expediente"
        Me.Label141.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPLanillaImport
        '
        Me.txtPLanillaImport.Location = New System.Drawing.Point(190, 70)
        Me.txtPLanillaImport.MaxLength = 20
        Me.txtPLanillaImport.Name = "txtPLanillaImport"
        Me.txtPLanillaImport.Size = New System.Drawing.Size(178, 23)
        Me.txtPLanillaImport.TabIndex = 491
        Me.txtPLanillaImport.Tag = "."
        Me.txtPLanillaImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.Gray
        Me.Label99.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label99.ForeColor = System.Drawing.Color.Gold
        Me.Label99.Location = New System.Drawing.Point(9, 70)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(175, 23)
        Me.Label99.TabIndex = 490
        Me.Label99.Text = "Nro. Planilla de Importación"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.DarkGray
        Me.Label113.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label113.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label113.Location = New System.Drawing.Point(102, 41)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(45, 23)
        Me.Label113.TabIndex = 489
        Me.Label113.Text = "Bs.$$$"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label104
        '
        Me.Label104.BackColor = System.Drawing.Color.Gray
        Me.Label104.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label104.ForeColor = System.Drawing.Color.Gold
        Me.Label104.Location = New System.Drawing.Point(9, 19)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(138, 20)
        Me.Label104.TabIndex = 472
        Me.Label104.Text = "Tasa de Cambio"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltcambio
        '
        Me.lbltcambio.BackColor = System.Drawing.Color.Gray
        Me.lbltcambio.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbltcambio.ForeColor = System.Drawing.Color.Gold
        Me.lbltcambio.Location = New System.Drawing.Point(9, 41)
        Me.lbltcambio.Name = "lbltcambio"
        Me.lbltcambio.Size = New System.Drawing.Size(91, 23)
        Me.lbltcambio.TabIndex = 471
        Me.lbltcambio.Text = "Valor F.O.B."
        Me.lbltcambio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblformat
        '
        Me.lblformat.BackColor = System.Drawing.Color.Gray
        Me.lblformat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblformat.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblformat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblformat.Location = New System.Drawing.Point(153, 19)
        Me.lblformat.Name = "lblformat"
        Me.lblformat.Size = New System.Drawing.Size(54, 45)
        Me.lblformat.TabIndex = 470
        Me.lblformat.Text = "Bs.$$$"
        Me.lblformat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.Color.Gray
        Me.Label83.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label83.ForeColor = System.Drawing.Color.Gold
        Me.Label83.Location = New System.Drawing.Point(661, 19)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(109, 20)
        Me.Label83.TabIndex = 224
        Me.Label83.Text = "Otros"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label109
        '
        Me.Label109.BackColor = System.Drawing.Color.Gray
        Me.Label109.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label109.ForeColor = System.Drawing.Color.Gold
        Me.Label109.Location = New System.Drawing.Point(547, 19)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(109, 20)
        Me.Label109.TabIndex = 223
        Me.Label109.Text = "Ajuste"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label108
        '
        Me.Label108.BackColor = System.Drawing.Color.Gray
        Me.Label108.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label108.ForeColor = System.Drawing.Color.Gold
        Me.Label108.Location = New System.Drawing.Point(443, 19)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(100, 20)
        Me.Label108.TabIndex = 222
        Me.Label108.Text = "Seguro"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtseguroi
        '
        Me.txtseguroi.Location = New System.Drawing.Point(443, 41)
        Me.txtseguroi.MaxLength = 12
        Me.txtseguroi.Name = "txtseguroi"
        Me.txtseguroi.Size = New System.Drawing.Size(100, 23)
        Me.txtseguroi.TabIndex = 221
        Me.txtseguroi.Tag = "."
        Me.txtseguroi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label107
        '
        Me.Label107.BackColor = System.Drawing.Color.Gray
        Me.Label107.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label107.ForeColor = System.Drawing.Color.Gold
        Me.Label107.Location = New System.Drawing.Point(336, 19)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(103, 20)
        Me.Label107.TabIndex = 220
        Me.Label107.Text = "Flete"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtfobi
        '
        Me.txtfobi.Location = New System.Drawing.Point(217, 41)
        Me.txtfobi.MaxLength = 13
        Me.txtfobi.Name = "txtfobi"
        Me.txtfobi.Size = New System.Drawing.Size(114, 23)
        Me.txtfobi.TabIndex = 219
        Me.txtfobi.Tag = "."
        Me.txtfobi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label103
        '
        Me.Label103.BackColor = System.Drawing.Color.Gray
        Me.Label103.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label103.ForeColor = System.Drawing.Color.Gold
        Me.Label103.Location = New System.Drawing.Point(217, 19)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(114, 20)
        Me.Label103.TabIndex = 0
        Me.Label103.Text = "Valor F.O.B."
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtfletei
        '
        Me.txtfletei.Location = New System.Drawing.Point(336, 41)
        Me.txtfletei.MaxLength = 12
        Me.txtfletei.Name = "txtfletei"
        Me.txtfletei.Size = New System.Drawing.Size(103, 23)
        Me.txtfletei.TabIndex = 19
        Me.txtfletei.Tag = "."
        Me.txtfletei.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtajusti
        '
        Me.txtajusti.Location = New System.Drawing.Point(547, 41)
        Me.txtajusti.MaxLength = 12
        Me.txtajusti.Name = "txtajusti"
        Me.txtajusti.Size = New System.Drawing.Size(109, 23)
        Me.txtajusti.TabIndex = 21
        Me.txtajusti.Tag = "."
        Me.txtajusti.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtotri
        '
        Me.txtotri.Location = New System.Drawing.Point(661, 41)
        Me.txtotri.MaxLength = 12
        Me.txtotri.Name = "txtotri"
        Me.txtotri.Size = New System.Drawing.Size(109, 23)
        Me.txtotri.TabIndex = 22
        Me.txtotri.Tag = "."
        Me.txtotri.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmbivaImporta1)
        Me.GroupBox5.Controls.Add(Me.txtnaci)
        Me.GroupBox5.Controls.Add(Me.txtvcifi)
        Me.GroupBox5.Controls.Add(Me.Label84)
        Me.GroupBox5.Controls.Add(Me.lblivaimporta)
        Me.GroupBox5.Controls.Add(Me.Label122)
        Me.GroupBox5.Controls.Add(Me.Label147)
        Me.GroupBox5.Controls.Add(Me.Label160)
        Me.GroupBox5.Controls.Add(Me.Label82)
        Me.GroupBox5.Controls.Add(Me.txtivadeimp)
        Me.GroupBox5.Controls.Add(Me.txtajus2i)
        Me.GroupBox5.Controls.Add(Me.txtderi)
        Me.GroupBox5.Controls.Add(Me.lbltotalgravemnes)
        Me.GroupBox5.Controls.Add(Me.lblbaseimporta)
        Me.GroupBox5.Controls.Add(Me.lblivaimporta2)
        Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(8, 132)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(574, 104)
        Me.GroupBox5.TabIndex = 220
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Derechos y Gravamenes"
        '
        'cmbivaImporta1
        '
        Me.cmbivaImporta1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbivaImporta1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbivaImporta1.FormattingEnabled = True
        Me.cmbivaImporta1.Location = New System.Drawing.Point(483, 19)
        Me.cmbivaImporta1.MaxLength = 5
        Me.cmbivaImporta1.Name = "cmbivaImporta1"
        Me.cmbivaImporta1.Size = New System.Drawing.Size(51, 23)
        Me.cmbivaImporta1.TabIndex = 489
        '
        'txtnaci
        '
        Me.txtnaci.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtnaci.Location = New System.Drawing.Point(284, 43)
        Me.txtnaci.MaxLength = 12
        Me.txtnaci.Name = "txtnaci"
        Me.txtnaci.Size = New System.Drawing.Size(105, 23)
        Me.txtnaci.TabIndex = 488
        Me.txtnaci.Tag = "."
        Me.txtnaci.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtvcifi
        '
        Me.txtvcifi.Location = New System.Drawing.Point(9, 42)
        Me.txtvcifi.MaxLength = 13
        Me.txtvcifi.Name = "txtvcifi"
        Me.txtvcifi.ReadOnly = True
        Me.txtvcifi.Size = New System.Drawing.Size(118, 25)
        Me.txtvcifi.TabIndex = 472
        Me.txtvcifi.Tag = "."
        Me.txtvcifi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label84
        '
        Me.Label84.BackColor = System.Drawing.Color.DarkGray
        Me.Label84.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label84.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label84.Location = New System.Drawing.Point(130, 21)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(50, 45)
        Me.Label84.TabIndex = 487
        Me.Label84.Text = "Bs.$$$"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblivaimporta
        '
        Me.lblivaimporta.BackColor = System.Drawing.Color.DarkGray
        Me.lblivaimporta.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblivaimporta.ForeColor = System.Drawing.Color.White
        Me.lblivaimporta.Location = New System.Drawing.Point(536, 19)
        Me.lblivaimporta.Name = "lblivaimporta"
        Me.lblivaimporta.Size = New System.Drawing.Size(33, 23)
        Me.lblivaimporta.TabIndex = 477
        Me.lblivaimporta.Text = "0"
        Me.lblivaimporta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label122
        '
        Me.Label122.BackColor = System.Drawing.Color.DarkGray
        Me.Label122.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label122.ForeColor = System.Drawing.Color.White
        Me.Label122.Location = New System.Drawing.Point(391, 21)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(90, 21)
        Me.Label122.TabIndex = 476
        Me.Label122.Text = "Ajuste"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label147
        '
        Me.Label147.BackColor = System.Drawing.Color.DarkGray
        Me.Label147.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label147.ForeColor = System.Drawing.Color.White
        Me.Label147.Location = New System.Drawing.Point(284, 21)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(105, 21)
        Me.Label147.TabIndex = 475
        Me.Label147.Text = "Tasa Importación"
        Me.Label147.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label160
        '
        Me.Label160.BackColor = System.Drawing.Color.DarkGray
        Me.Label160.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label160.ForeColor = System.Drawing.Color.White
        Me.Label160.Location = New System.Drawing.Point(184, 21)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(98, 21)
        Me.Label160.TabIndex = 474
        Me.Label160.Text = "Derechos"
        Me.Label160.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.Color.Gray
        Me.Label82.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label82.ForeColor = System.Drawing.Color.Gold
        Me.Label82.Location = New System.Drawing.Point(9, 21)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(118, 20)
        Me.Label82.TabIndex = 472
        Me.Label82.Text = "Valor C.I.F."
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtivadeimp
        '
        Me.txtivadeimp.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtivadeimp.Location = New System.Drawing.Point(483, 43)
        Me.txtivadeimp.MaxLength = 12
        Me.txtivadeimp.Name = "txtivadeimp"
        Me.txtivadeimp.ReadOnly = True
        Me.txtivadeimp.Size = New System.Drawing.Size(86, 23)
        Me.txtivadeimp.TabIndex = 228
        Me.txtivadeimp.Tag = "."
        Me.txtivadeimp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtajus2i
        '
        Me.txtajus2i.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtajus2i.Location = New System.Drawing.Point(391, 43)
        Me.txtajus2i.MaxLength = 12
        Me.txtajus2i.Name = "txtajus2i"
        Me.txtajus2i.Size = New System.Drawing.Size(90, 23)
        Me.txtajus2i.TabIndex = 225
        Me.txtajus2i.Tag = "."
        Me.txtajus2i.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtderi
        '
        Me.txtderi.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtderi.Location = New System.Drawing.Point(184, 43)
        Me.txtderi.MaxLength = 12
        Me.txtderi.Name = "txtderi"
        Me.txtderi.Size = New System.Drawing.Size(98, 23)
        Me.txtderi.TabIndex = 217
        Me.txtderi.Tag = "."
        Me.txtderi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbltotalgravemnes
        '
        Me.lbltotalgravemnes.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbltotalgravemnes.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalgravemnes.Location = New System.Drawing.Point(196, 57)
        Me.lbltotalgravemnes.Name = "lbltotalgravemnes"
        Me.lbltotalgravemnes.Size = New System.Drawing.Size(352, 24)
        Me.lbltotalgravemnes.TabIndex = 232
        Me.lbltotalgravemnes.Text = "Total Gravamenes"
        Me.lbltotalgravemnes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblbaseimporta
        '
        Me.lblbaseimporta.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblbaseimporta.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbaseimporta.Location = New System.Drawing.Point(9, 66)
        Me.lblbaseimporta.Name = "lblbaseimporta"
        Me.lblbaseimporta.Size = New System.Drawing.Size(446, 34)
        Me.lblbaseimporta.TabIndex = 230
        Me.lblbaseimporta.Text = "Total Base Imponible"
        Me.lblbaseimporta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblivaimporta2
        '
        Me.lblivaimporta2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblivaimporta2.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblivaimporta2.Location = New System.Drawing.Point(485, 51)
        Me.lblivaimporta2.Name = "lblivaimporta2"
        Me.lblivaimporta2.Size = New System.Drawing.Size(83, 49)
        Me.lblivaimporta2.TabIndex = 231
        Me.lblivaimporta2.Text = "ivalo"
        Me.lblivaimporta2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label118
        '
        Me.Label118.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.Location = New System.Drawing.Point(588, 361)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(197, 19)
        Me.Label118.TabIndex = 235
        Me.Label118.Text = "0"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label115)
        Me.GroupBox17.Controls.Add(Me.Label114)
        Me.GroupBox17.Controls.Add(Me.lblutotal)
        Me.GroupBox17.Controls.Add(Me.Label105)
        Me.GroupBox17.Controls.Add(Me.Label102)
        Me.GroupBox17.Controls.Add(Me.Label117)
        Me.GroupBox17.Controls.Add(Me.TextBox4)
        Me.GroupBox17.Controls.Add(Me.TextBox5)
        Me.GroupBox17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox17.Location = New System.Drawing.Point(8, 242)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(574, 67)
        Me.GroupBox17.TabIndex = 221
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Gastos y Servicios de Nacionalización"
        '
        'Label115
        '
        Me.Label115.BackColor = System.Drawing.Color.DarkGray
        Me.Label115.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label115.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label115.Location = New System.Drawing.Point(130, 17)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(53, 46)
        Me.Label115.TabIndex = 497
        Me.Label115.Text = "Bs.$$$"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label114
        '
        Me.Label114.BackColor = System.Drawing.Color.DarkGray
        Me.Label114.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.ForeColor = System.Drawing.Color.White
        Me.Label114.Location = New System.Drawing.Point(12, 17)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(115, 46)
        Me.Label114.TabIndex = 496
        Me.Label114.Text = "Costos del Servicio o Gasto"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblutotal
        '
        Me.lblutotal.BackColor = System.Drawing.Color.DimGray
        Me.lblutotal.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblutotal.ForeColor = System.Drawing.Color.White
        Me.lblutotal.Location = New System.Drawing.Point(423, 40)
        Me.lblutotal.Name = "lblutotal"
        Me.lblutotal.Size = New System.Drawing.Size(146, 23)
        Me.lblutotal.TabIndex = 489
        Me.lblutotal.Text = "0"
        Me.lblutotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label105
        '
        Me.Label105.BackColor = System.Drawing.Color.DarkGray
        Me.Label105.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.ForeColor = System.Drawing.Color.White
        Me.Label105.Location = New System.Drawing.Point(423, 18)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(146, 21)
        Me.Label105.TabIndex = 491
        Me.Label105.Text = "Total Servicio / Gasto"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label102
        '
        Me.Label102.BackColor = System.Drawing.Color.DarkGray
        Me.Label102.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.Color.White
        Me.Label102.Location = New System.Drawing.Point(306, 18)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(111, 21)
        Me.Label102.TabIndex = 490
        Me.Label102.Text = "Ajuste"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label117
        '
        Me.Label117.BackColor = System.Drawing.Color.DarkGray
        Me.Label117.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.ForeColor = System.Drawing.Color.White
        Me.Label117.Location = New System.Drawing.Point(187, 18)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(114, 21)
        Me.Label117.TabIndex = 476
        Me.Label117.Text = "Base Imponible "
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox4
        '
        Me.TextBox4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox4.Location = New System.Drawing.Point(187, 41)
        Me.TextBox4.MaxLength = 13
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(114, 23)
        Me.TextBox4.TabIndex = 219
        Me.TextBox4.Tag = "."
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox5
        '
        Me.TextBox5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(306, 41)
        Me.TextBox5.MaxLength = 12
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(111, 23)
        Me.TextBox5.TabIndex = 19
        Me.TextBox5.Tag = "."
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label119
        '
        Me.Label119.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.Location = New System.Drawing.Point(591, 321)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(191, 40)
        Me.Label119.TabIndex = 234
        Me.Label119.Text = "Gran Total Costos de Importación"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label81
        '
        Me.Label81.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.Location = New System.Drawing.Point(588, 238)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(195, 19)
        Me.Label81.TabIndex = 233
        Me.Label81.Text = "0"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label116
        '
        Me.Label116.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.Location = New System.Drawing.Point(588, 195)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(194, 40)
        Me.Label116.TabIndex = 232
        Me.Label116.Text = "Total Gastos de Nacionalización"
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label112
        '
        Me.Label112.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.Location = New System.Drawing.Point(588, 134)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(194, 40)
        Me.Label112.TabIndex = 230
        Me.Label112.Text = "Total Documento Importación "
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label111)
        Me.GroupBox3.Controls.Add(Me.Label110)
        Me.GroupBox3.Controls.Add(Me.Label94)
        Me.GroupBox3.Controls.Add(Me.Label75)
        Me.GroupBox3.Controls.Add(Me.lblanother)
        Me.GroupBox3.Controls.Add(Me.txtotr2)
        Me.GroupBox3.Controls.Add(Me.Label106)
        Me.GroupBox3.Controls.Add(Me.txtotr1)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(8, 312)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(575, 67)
        Me.GroupBox3.TabIndex = 230
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Otros Gastos y Servicios No incluidos en Documento"
        '
        'Label111
        '
        Me.Label111.BackColor = System.Drawing.Color.DarkGray
        Me.Label111.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.Color.White
        Me.Label111.Location = New System.Drawing.Point(187, 18)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(114, 21)
        Me.Label111.TabIndex = 496
        Me.Label111.Text = "Flete Adicional"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label110
        '
        Me.Label110.BackColor = System.Drawing.Color.DarkGray
        Me.Label110.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.ForeColor = System.Drawing.Color.White
        Me.Label110.Location = New System.Drawing.Point(12, 18)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(115, 46)
        Me.Label110.TabIndex = 495
        Me.Label110.Text = "Otros Costos del Servicio o Gasto"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label94
        '
        Me.Label94.BackColor = System.Drawing.Color.DarkGray
        Me.Label94.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.White
        Me.Label94.Location = New System.Drawing.Point(306, 18)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(111, 21)
        Me.Label94.TabIndex = 494
        Me.Label94.Text = "Otros"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.Color.DarkGray
        Me.Label75.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label75.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label75.Location = New System.Drawing.Point(130, 18)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(53, 46)
        Me.Label75.TabIndex = 489
        Me.Label75.Text = "Bs.$$$"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblanother
        '
        Me.lblanother.BackColor = System.Drawing.Color.DimGray
        Me.lblanother.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblanother.ForeColor = System.Drawing.Color.White
        Me.lblanother.Location = New System.Drawing.Point(423, 40)
        Me.lblanother.Name = "lblanother"
        Me.lblanother.Size = New System.Drawing.Size(146, 23)
        Me.lblanother.TabIndex = 492
        Me.lblanother.Text = "0"
        Me.lblanother.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtotr2
        '
        Me.txtotr2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtotr2.Location = New System.Drawing.Point(306, 41)
        Me.txtotr2.MaxLength = 13
        Me.txtotr2.Name = "txtotr2"
        Me.txtotr2.Size = New System.Drawing.Size(111, 23)
        Me.txtotr2.TabIndex = 231
        Me.txtotr2.Tag = "."
        Me.txtotr2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label106
        '
        Me.Label106.BackColor = System.Drawing.Color.DarkGray
        Me.Label106.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.White
        Me.Label106.Location = New System.Drawing.Point(423, 18)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(146, 21)
        Me.Label106.TabIndex = 493
        Me.Label106.Text = "Total Servicio / Gasto"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtotr1
        '
        Me.txtotr1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtotr1.Location = New System.Drawing.Point(187, 41)
        Me.txtotr1.MaxLength = 13
        Me.txtotr1.Name = "txtotr1"
        Me.txtotr1.Size = New System.Drawing.Size(114, 23)
        Me.txtotr1.TabIndex = 219
        Me.txtotr1.Tag = "."
        Me.txtotr1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblgt1
        '
        Me.lblgt1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblgt1.Location = New System.Drawing.Point(592, 174)
        Me.lblgt1.Name = "lblgt1"
        Me.lblgt1.Size = New System.Drawing.Size(190, 19)
        Me.lblgt1.TabIndex = 231
        Me.lblgt1.Text = "0"
        Me.lblgt1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.linklabelcostos)
        Me.Panel2.Controls.Add(Me.grpbase)
        Me.Panel2.Controls.Add(Me.grppro)
        Me.Panel2.Controls.Add(Me.GroupBox13)
        Me.Panel2.Location = New System.Drawing.Point(3, 540)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(790, 162)
        Me.Panel2.TabIndex = 452
        '
    End Sub

End Class
