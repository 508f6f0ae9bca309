Partial Class Setup
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Setup))
        Me.Label5.Size = New System.Drawing.Size(160, 22)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Otros"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txttelefonoe.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttelefonoe.Location = New System.Drawing.Point(185, 105)
        Me.txttelefonoe.MaxLength = 60
        Me.txttelefonoe.Name = "txttelefonoe"
        Me.txttelefonoe.ReadOnly = True
        Me.txttelefonoe.Size = New System.Drawing.Size(398, 25)
        Me.txttelefonoe.TabIndex = 7
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(19, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 22)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Teléfono"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtdireccione.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdireccione.Location = New System.Drawing.Point(185, 79)
        Me.txtdireccione.MaxLength = 200
        Me.txtdireccione.Name = "txtdireccione"
        Me.txtdireccione.ReadOnly = True
        Me.txtdireccione.Size = New System.Drawing.Size(398, 25)
        Me.txtdireccione.TabIndex = 5
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(19, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 22)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Dirección"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(19, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 22)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Registro Fiscal (RIF/RUT/..)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nombre de la Empresa"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.chkExigeVendeItems)
        Me.TabPage2.Controls.Add(Me.Label238)
        Me.TabPage2.Controls.Add(Me.CmbCreditLimit)
        Me.TabPage2.Controls.Add(Me.ChkMultiDctos)
        Me.TabPage2.Controls.Add(Me.Label194)
        Me.TabPage2.Controls.Add(Me.nmaxdocs)
        Me.TabPage2.Controls.Add(Me.Label192)
        Me.TabPage2.Controls.Add(Me.Label193)
        Me.TabPage2.Controls.Add(Me.Label85)
        Me.TabPage2.Controls.Add(Me.chkexigevende)
        Me.TabPage2.Controls.Add(Me.Label162)
        Me.TabPage2.Controls.Add(Me.lblbasic)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.Label54)
        Me.TabPage2.Controls.Add(Me.Label53)
        Me.TabPage2.Controls.Add(Me.Label84)
        Me.TabPage2.Controls.Add(Me.txtdescuento)
        Me.TabPage2.Controls.Add(Me.Label55)
        Me.TabPage2.Controls.Add(Me.Label45)
        Me.TabPage2.Controls.Add(Me.chkempty1)
        Me.TabPage2.Controls.Add(Me.chkimprimealfinal)
        Me.TabPage2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(736, 436)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Básicos"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'chkExigeVendeItems
        '
        Me.chkExigeVendeItems.AutoSize = True
        Me.chkExigeVendeItems.Enabled = False
        Me.chkExigeVendeItems.Location = New System.Drawing.Point(382, 77)
        Me.chkExigeVendeItems.Name = "chkExigeVendeItems"
        Me.chkExigeVendeItems.Size = New System.Drawing.Size(260, 21)
        Me.chkExigeVendeItems.TabIndex = 466
        Me.chkExigeVendeItems.Text = "Exigir Vendedores antes de incluir Items"
        Me.chkExigeVendeItems.UseVisualStyleBackColor = True
        '
        'Label238
        '
        Me.Label238.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label238.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label238.Location = New System.Drawing.Point(379, 184)
        Me.Label238.Name = "Label238"
        Me.Label238.Size = New System.Drawing.Size(314, 13)
        Me.Label238.TabIndex = 465
        Me.Label238.Text = "Limites de Crédito y la moneda"
        '
        'CmbCreditLimit
        '
        Me.CmbCreditLimit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCreditLimit.Enabled = False
        Me.CmbCreditLimit.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CmbCreditLimit.FormattingEnabled = True
        Me.CmbCreditLimit.Location = New System.Drawing.Point(382, 158)
        Me.CmbCreditLimit.Name = "CmbCreditLimit"
        Me.CmbCreditLimit.Size = New System.Drawing.Size(186, 23)
        Me.CmbCreditLimit.TabIndex = 464
        '
        'ChkMultiDctos
        '
        Me.ChkMultiDctos.AutoSize = True
        Me.ChkMultiDctos.Enabled = False
        Me.ChkMultiDctos.Location = New System.Drawing.Point(20, 161)
        Me.ChkMultiDctos.Name = "ChkMultiDctos"
        Me.ChkMultiDctos.Size = New System.Drawing.Size(240, 38)
        Me.ChkMultiDctos.TabIndex = 463
        Me.ChkMultiDctos.Text = "Permitir Descuentos Globales sobre " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "descuentos por productos"
        Me.ChkMultiDctos.UseVisualStyleBackColor = True
        '
        'Label194
        '
        Me.Label194.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label194.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label194.Location = New System.Drawing.Point(379, 259)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(314, 39)
        Me.Label194.TabIndex = 462
        Me.Label194.Text = "Si el contador es mayor que cero, la facturación a crédito emitirá una alerta al a" & _
    "lcanzar el maximo de documentos."
        '
        'nmaxdocs
        '
        Me.nmaxdocs.Enabled = False
        Me.nmaxdocs.Location = New System.Drawing.Point(382, 231)
        Me.nmaxdocs.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nmaxdocs.Name = "nmaxdocs"
        Me.nmaxdocs.Size = New System.Drawing.Size(51, 25)
        Me.nmaxdocs.TabIndex = 461
        '
        'Label192
        '
        Me.Label192.AutoSize = True
        Me.Label192.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label192.Location = New System.Drawing.Point(441, 233)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(213, 17)
        Me.Label192.TabIndex = 460
        Me.Label192.Text = "Bloquear facturación al contabilizar"
        '
        'Label193
        '
        Me.Label193.AutoSize = True
        Me.Label193.Location = New System.Drawing.Point(379, 211)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(264, 17)
        Me.Label193.TabIndex = 459
        Me.Label193.Text = "Documentos permitidos a Crédito sin avisar"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label85.Location = New System.Drawing.Point(365, 30)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(84, 17)
        Me.Label85.TabIndex = 456
        Me.Label85.Text = "Vendedores "
        '
        'chkexigevende
        '
        Me.chkexigevende.AutoSize = True
        Me.chkexigevende.Enabled = False
        Me.chkexigevende.Location = New System.Drawing.Point(382, 50)
        Me.chkexigevende.Name = "chkexigevende"
        Me.chkexigevende.Size = New System.Drawing.Size(213, 21)
        Me.chkexigevende.TabIndex = 455
        Me.chkexigevende.Text = "Exigir Vendedores para facturar"
        Me.chkexigevende.UseVisualStyleBackColor = True
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label162.ForeColor = System.Drawing.Color.Red
        Me.Label162.Location = New System.Drawing.Point(17, 315)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(138, 17)
        Me.Label162.TabIndex = 324
        Me.Label162.Text = "Location inicial 19:30"
        Me.Label162.Visible = False
        '
        'lblbasic
        '
        Me.lblbasic.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lblbasic.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblbasic.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblbasic.ForeColor = System.Drawing.Color.White
        Me.lblbasic.Location = New System.Drawing.Point(3, 3)
        Me.lblbasic.Name = "lblbasic"
        Me.lblbasic.Size = New System.Drawing.Size(730, 20)
        Me.lblbasic.TabIndex = 313
        Me.lblbasic.Text = "Funcionamiento Básico" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(17, 231)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(63, 17)
        Me.Label29.TabIndex = 302
        Me.Label29.Text = "Recargos"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label54.Location = New System.Drawing.Point(17, 87)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(159, 17)
        Me.Label54.TabIndex = 301
        Me.Label54.Text = "Opciones de Descuentos"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label53.Location = New System.Drawing.Point(17, 30)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(129, 17)
        Me.Label53.TabIndex = 300
        Me.Label53.Text = "Opcion de Reportes"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label84.Location = New System.Drawing.Point(365, 138)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(183, 17)
        Me.Label84.TabIndex = 297
        Me.Label84.Text = "Opciones de Venta a Credito"
        '
        'txtdescuento
        '
        Me.txtdescuento.Enabled = False
        Me.txtdescuento.Location = New System.Drawing.Point(27, 130)
        Me.txtdescuento.Name = "txtdescuento"
        Me.txtdescuento.Size = New System.Drawing.Size(51, 25)
        Me.txtdescuento.TabIndex = 295
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label55.Location = New System.Drawing.Point(86, 132)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(69, 17)
        Me.Label55.TabIndex = 292
        Me.Label55.Text = "Porcentaje"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(24, 110)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(204, 17)
        Me.Label45.TabIndex = 288
        Me.Label45.Text = "Maximo porcentaje de descuento"
        '
        'chkempty1
        '
        Me.chkempty1.AutoSize = True
        Me.chkempty1.Enabled = False
        Me.chkempty1.Location = New System.Drawing.Point(27, 251)
        Me.chkempty1.Name = "chkempty1"
        Me.chkempty1.Size = New System.Drawing.Size(179, 21)
        Me.chkempty1.TabIndex = 284
        Me.chkempty1.Text = "Permitir Asignar Recargos"
        Me.chkempty1.UseVisualStyleBackColor = True
        '
        'chkimprimealfinal
        '
        Me.chkimprimealfinal.AutoSize = True
        Me.chkimprimealfinal.Enabled = False
        Me.chkimprimealfinal.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkimprimealfinal.Location = New System.Drawing.Point(27, 50)
        Me.chkimprimealfinal.Name = "chkimprimealfinal"
        Me.chkimprimealfinal.Size = New System.Drawing.Size(256, 19)
        Me.chkimprimealfinal.TabIndex = 283
        Me.chkimprimealfinal.Text = "Imprimir Reporte de ventas al finalizar el día"
        Me.chkimprimealfinal.UseVisualStyleBackColor = True
        '
        'lblcuanto
        '
        Me.lblcuanto.AutoSize = True
        Me.lblcuanto.Location = New System.Drawing.Point(113, 228)
        Me.lblcuanto.Name = "lblcuanto"
        Me.lblcuanto.Size = New System.Drawing.Size(68, 13)
        Me.lblcuanto.TabIndex = 463
        Me.lblcuanto.Text = "max (10.000)"
        '
        'Label178
        '
        Me.Label178.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label178.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label178.Location = New System.Drawing.Point(29, 257)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(371, 85)
        Me.Label178.TabIndex = 462
        Me.Label178.Text = resources.GetString("Label178.Text")
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label170.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label170.Location = New System.Drawing.Point(15, 189)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(200, 17)
        Me.Label170.TabIndex = 461
        Me.Label170.Text = "Sobregiro en Cambio y Vueltos"
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Location = New System.Drawing.Point(29, 208)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(213, 13)
        Me.Label169.TabIndex = 460
        Me.Label169.Text = "Permitir sobre giro en Cambio / Vuelto hasta"
        '
        'nsobregiro1
        '
        Me.nsobregiro1.Enabled = False
        Me.nsobregiro1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.nsobregiro1.Location = New System.Drawing.Point(32, 228)
        Me.nsobregiro1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nsobregiro1.Name = "nsobregiro1"
        Me.nsobregiro1.Size = New System.Drawing.Size(75, 23)
        Me.nsobregiro1.TabIndex = 459
        '
        'pboxlogo
        '
        Me.pboxlogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pboxlogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pboxlogo.Enabled = False
        Me.pboxlogo.Location = New System.Drawing.Point(22, 50)
        Me.pboxlogo.Name = "pboxlogo"
        Me.pboxlogo.Size = New System.Drawing.Size(126, 112)
        Me.pboxlogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pboxlogo.TabIndex = 285
        Me.pboxlogo.TabStop = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.lblTitSec7)
        Me.TabPage5.Controls.Add(Me.TxtSecuencia7)
        Me.TabPage5.Controls.Add(Me.lblTitSec6)
        Me.TabPage5.Controls.Add(Me.TxtSecuencia6)
        Me.TabPage5.Controls.Add(Me.lblTitSec5)
        Me.TabPage5.Controls.Add(Me.TxtSecuencia5)
        Me.TabPage5.Controls.Add(Me.lblTitSec4)
        Me.TabPage5.Controls.Add(Me.TxtSecuencia4)
        Me.TabPage5.Controls.Add(Me.lblTitSec3)
        Me.TabPage5.Controls.Add(Me.TxtSecuencia3)
        Me.TabPage5.Controls.Add(Me.lblTitSec2)
        Me.TabPage5.Controls.Add(Me.TxtSecuencia2)
        Me.TabPage5.Controls.Add(Me.lblTitSec1)
        Me.TabPage5.Controls.Add(Me.TxtSecuencia1)
        Me.TabPage5.Controls.Add(Me.Label175)
        Me.TabPage5.Controls.Add(Me.Label127)
        Me.TabPage5.Controls.Add(Me.txtrecepcionmercancia)
        Me.TabPage5.Controls.Add(Me.txtcongnaciones)
        Me.TabPage5.Controls.Add(Me.Label81)
        Me.TabPage5.Controls.Add(Me.txtguiadespacho)
        Me.TabPage5.Controls.Add(Me.btncancel)
        Me.TabPage5.Controls.Add(Me.butsavec)
        Me.TabPage5.Controls.Add(Me.Label116)
        Me.TabPage5.Controls.Add(Me.Label104)
        Me.TabPage5.Controls.Add(Me.txtinternofn)
        Me.TabPage5.Controls.Add(Me.lblcorrela)
        Me.TabPage5.Controls.Add(Me.Label56)
        Me.TabPage5.Controls.Add(Me.txtlistadespfn)
        Me.TabPage5.Controls.Add(Me.Label57)
        Me.TabPage5.Controls.Add(Me.txthojaserfn)
        Me.TabPage5.Controls.Add(Me.Label58)
        Me.TabPage5.Controls.Add(Me.txtordencfn)
        Me.TabPage5.Controls.Add(Me.Label18)
        Me.TabPage5.Controls.Add(Me.txtajustafn)
        Me.TabPage5.Controls.Add(Me.Label17)
        Me.TabPage5.Controls.Add(Me.txttrasfn)
        Me.TabPage5.Controls.Add(Me.Label15)
        Me.TabPage5.Controls.Add(Me.txttiquetepos)
        Me.TabPage5.Controls.Add(Me.Label20)
        Me.TabPage5.Controls.Add(Me.txtventafn)
        Me.TabPage5.Controls.Add(Me.Label19)
        Me.TabPage5.Controls.Add(Me.txtpedidos)
        Me.TabPage5.Controls.Add(Me.Label16)
        Me.TabPage5.Controls.Add(Me.txtpresfn)
        Me.TabPage5.Controls.Add(Me.Label14)
        Me.TabPage5.Controls.Add(Me.txtrecibefn)
        Me.TabPage5.Controls.Add(Me.Label13)
        Me.TabPage5.Controls.Add(Me.TxtNumcompras)
        Me.TabPage5.Controls.Add(Me.Label12)
        Me.TabPage5.Controls.Add(Me.txtformafn)
        Me.TabPage5.Controls.Add(Me.Label11)
        Me.TabPage5.Controls.Add(Me.TxtNotadeentrega)
        Me.TabPage5.Controls.Add(Me.Label10)
        Me.TabPage5.Controls.Add(Me.txtdebfn)
        Me.TabPage5.Controls.Add(Me.Label9)
        Me.TabPage5.Controls.Add(Me.txtnotafn)
        Me.TabPage5.Controls.Add(Me.Label8)
        Me.TabPage5.Controls.Add(Me.txtfacn)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(736, 436)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Correlativos"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'lblTitSec7
        '
        Me.lblTitSec7.BackColor = System.Drawing.Color.Transparent
        Me.lblTitSec7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTitSec7.ForeColor = System.Drawing.Color.Black
        Me.lblTitSec7.Location = New System.Drawing.Point(496, 189)
        Me.lblTitSec7.Name = "lblTitSec7"
        Me.lblTitSec7.Size = New System.Drawing.Size(116, 25)
        Me.lblTitSec7.TabIndex = 339
        Me.lblTitSec7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSecuencia7
        '
        Me.TxtSecuencia7.Enabled = False
        Me.TxtSecuencia7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSecuencia7.Location = New System.Drawing.Point(618, 189)
        Me.TxtSecuencia7.Name = "TxtSecuencia7"
        Me.TxtSecuencia7.Size = New System.Drawing.Size(98, 25)
        Me.TxtSecuencia7.TabIndex = 338
        Me.TxtSecuencia7.Text = "0"
        Me.TxtSecuencia7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitSec6
        '
        Me.lblTitSec6.BackColor = System.Drawing.Color.Transparent
        Me.lblTitSec6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTitSec6.ForeColor = System.Drawing.Color.Black
        Me.lblTitSec6.Location = New System.Drawing.Point(496, 163)
        Me.lblTitSec6.Name = "lblTitSec6"
        Me.lblTitSec6.Size = New System.Drawing.Size(116, 25)
        Me.lblTitSec6.TabIndex = 337
        Me.lblTitSec6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSecuencia6
        '
        Me.TxtSecuencia6.Enabled = False
        Me.TxtSecuencia6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSecuencia6.Location = New System.Drawing.Point(618, 163)
        Me.TxtSecuencia6.Name = "TxtSecuencia6"
        Me.TxtSecuencia6.Size = New System.Drawing.Size(98, 25)
        Me.TxtSecuencia6.TabIndex = 336
        Me.TxtSecuencia6.Text = "0"
        Me.TxtSecuencia6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitSec5
        '
        Me.lblTitSec5.BackColor = System.Drawing.Color.Transparent
        Me.lblTitSec5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTitSec5.ForeColor = System.Drawing.Color.Black
        Me.lblTitSec5.Location = New System.Drawing.Point(496, 137)
        Me.lblTitSec5.Name = "lblTitSec5"
        Me.lblTitSec5.Size = New System.Drawing.Size(116, 25)
        Me.lblTitSec5.TabIndex = 335
        Me.lblTitSec5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSecuencia5
        '
        Me.TxtSecuencia5.Enabled = False
        Me.TxtSecuencia5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSecuencia5.Location = New System.Drawing.Point(618, 137)
        Me.TxtSecuencia5.Name = "TxtSecuencia5"
        Me.TxtSecuencia5.Size = New System.Drawing.Size(98, 25)
        Me.TxtSecuencia5.TabIndex = 334
        Me.TxtSecuencia5.Text = "0"
        Me.TxtSecuencia5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitSec4
        '
        Me.lblTitSec4.BackColor = System.Drawing.Color.Transparent
        Me.lblTitSec4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTitSec4.ForeColor = System.Drawing.Color.Black
        Me.lblTitSec4.Location = New System.Drawing.Point(496, 111)
        Me.lblTitSec4.Name = "lblTitSec4"
        Me.lblTitSec4.Size = New System.Drawing.Size(116, 25)
        Me.lblTitSec4.TabIndex = 333
        Me.lblTitSec4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSecuencia4
        '
        Me.TxtSecuencia4.Enabled = False
        Me.TxtSecuencia4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSecuencia4.Location = New System.Drawing.Point(618, 111)
        Me.TxtSecuencia4.Name = "TxtSecuencia4"
        Me.TxtSecuencia4.Size = New System.Drawing.Size(98, 25)
        Me.TxtSecuencia4.TabIndex = 332
        Me.TxtSecuencia4.Text = "0"
        Me.TxtSecuencia4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitSec3
        '
        Me.lblTitSec3.BackColor = System.Drawing.Color.Transparent
        Me.lblTitSec3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTitSec3.ForeColor = System.Drawing.Color.Black
        Me.lblTitSec3.Location = New System.Drawing.Point(496, 85)
        Me.lblTitSec3.Name = "lblTitSec3"
        Me.lblTitSec3.Size = New System.Drawing.Size(116, 25)
        Me.lblTitSec3.TabIndex = 331
        Me.lblTitSec3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSecuencia3
        '
        Me.TxtSecuencia3.Enabled = False
        Me.TxtSecuencia3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSecuencia3.Location = New System.Drawing.Point(618, 85)
        Me.TxtSecuencia3.Name = "TxtSecuencia3"
        Me.TxtSecuencia3.Size = New System.Drawing.Size(98, 25)
        Me.TxtSecuencia3.TabIndex = 330
        Me.TxtSecuencia3.Text = "0"
        Me.TxtSecuencia3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitSec2
        '
        Me.lblTitSec2.BackColor = System.Drawing.Color.Transparent
        Me.lblTitSec2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTitSec2.ForeColor = System.Drawing.Color.Black
        Me.lblTitSec2.Location = New System.Drawing.Point(496, 59)
        Me.lblTitSec2.Name = "lblTitSec2"
        Me.lblTitSec2.Size = New System.Drawing.Size(116, 25)
        Me.lblTitSec2.TabIndex = 329
        Me.lblTitSec2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSecuencia2
        '
        Me.TxtSecuencia2.Enabled = False
        Me.TxtSecuencia2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSecuencia2.Location = New System.Drawing.Point(618, 59)
        Me.TxtSecuencia2.Name = "TxtSecuencia2"
        Me.TxtSecuencia2.Size = New System.Drawing.Size(98, 25)
        Me.TxtSecuencia2.TabIndex = 328
        Me.TxtSecuencia2.Text = "0"
        Me.TxtSecuencia2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitSec1
        '
        Me.lblTitSec1.BackColor = System.Drawing.Color.Transparent
        Me.lblTitSec1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTitSec1.ForeColor = System.Drawing.Color.Black
        Me.lblTitSec1.Location = New System.Drawing.Point(496, 33)
        Me.lblTitSec1.Name = "lblTitSec1"
        Me.lblTitSec1.Size = New System.Drawing.Size(116, 25)
        Me.lblTitSec1.TabIndex = 327
        Me.lblTitSec1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSecuencia1
        '
        Me.TxtSecuencia1.Enabled = False
        Me.TxtSecuencia1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSecuencia1.Location = New System.Drawing.Point(618, 33)
        Me.TxtSecuencia1.Name = "TxtSecuencia1"
        Me.TxtSecuencia1.Size = New System.Drawing.Size(98, 25)
        Me.TxtSecuencia1.TabIndex = 326
        Me.TxtSecuencia1.Text = "0"
        Me.TxtSecuencia1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label175
        '
        Me.Label175.BackColor = System.Drawing.Color.Transparent
        Me.Label175.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label175.ForeColor = System.Drawing.Color.Black
        Me.Label175.Location = New System.Drawing.Point(19, 267)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(116, 25)
        Me.Label175.TabIndex = 325
        Me.Label175.Text = "Consignaciones"
        Me.Label175.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label127
        '
        Me.Label127.BackColor = System.Drawing.Color.Transparent
        Me.Label127.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label127.ForeColor = System.Drawing.Color.Black
        Me.Label127.Location = New System.Drawing.Point(259, 267)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(116, 25)
        Me.Label127.TabIndex = 324
        Me.Label127.Text = "Recepción mercancia"
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtrecepcionmercancia
        '
        Me.txtrecepcionmercancia.Enabled = False
        Me.txtrecepcionmercancia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrecepcionmercancia.Location = New System.Drawing.Point(381, 267)
        Me.txtrecepcionmercancia.Name = "txtrecepcionmercancia"
        Me.txtrecepcionmercancia.Size = New System.Drawing.Size(98, 25)
        Me.txtrecepcionmercancia.TabIndex = 323
        Me.txtrecepcionmercancia.Text = "0"
        Me.txtrecepcionmercancia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtcongnaciones
        '
        Me.txtcongnaciones.Enabled = False
        Me.txtcongnaciones.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcongnaciones.Location = New System.Drawing.Point(141, 267)
        Me.txtcongnaciones.Name = "txtcongnaciones"
        Me.txtcongnaciones.Size = New System.Drawing.Size(98, 25)
        Me.txtcongnaciones.TabIndex = 321
        Me.txtcongnaciones.Text = "0"
        Me.txtcongnaciones.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.Color.Transparent
        Me.Label81.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label81.ForeColor = System.Drawing.Color.Black
        Me.Label81.Location = New System.Drawing.Point(259, 241)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(116, 25)
        Me.Label81.TabIndex = 320
        Me.Label81.Text = "Guía de Despacho"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtguiadespacho
        '
        Me.txtguiadespacho.Enabled = False
        Me.txtguiadespacho.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtguiadespacho.Location = New System.Drawing.Point(381, 241)
        Me.txtguiadespacho.Name = "txtguiadespacho"
        Me.txtguiadespacho.Size = New System.Drawing.Size(98, 25)
        Me.txtguiadespacho.TabIndex = 319
        Me.txtguiadespacho.Text = "0"
        Me.txtguiadespacho.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btncancel
        '
        Me.btncancel.AutoSize = True
        Me.btncancel.Enabled = False
        Me.btncancel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btncancel.Location = New System.Drawing.Point(525, 277)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(103, 15)
        Me.btncancel.TabIndex = 318
        Me.btncancel.TabStop = True
        Me.btncancel.Text = "Cancelar Cambios"
        '
        'butsavec
        '
        Me.butsavec.AutoSize = True
        Me.butsavec.Enabled = False
        Me.butsavec.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.butsavec.Location = New System.Drawing.Point(524, 241)
        Me.butsavec.Name = "butsavec"
        Me.butsavec.Size = New System.Drawing.Size(162, 21)
        Me.butsavec.TabIndex = 317
        Me.butsavec.TabStop = True
        Me.butsavec.Text = "Almacenar Cambios"
        '
        'Label116
        '
        Me.Label116.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.Gray
        Me.Label116.Location = New System.Drawing.Point(19, 314)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(676, 34)
        Me.Label116.TabIndex = 316
        Me.Label116.Text = "Para modificar estos numeros debe pulsar en el Botón: *Soporte* y luego desde all" & _
    "í seleccione la Opción: *Modificar Números Correlativos*"
        '
        'Label104
        '
        Me.Label104.BackColor = System.Drawing.Color.Transparent
        Me.Label104.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label104.ForeColor = System.Drawing.Color.Black
        Me.Label104.Location = New System.Drawing.Point(259, 215)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(116, 25)
        Me.Label104.TabIndex = 315
        Me.Label104.Text = "Control Interno"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtinternofn
        '
        Me.txtinternofn.Enabled = False
        Me.txtinternofn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtinternofn.Location = New System.Drawing.Point(381, 215)
        Me.txtinternofn.Name = "txtinternofn"
        Me.txtinternofn.Size = New System.Drawing.Size(98, 25)
        Me.txtinternofn.TabIndex = 314
        Me.txtinternofn.Text = "0"
        Me.txtinternofn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblcorrela
        '
        Me.lblcorrela.BackColor = System.Drawing.Color.Transparent
        Me.lblcorrela.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblcorrela.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblcorrela.ForeColor = System.Drawing.Color.Black
        Me.lblcorrela.Location = New System.Drawing.Point(3, 3)
        Me.lblcorrela.Name = "lblcorrela"
        Me.lblcorrela.Size = New System.Drawing.Size(730, 20)
        Me.lblcorrela.TabIndex = 313
        Me.lblcorrela.Text = "Correlativos Generales"
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(259, 189)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(116, 25)
        Me.Label56.TabIndex = 257
        Me.Label56.Text = "Lista de Despachos"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtlistadespfn
        '
        Me.txtlistadespfn.Enabled = False
        Me.txtlistadespfn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlistadespfn.Location = New System.Drawing.Point(381, 189)
        Me.txtlistadespfn.Name = "txtlistadespfn"
        Me.txtlistadespfn.Size = New System.Drawing.Size(98, 25)
        Me.txtlistadespfn.TabIndex = 256
        Me.txtlistadespfn.Text = "0"
        Me.txtlistadespfn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label57.ForeColor = System.Drawing.Color.Black
        Me.Label57.Location = New System.Drawing.Point(259, 163)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(116, 25)
        Me.Label57.TabIndex = 255
        Me.Label57.Text = "Orden de Servicios"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txthojaserfn
        '
        Me.txthojaserfn.Enabled = False
        Me.txthojaserfn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txthojaserfn.Location = New System.Drawing.Point(381, 163)
        Me.txthojaserfn.Name = "txthojaserfn"
        Me.txthojaserfn.Size = New System.Drawing.Size(98, 25)
        Me.txthojaserfn.TabIndex = 254
        Me.txthojaserfn.Text = "0"
        Me.txthojaserfn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label58.ForeColor = System.Drawing.Color.Black
        Me.Label58.Location = New System.Drawing.Point(259, 137)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(116, 25)
        Me.Label58.TabIndex = 253
        Me.Label58.Text = "Orden de Compra"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtordencfn
        '
        Me.txtordencfn.Enabled = False
        Me.txtordencfn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtordencfn.Location = New System.Drawing.Point(381, 137)
        Me.txtordencfn.Name = "txtordencfn"
        Me.txtordencfn.Size = New System.Drawing.Size(98, 25)
        Me.txtordencfn.TabIndex = 252
        Me.txtordencfn.Text = "0"
        Me.txtordencfn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(259, 111)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(116, 25)
        Me.Label18.TabIndex = 251
        Me.Label18.Text = "Ajustes y Consumos"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtajustafn
        '
        Me.txtajustafn.Enabled = False
        Me.txtajustafn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtajustafn.Location = New System.Drawing.Point(381, 111)
        Me.txtajustafn.Name = "txtajustafn"
        Me.txtajustafn.Size = New System.Drawing.Size(98, 25)
        Me.txtajustafn.TabIndex = 250
        Me.txtajustafn.Text = "0"
        Me.txtajustafn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(259, 85)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(116, 25)
        Me.Label17.TabIndex = 249
        Me.Label17.Text = "Traslado control"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttrasfn
        '
        Me.txttrasfn.Enabled = False
        Me.txttrasfn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttrasfn.Location = New System.Drawing.Point(381, 85)
        Me.txttrasfn.Name = "txttrasfn"
        Me.txttrasfn.Size = New System.Drawing.Size(98, 25)
        Me.txttrasfn.TabIndex = 248
        Me.txttrasfn.Text = "0"
        Me.txttrasfn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(259, 59)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(116, 25)
        Me.Label15.TabIndex = 247
        Me.Label15.Text = "Ticket POS Merchant"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttiquetepos
        '
        Me.txttiquetepos.Enabled = False
        Me.txttiquetepos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttiquetepos.Location = New System.Drawing.Point(381, 59)
        Me.txttiquetepos.Name = "txttiquetepos"
        Me.txttiquetepos.Size = New System.Drawing.Size(98, 25)
        Me.txttiquetepos.TabIndex = 246
        Me.txttiquetepos.Text = "0"
        Me.txttiquetepos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(259, 33)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(116, 25)
        Me.Label20.TabIndex = 245
        Me.Label20.Text = "Ventas Guardadas"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtventafn
        '
        Me.txtventafn.Enabled = False
        Me.txtventafn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtventafn.Location = New System.Drawing.Point(381, 33)
        Me.txtventafn.Name = "txtventafn"
        Me.txtventafn.Size = New System.Drawing.Size(98, 25)
        Me.txtventafn.TabIndex = 244
        Me.txtventafn.Text = "0"
        Me.txtventafn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(19, 241)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(116, 25)
        Me.Label19.TabIndex = 243
        Me.Label19.Text = "Pedidos"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtpedidos
        '
        Me.txtpedidos.Enabled = False
        Me.txtpedidos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpedidos.Location = New System.Drawing.Point(141, 241)
        Me.txtpedidos.Name = "txtpedidos"
        Me.txtpedidos.Size = New System.Drawing.Size(98, 25)
        Me.txtpedidos.TabIndex = 242
        Me.txtpedidos.Text = "0"
        Me.txtpedidos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(19, 215)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(116, 25)
        Me.Label16.TabIndex = 241
        Me.Label16.Text = "Presupuestos"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtpresfn
        '
        Me.txtpresfn.Enabled = False
        Me.txtpresfn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpresfn.Location = New System.Drawing.Point(141, 215)
        Me.txtpresfn.Name = "txtpresfn"
        Me.txtpresfn.Size = New System.Drawing.Size(98, 25)
        Me.txtpresfn.TabIndex = 240
        Me.txtpresfn.Text = "0"
        Me.txtpresfn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(19, 189)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(116, 25)
        Me.Label14.TabIndex = 239
        Me.Label14.Text = "Recibos"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtrecibefn
        '
        Me.txtrecibefn.Enabled = False
        Me.txtrecibefn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrecibefn.Location = New System.Drawing.Point(141, 189)
        Me.txtrecibefn.Name = "txtrecibefn"
        Me.txtrecibefn.Size = New System.Drawing.Size(98, 25)
        Me.txtrecibefn.TabIndex = 238
        Me.txtrecibefn.Text = "0"
        Me.txtrecibefn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(19, 163)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(116, 25)
        Me.Label13.TabIndex = 237
        Me.Label13.Text = "Control de Compras"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNumcompras
        '
        Me.TxtNumcompras.Enabled = False
        Me.TxtNumcompras.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNumcompras.Location = New System.Drawing.Point(141, 163)
        Me.TxtNumcompras.Name = "TxtNumcompras"
        Me.TxtNumcompras.Size = New System.Drawing.Size(98, 25)
        Me.TxtNumcompras.TabIndex = 236
        Me.TxtNumcompras.Text = "0"
        Me.TxtNumcompras.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(19, 137)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(116, 25)
        Me.Label12.TabIndex = 235
        Me.Label12.Text = "Forma Libre"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtformafn
        '
        Me.txtformafn.Enabled = False
        Me.txtformafn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtformafn.Location = New System.Drawing.Point(141, 137)
        Me.txtformafn.Name = "txtformafn"
        Me.txtformafn.Size = New System.Drawing.Size(98, 25)
        Me.txtformafn.TabIndex = 234
        Me.txtformafn.Text = "0"
        Me.txtformafn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(19, 111)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(116, 25)
        Me.Label11.TabIndex = 233
        Me.Label11.Text = "Orden de entrega"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNotadeentrega
        '
        Me.TxtNotadeentrega.Enabled = False
        Me.TxtNotadeentrega.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNotadeentrega.Location = New System.Drawing.Point(141, 111)
        Me.TxtNotadeentrega.Name = "TxtNotadeentrega"
        Me.TxtNotadeentrega.Size = New System.Drawing.Size(98, 25)
        Me.TxtNotadeentrega.TabIndex = 232
        Me.TxtNotadeentrega.Text = "0"
        Me.TxtNotadeentrega.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(19, 85)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(116, 25)
        Me.Label10.TabIndex = 231
        Me.Label10.Text = "Nota de Debito"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdebfn
        '
        Me.txtdebfn.Enabled = False
        Me.txtdebfn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdebfn.Location = New System.Drawing.Point(141, 85)
        Me.txtdebfn.Name = "txtdebfn"
        Me.txtdebfn.Size = New System.Drawing.Size(98, 25)
        Me.txtdebfn.TabIndex = 230
        Me.txtdebfn.Text = "0"
        Me.txtdebfn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(19, 59)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(116, 25)
        Me.Label9.TabIndex = 229
        Me.Label9.Text = "Nota de Credito"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtnotafn
        '
        Me.txtnotafn.Enabled = False
        Me.txtnotafn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnotafn.Location = New System.Drawing.Point(141, 59)
        Me.txtnotafn.Name = "txtnotafn"
        Me.txtnotafn.Size = New System.Drawing.Size(98, 25)
        Me.txtnotafn.TabIndex = 228
        Me.txtnotafn.Text = "0"
        Me.txtnotafn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(19, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(116, 25)
        Me.Label8.TabIndex = 227
        Me.Label8.Text = "Factura"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtfacn
        '
        Me.txtfacn.Enabled = False
        Me.txtfacn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfacn.Location = New System.Drawing.Point(141, 33)
        Me.txtfacn.Name = "txtfacn"
        Me.txtfacn.Size = New System.Drawing.Size(98, 25)
        Me.txtfacn.TabIndex = 226
        Me.txtfacn.Text = "0"
        Me.txtfacn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TabControl4)
        Me.TabPage4.Controls.Add(Me.lbldisposi)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(736, 436)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Dispositivos"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPage21)
        Me.TabControl4.Controls.Add(Me.TabPage22)
        Me.TabControl4.Controls.Add(Me.TabPage23)
        Me.TabControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl4.Enabled = False
        Me.TabControl4.Location = New System.Drawing.Point(3, 23)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(730, 410)
        Me.TabControl4.TabIndex = 319
        '
        'TabPage21
        '
        Me.TabPage21.Controls.Add(Me.GroupBox12)
        Me.TabPage21.Controls.Add(Me.Ghuella)
        Me.TabPage21.Controls.Add(Me.GrpVPPlainText)
        Me.TabPage21.Controls.Add(Me.G1)
        Me.TabPage21.Controls.Add(Me.G4)
        Me.TabPage21.Controls.Add(Me.G3)
        Me.TabPage21.Location = New System.Drawing.Point(4, 22)
        Me.TabPage21.Name = "TabPage21"
        Me.TabPage21.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage21.Size = New System.Drawing.Size(722, 384)
        Me.TabPage21.TabIndex = 0
        Me.TabPage21.Text = "Equipos Comunes"
        Me.TabPage21.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label145)
        Me.GroupBox12.Controls.Add(Me.TxtfiscalIPAlterna)
        Me.GroupBox12.Controls.Add(Me.Label152)
        Me.GroupBox12.Controls.Add(Me.chkstarptoprinterAlterna)
        Me.GroupBox12.Controls.Add(Me.BtnFiscalPortAddAlterna)
        Me.GroupBox12.Controls.Add(Me.TxtpuertoprinterAlterna)
        Me.GroupBox12.Enabled = False
        Me.GroupBox12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox12.Location = New System.Drawing.Point(6, 239)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(368, 116)
        Me.GroupBox12.TabIndex = 276
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Impresora Fiscal Secundaria"
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label145.ForeColor = System.Drawing.Color.DimGray
        Me.Label145.Location = New System.Drawing.Point(37, 62)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(18, 15)
        Me.Label145.TabIndex = 275
        Me.Label145.Text = "IP"
        '
        'TxtfiscalIPAlterna
        '
        Me.TxtfiscalIPAlterna.Location = New System.Drawing.Point(61, 57)
        Me.TxtfiscalIPAlterna.MaxLength = 100
        Me.TxtfiscalIPAlterna.Name = "TxtfiscalIPAlterna"
        Me.TxtfiscalIPAlterna.ReadOnly = True
        Me.TxtfiscalIPAlterna.Size = New System.Drawing.Size(130, 25)
        Me.TxtfiscalIPAlterna.TabIndex = 273
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label152.ForeColor = System.Drawing.Color.DimGray
        Me.Label152.Location = New System.Drawing.Point(10, 31)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(45, 15)
        Me.Label152.TabIndex = 272
        Me.Label152.Text = "Puerto"
        '
        'chkstarptoprinterAlterna
        '
        Me.chkstarptoprinterAlterna.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.chkstarptoprinterAlterna.ForeColor = System.Drawing.Color.Maroon
        Me.chkstarptoprinterAlterna.Location = New System.Drawing.Point(220, 31)
        Me.chkstarptoprinterAlterna.Name = "chkstarptoprinterAlterna"
        Me.chkstarptoprinterAlterna.Size = New System.Drawing.Size(133, 40)
        Me.chkstarptoprinterAlterna.TabIndex = 266
        Me.chkstarptoprinterAlterna.Text = "Mantener el puerto Abierto"
        Me.chkstarptoprinterAlterna.UseVisualStyleBackColor = True
        '
        'BtnFiscalPortAddAlterna
        '
        Me.BtnFiscalPortAddAlterna.Location = New System.Drawing.Point(132, 25)
        Me.BtnFiscalPortAddAlterna.Name = "BtnFiscalPortAddAlterna"
        Me.BtnFiscalPortAddAlterna.Size = New System.Drawing.Size(32, 27)
        Me.BtnFiscalPortAddAlterna.TabIndex = 265
        Me.BtnFiscalPortAddAlterna.Text = "..."
        Me.BtnFiscalPortAddAlterna.UseVisualStyleBackColor = True
        '
        'TxtpuertoprinterAlterna
        '
        Me.TxtpuertoprinterAlterna.Location = New System.Drawing.Point(61, 26)
        Me.TxtpuertoprinterAlterna.Name = "TxtpuertoprinterAlterna"
        Me.TxtpuertoprinterAlterna.ReadOnly = True
        Me.TxtpuertoprinterAlterna.Size = New System.Drawing.Size(70, 25)
        Me.TxtpuertoprinterAlterna.TabIndex = 264
        Me.TxtpuertoprinterAlterna.Text = "COM1"
        '
        'Ghuella
        '
        Me.Ghuella.Controls.Add(Me.Label235)
        Me.Ghuella.Controls.Add(Me.Label236)
        Me.Ghuella.Controls.Add(Me.CmbLectorHuellas)
        Me.Ghuella.Controls.Add(Me.Button6)
        Me.Ghuella.Controls.Add(Me.TextBox1)
        Me.Ghuella.Enabled = False
        Me.Ghuella.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ghuella.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Ghuella.Location = New System.Drawing.Point(380, 6)
        Me.Ghuella.Name = "Ghuella"
        Me.Ghuella.Size = New System.Drawing.Size(169, 105)
        Me.Ghuella.TabIndex = 295
        Me.Ghuella.TabStop = False
        Me.Ghuella.Text = "Lector de Huellas"
        '
        'Label235
        '
        Me.Label235.AutoSize = True
        Me.Label235.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label235.ForeColor = System.Drawing.Color.DimGray
        Me.Label235.Location = New System.Drawing.Point(6, 21)
        Me.Label235.Name = "Label235"
        Me.Label235.Size = New System.Drawing.Size(49, 15)
        Me.Label235.TabIndex = 270
        Me.Label235.Text = "Modelo"
        '
        'Label236
        '
        Me.Label236.AutoSize = True
        Me.Label236.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label236.ForeColor = System.Drawing.Color.DimGray
        Me.Label236.Location = New System.Drawing.Point(6, 71)
        Me.Label236.Name = "Label236"
        Me.Label236.Size = New System.Drawing.Size(45, 15)
        Me.Label236.TabIndex = 269
        Me.Label236.Text = "Puerto"
        '
        'CmbLectorHuellas
        '
        Me.CmbLectorHuellas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbLectorHuellas.FormattingEnabled = True
        Me.CmbLectorHuellas.Location = New System.Drawing.Point(11, 40)
        Me.CmbLectorHuellas.Name = "CmbLectorHuellas"
        Me.CmbLectorHuellas.Size = New System.Drawing.Size(153, 25)
        Me.CmbLectorHuellas.TabIndex = 266
        '
        'Button6
        '
        Me.Button6.Enabled = False
        Me.Button6.Location = New System.Drawing.Point(132, 66)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(32, 26)
        Me.Button6.TabIndex = 265
        Me.Button6.Text = "..."
        Me.Button6.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(60, 67)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(71, 25)
        Me.TextBox1.TabIndex = 264
        Me.TextBox1.Text = "USB"
        '
        'GrpVPPlainText
        '
        Me.GrpVPPlainText.Controls.Add(Me.BtnTestVPplain)
        Me.GrpVPPlainText.Controls.Add(Me.Label233)
        Me.GrpVPPlainText.Controls.Add(Me.CmbPlantextVP)
        Me.GrpVPPlainText.Controls.Add(Me.Label167)
        Me.GrpVPPlainText.Enabled = False
        Me.GrpVPPlainText.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpVPPlainText.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GrpVPPlainText.Location = New System.Drawing.Point(555, 7)
        Me.GrpVPPlainText.Name = "GrpVPPlainText"
        Me.GrpVPPlainText.Size = New System.Drawing.Size(161, 226)
        Me.GrpVPPlainText.TabIndex = 294
        Me.GrpVPPlainText.TabStop = False
        Me.GrpVPPlainText.Text = "Verificadores de Precios desde Archivos"
        '
        'BtnTestVPplain
        '
        Me.BtnTestVPplain.Location = New System.Drawing.Point(16, 114)
        Me.BtnTestVPplain.Name = "BtnTestVPplain"
        Me.BtnTestVPplain.Size = New System.Drawing.Size(128, 27)
        Me.BtnTestVPplain.TabIndex = 296
        Me.BtnTestVPplain.Text = "Probar"
        Me.BtnTestVPplain.UseVisualStyleBackColor = True
        '
        'Label233
        '
        Me.Label233.AutoSize = True
        Me.Label233.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label233.ForeColor = System.Drawing.Color.DimGray
        Me.Label233.Location = New System.Drawing.Point(13, 65)
        Me.Label233.Name = "Label233"
        Me.Label233.Size = New System.Drawing.Size(49, 15)
        Me.Label233.TabIndex = 295
        Me.Label233.Text = "Modelo"
        '
        'CmbPlantextVP
        '
        Me.CmbPlantextVP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPlantextVP.FormattingEnabled = True
        Me.CmbPlantextVP.Location = New System.Drawing.Point(16, 83)
    End Sub
End Class
