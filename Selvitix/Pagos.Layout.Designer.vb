Partial Class Pagos
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegresarAVentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuardarPedidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeleccionarClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblsub = New System.Windows.Forms.Label()
        Me.lblfinal = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblprd = New System.Windows.Forms.Label()
        Me.lblcambio = New System.Windows.Forms.Label()
        Me.lblpagado = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lbldesc1 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.IncluirGuiaDeDespachoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkguia = New Windows.Forms.CheckBox()
        Me.FacturadoManualmenteToolStripMenuItem = New Windows.Forms.ToolStripMenuItem()
        Me.VistaPreviaDeFacturaToolStripMenuItem = New Windows.Forms.ToolStripMenuItem()
        Me.txtrifcaja = New Windows.Forms.TextBox()
        Me.Button5 = New Windows.Forms.Button()
        Me.txtnombrecaja = New Windows.Forms.TextBox()
        Me.Label26 = New Windows.Forms.Label()
        Me.txtdircaja = New Windows.Forms.TextBox()
        Me.Label28 = New Windows.Forms.Label()
        Me.txtotrosmsg = New Windows.Forms.TextBox()
        Me.Label31 = New Windows.Forms.Label()
        Me.Label32 = New Windows.Forms.Label()
        Me.Label34 = New Windows.Forms.Label()
        Me.cmbbulto = New Windows.Forms.ComboBox()
        Me.Label33 = New Windows.Forms.Label()
        Me.cmbtramsporte = New Windows.Forms.ComboBox()
        Me.cmbvende = New Windows.Forms.ComboBox()
        Me.lblinforma = New Windows.Forms.Label()
        Me.lblstatus = New Windows.Forms.Label()
        Me.lbltipodevenTa = New Windows.Forms.Label()
        Me.cmbcontrol = New Windows.Forms.ComboBox()
        Me.Label20 = New Windows.Forms.Label()
        Me.Panel1 = New Windows.Forms.Panel()
        Me.lblagente = New Windows.Forms.Label()
        Me.lblsiniva = New Windows.Forms.Label()
        Me.linksucur = New Windows.Forms.LinkLabel()
        Me.lbldespacho = New Windows.Forms.Label()
        Me.cmbcontribuye = New Windows.Forms.ComboBox()
        Me.lblidvende = New Windows.Forms.Label()
        Me.lbldet_cheques = New Windows.Forms.Label()
        Me.AlternarPagoExactoPagoMultipleToolStripMenuItem = New Windows.Forms.ToolStripMenuItem()
        Me.lblconsigna = New Windows.Forms.Label()
        Me.lbldet_especial = New Windows.Forms.Label()
        Me.tpl1 = New Windows.Forms.ToolTip(Me.components)
        Me.cmbidentifica = New Windows.Forms.ComboBox()
        Me.lblidcl = New Windows.Forms.TextBox()
        Me.cmbjuridica = New Windows.Forms.ComboBox()
        Me.Label25 = New Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txttelcaja = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.tladjuntar = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbladjuntar = New System.Windows.Forms.Label()
        Me.lbldet_tdebit = New System.Windows.Forms.Label()
        Me.lbldet_tcredit = New System.Windows.Forms.Label()
        Me.BtnDescuento = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.lblrper = New System.Windows.Forms.Label()
        Me.lblrecar = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblpiva = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lbliva = New System.Windows.Forms.Label()
        Me.lblavanceef = New System.Windows.Forms.Label()
        Me.btnretiroefectivo = New System.Windows.Forms.Button()
        Me.btnmoredata = New System.Windows.Forms.Button()
        Me.lblextradatos = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblultimafecha = New System.Windows.Forms.Label()
        Me.lblfechabloq = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lbldeuda1 = New System.Windows.Forms.Label()
        Me.lbllimite = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.r3 = New System.Windows.Forms.RadioButton()
        Me.r2 = New System.Windows.Forms.RadioButton()
        Me.r4 = New System.Windows.Forms.RadioButton()
        Me.r5 = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Nu1 = New System.Windows.Forms.NumericUpDown()
        Me.lblfechae = New System.Windows.Forms.Label()
        Me.lblfechavence = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblespecial = New System.Windows.Forms.Label()
        Me.btnespecial = New System.Windows.Forms.Button()
        Me.lblreteniva = New System.Windows.Forms.Label()
        Me.btnrettax = New System.Windows.Forms.Button()
        Me.lblotros = New System.Windows.Forms.Label()
        Me.btnothers = New System.Windows.Forms.Button()
        Me.lbltcredit = New System.Windows.Forms.Label()
        Me.btnvisa = New System.Windows.Forms.Button()
        Me.lblcheque = New System.Windows.Forms.Label()
        Me.lbltdebit = New System.Windows.Forms.Label()
        Me.lblcash = New System.Windows.Forms.Label()
        Me.rbmultiple = New System.Windows.Forms.RadioButton()
        Me.rbexacto = New System.Windows.Forms.RadioButton()
        Me.btncash = New System.Windows.Forms.Button()
        Me.btndebit = New System.Windows.Forms.Button()
        Me.TabFormasp = New System.Windows.Forms.TabControl()
        Me.lblpgo = New System.Windows.Forms.Label()
        Me.lblotro2 = New System.Windows.Forms.Label()
        Me.lblotro1 = New System.Windows.Forms.Label()
        Me.lbltdebit2 = New System.Windows.Forms.Label()
        Me.lbltdebit1 = New System.Windows.Forms.Label()
        Me.lblespecial2 = New System.Windows.Forms.Label()
        Me.lblespecial1 = New System.Windows.Forms.Label()
        Me.lbltcredit2 = New System.Windows.Forms.Label()
        Me.lbltcredit1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pict1 = New System.Windows.Forms.PictureBox()
        Me.lbldetcambio = New System.Windows.Forms.Label()
        Me.Plock = New System.Windows.Forms.Panel()
        Me.lbllinka = New System.Windows.Forms.Label()
        Me.lbltdebit0 = New System.Windows.Forms.Label()
        Me.lbltcredit0 = New System.Windows.Forms.Label()
        Me.mnuntesi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblmonedaNTE = New System.Windows.Forms.Label()
        Me.lblpayprev = New System.Windows.Forms.Label()
        Me.lbltotalafavor = New System.Windows.Forms.Label()
        Me.lblafavorB = New System.Windows.Forms.Label()
        Me.lblafavorC = New System.Windows.Forms.Label()
        Me.lblafavorA = New System.Windows.Forms.Label()
        Me.lblafav1 = New System.Windows.Forms.Label()
        Me.lblafav2 = New System.Windows.Forms.Label()
        Me.lblafav3 = New System.Windows.Forms.Label()
        Me.lblutilizado = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbldet_pmovil = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlcash = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlotrmon = New System.Windows.Forms.Panel()
        Me.pnltrans = New System.Windows.Forms.Panel()
        Me.pnlpmovil = New System.Windows.Forms.Panel()
        Me.btnpmovil = New System.Windows.Forms.Button()
        Me.lblpmovil = New System.Windows.Forms.Label()
        Me.pnltdebit = New System.Windows.Forms.Panel()
        Me.pnltcredit = New System.Windows.Forms.Panel()
        Me.pnlcheques = New System.Windows.Forms.Panel()
        Me.pnlsaldoafav = New System.Windows.Forms.Panel()
        Me.pnlretenciones = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlretcash = New System.Windows.Forms.Panel()
        Me.lblpm1 = New System.Windows.Forms.Label()
        Me.lblpm2 = New System.Windows.Forms.Label()
        Me.lblpm0 = New System.Windows.Forms.Label()
        Me.AccesosRapidosAMediosDePagosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumedio1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumedio2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumedio3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumedio4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumedio5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumedio6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumedio7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumedio8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumedio9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumedio10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.chkremota = New System.Windows.Forms.CheckBox()
        Me.PnlIGTF = New System.Windows.Forms.Panel()
        Me.btncheque = New Button()
        Me.btnsaldo = New Button()
        Me.lbltotigtf = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.piigtf = New System.Windows.Forms.PictureBox()
        Me.pirecargo = New System.Windows.Forms.PictureBox()
        Me.pidcto = New System.Windows.Forms.PictureBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblcaligtf = New System.Windows.Forms.Label()
        Me.pnlinternacional = New System.Windows.Forms.Panel()
        Me.btninternacional = New System.Windows.Forms.Button()
        Me.lblinternacional = New System.Windows.Forms.Label()
        Me.pnlerrorpagos = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lbldet_internacional = New System.Windows.Forms.Label()
        Me.lbldet_otrnacional = New System.Windows.Forms.Label()
        Me.mnumedio11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkcalcularigt = New System.Windows.Forms.CheckBox()
        Me.lblotro3 = New System.Windows.Forms.Label()
        Me.LblUltimoPago = New System.Windows.Forms.Label()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.FacturarToolStripMenuItem, Me.RegresarAVentasToolStripMenuItem, Me.GuardarPedidoToolStripMenuItem, Me.SeleccionarClienteToolStripMenuItem, Me.ToolStripSeparator1, Me.IncluirGuiaDeDespachoToolStripMenuItem, Me.FacturadoManualmenteToolStripMenuItem, Me.VistaPreviaDeFacturaToolStripMenuItem, Me.AlternarPagoExactoPagoMultipleToolStripMenuItem, Me.tladjuntar, Me.mnuntesi, Me.ToolStripSeparator2, Me.AccesosRapidosAMediosDePagosToolStripMenuItem, Me.mnumedio1, Me.mnumedio2, Me.mnumedio3, Me.mnumedio4, Me.mnumedio5, Me.mnumedio6, Me.mnumedio7, Me.mnumedio8, Me.mnumedio9, Me.mnumedio10, Me.ToolStripSeparator3, Me.mnumedio11})
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'FacturarToolStripMenuItem
        '
        Me.FacturarToolStripMenuItem.Name = "FacturarToolStripMenuItem"
        Me.FacturarToolStripMenuItem.Text = "Facturar"
        '
        'RegresarAVentasToolStripMenuItem
        '
        Me.RegresarAVentasToolStripMenuItem.Name = "RegresarAVentasToolStripMenuItem"
        Me.RegresarAVentasToolStripMenuItem.Text = "Regresar AVentas"
        '
        'GuardarPedidoToolStripMenuItem
        '
        Me.GuardarPedidoToolStripMenuItem.Name = "GuardarPedidoToolStripMenuItem"
        Me.GuardarPedidoToolStripMenuItem.Text = "Guardar Pedido"
        '
        'SeleccionarClienteToolStripMenuItem
        '
        Me.SeleccionarClienteToolStripMenuItem.Name = "SeleccionarClienteToolStripMenuItem"
        Me.SeleccionarClienteToolStripMenuItem.Text = "Seleccionar Cliente"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 31)
        Me.Label4.Size = New System.Drawing.Size(150, 20)
        Me.Label4.Name = "Label4"
        '
        'lblsub
        '
        Me.lblsub.Location = New System.Drawing.Point(168, 31)
        Me.lblsub.Size = New System.Drawing.Size(150, 20)
        Me.lblsub.Name = "lblsub"
        Me.lblsub.Text = "0"
        '
        'lblfinal
        '
        Me.lblfinal.Location = New System.Drawing.Point(328, 31)
        Me.lblfinal.Size = New System.Drawing.Size(150, 20)
        Me.lblfinal.Name = "lblfinal"
        Me.lblfinal.Text = "0"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(488, 31)
        Me.Button2.Size = New System.Drawing.Size(150, 26)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Button2"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 59)
        Me.Button1.Size = New System.Drawing.Size(150, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Button1"
        '
        'lblprd
        '
        Me.lblprd.Location = New System.Drawing.Point(168, 59)
        Me.lblprd.Size = New System.Drawing.Size(150, 20)
        Me.lblprd.Name = "lblprd"
        Me.lblprd.Text = "0"
        '
        'lblcambio
        '
        Me.lblcambio.Location = New System.Drawing.Point(328, 59)
        Me.lblcambio.Size = New System.Drawing.Size(150, 20)
        Me.lblcambio.Name = "lblcambio"
        Me.lblcambio.Text = "0"
        '
        'lblpagado
        '
        Me.lblpagado.Location = New System.Drawing.Point(488, 59)
        Me.lblpagado.Size = New System.Drawing.Size(150, 20)
        Me.lblpagado.Name = "lblpagado"
        Me.lblpagado.Text = "0"
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(8, 87)
        Me.Label39.Size = New System.Drawing.Size(150, 20)
        Me.Label39.Name = "Label39"
        '
        'lbldesc1
        '
        Me.lbldesc1.Location = New System.Drawing.Point(168, 87)
        Me.lbldesc1.Size = New System.Drawing.Size(150, 20)
        Me.lbldesc1.Name = "lbldesc1"
        Me.lbldesc1.Text = "0"
        '
        'IncluirGuiaDeDespachoToolStripMenuItem
        '
        Me.IncluirGuiaDeDespachoToolStripMenuItem.Name = "IncluirGuiaDeDespachoToolStripMenuItem"
        Me.IncluirGuiaDeDespachoToolStripMenuItem.Text = "Incluir Guia De Despacho"
        '
        'chkguia
        '
        Me.chkguia.Location = New System.Drawing.Point(328, 87)
        Me.chkguia.Size = New System.Drawing.Size(150, 20)
        Me.chkguia.Name = "chkguia"
        Me.chkguia.Text = "Guia"
        '
        'FacturadoManualmenteToolStripMenuItem
        '
        Me.FacturadoManualmenteToolStripMenuItem.Name = "FacturadoManualmenteToolStripMenuItem"
        Me.FacturadoManualmenteToolStripMenuItem.Text = "Facturado Manualmente"
        '
        'VistaPreviaDeFacturaToolStripMenuItem
        '
        Me.VistaPreviaDeFacturaToolStripMenuItem.Name = "VistaPreviaDeFacturaToolStripMenuItem"
        Me.VistaPreviaDeFacturaToolStripMenuItem.Text = "Vista Previa De Factura"
        '
        'txtrifcaja
        '
        Me.txtrifcaja.Location = New System.Drawing.Point(488, 87)
        Me.txtrifcaja.Size = New System.Drawing.Size(150, 20)
        Me.txtrifcaja.Name = "txtrifcaja"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(8, 115)
        Me.Button5.Size = New System.Drawing.Size(150, 26)
        Me.Button5.Name = "Button5"
        Me.Button5.Text = "Button5"
        '
        'txtnombrecaja
        '
        Me.txtnombrecaja.Location = New System.Drawing.Point(328, 115)
        Me.txtnombrecaja.Size = New System.Drawing.Size(150, 20)
        Me.txtnombrecaja.Name = "txtnombrecaja"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(168, 115)
        Me.Label26.Size = New System.Drawing.Size(150, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "Nombrecaja:"
        '
        'txtdircaja
        '
        Me.txtdircaja.Location = New System.Drawing.Point(8, 143)
        Me.txtdircaja.Size = New System.Drawing.Size(150, 20)
        Me.txtdircaja.Name = "txtdircaja"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(488, 115)
        Me.Label28.Size = New System.Drawing.Size(150, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "Dircaja:"
        '
        'txtotrosmsg
        '
        Me.txtotrosmsg.Location = New System.Drawing.Point(328, 143)
        Me.txtotrosmsg.Size = New System.Drawing.Size(150, 20)
        Me.txtotrosmsg.Name = "txtotrosmsg"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(168, 143)
        Me.Label31.Size = New System.Drawing.Size(150, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "Otrosmsg:"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(488, 143)
        Me.Label32.Size = New System.Drawing.Size(150, 20)
        Me.Label32.Name = "Label32"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(8, 171)
        Me.Label34.Size = New System.Drawing.Size(150, 20)
        Me.Label34.Name = "Label34"
        '
        'cmbbulto
        '
        Me.cmbbulto.Location = New System.Drawing.Point(328, 171)
        Me.cmbbulto.Size = New System.Drawing.Size(150, 21)
        Me.cmbbulto.Name = "cmbbulto"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(168, 171)
        Me.Label33.Size = New System.Drawing.Size(150, 20)
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "Bulto:"
        '
        'cmbtramsporte
        '
        Me.cmbtramsporte.Location = New System.Drawing.Point(488, 171)
        Me.cmbtramsporte.Size = New System.Drawing.Size(150, 21)
        Me.cmbtramsporte.Name = "cmbtramsporte"
        '
        'cmbvende
        '
        Me.cmbvende.Location = New System.Drawing.Point(8, 199)
        Me.cmbvende.Size = New System.Drawing.Size(150, 21)
        Me.cmbvende.Name = "cmbvende"
        '
        'lblinforma
        '
        Me.lblinforma.Location = New System.Drawing.Point(168, 199)
        Me.lblinforma.Size = New System.Drawing.Size(150, 20)
        Me.lblinforma.Name = "lblinforma"
        '
        'lblstatus
        '
        Me.lblstatus.Location = New System.Drawing.Point(328, 199)
        Me.lblstatus.Size = New System.Drawing.Size(150, 20)
        Me.lblstatus.Name = "lblstatus"
        '
        'lbltipodevenTa
        '
        Me.lbltipodevenTa.Location = New System.Drawing.Point(488, 199)
        Me.lbltipodevenTa.Size = New System.Drawing.Size(150, 20)
        Me.lbltipodevenTa.Name = "lbltipodevenTa"
        '
        'cmbcontrol
        '
        Me.cmbcontrol.Location = New System.Drawing.Point(168, 227)
        Me.cmbcontrol.Size = New System.Drawing.Size(150, 21)
        Me.cmbcontrol.Name = "cmbcontrol"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 227)
        Me.Label20.Size = New System.Drawing.Size(150, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Control:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblagente)
        Me.Panel1.Controls.Add(Me.lblsiniva)
        Me.Panel1.Controls.Add(Me.linksucur)
        Me.Panel1.Controls.Add(Me.lbldespacho)
        Me.Panel1.Controls.Add(Me.cmbcontribuye)
        Me.Panel1.Controls.Add(Me.lblidvende)
        Me.Panel1.Controls.Add(Me.lbldet_cheques)
        Me.Panel1.Controls.Add(Me.lblconsigna)
        Me.Panel1.Controls.Add(Me.lbldet_especial)
        Me.Panel1.Controls.Add(Me.cmbidentifica)
        Me.Panel1.Controls.Add(Me.lblidcl)
        Me.Panel1.Controls.Add(Me.cmbjuridica)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.txtemail)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txttelcaja)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.lbladjuntar)
        Me.Panel1.Controls.Add(Me.lbldet_tdebit)
        Me.Panel1.Controls.Add(Me.lbldet_tcredit)
        Me.Panel1.Controls.Add(Me.BtnDescuento)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.lblrper)
        Me.Panel1.Controls.Add(Me.lblrecar)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblpiva)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.lbliva)
        Me.Panel1.Controls.Add(Me.lblavanceef)
        Me.Panel1.Controls.Add(Me.btnretiroefectivo)
        Me.Panel1.Controls.Add(Me.btnmoredata)
        Me.Panel1.Controls.Add(Me.lblextradatos)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.Label43)
        Me.Panel1.Controls.Add(Me.Label50)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Location = New System.Drawing.Point(8, 6)
        Me.Panel1.Size = New System.Drawing.Size(656, 294)
        Me.Panel1.Name = "Panel1"
        '
        'lblagente
        '
        Me.lblagente.Location = New System.Drawing.Point(8, 6)
        Me.lblagente.Size = New System.Drawing.Size(150, 20)
        Me.lblagente.Name = "lblagente"
        Me.lblagente.Text = "0"
        '
        'lblsiniva
        '
        Me.lblsiniva.Location = New System.Drawing.Point(168, 6)
        Me.lblsiniva.Size = New System.Drawing.Size(150, 20)
        Me.lblsiniva.Name = "lblsiniva"
        Me.lblsiniva.Text = "0"
        '
        'linksucur
        '
        Me.linksucur.Location = New System.Drawing.Point(328, 6)
        Me.linksucur.Size = New System.Drawing.Size(150, 20)
        Me.linksucur.Name = "linksucur"
        Me.linksucur.Text = "Sucur"
        '
        'lbldespacho
        '
        Me.lbldespacho.Location = New System.Drawing.Point(488, 6)
        Me.lbldespacho.Size = New System.Drawing.Size(150, 20)
        Me.lbldespacho.Name = "lbldespacho"
        '
        'cmbcontribuye
        '
        Me.cmbcontribuye.Location = New System.Drawing.Point(8, 34)
        Me.cmbcontribuye.Size = New System.Drawing.Size(150, 21)
        Me.cmbcontribuye.Name = "cmbcontribuye"
        '
        'lblidvende
        '
        Me.lblidvende.Location = New System.Drawing.Point(168, 34)
        Me.lblidvende.Size = New System.Drawing.Size(150, 20)
        Me.lblidvende.Name = "lblidvende"
        Me.lblidvende.Text = "0"
        '
        'lbldet_cheques
        '
        Me.lbldet_cheques.Location = New System.Drawing.Point(328, 34)
        Me.lbldet_cheques.Size = New System.Drawing.Size(150, 20)
        Me.lbldet_cheques.Name = "lbldet_cheques"
        '
        'AlternarPagoExactoPagoMultipleToolStripMenuItem
        '
        Me.AlternarPagoExactoPagoMultipleToolStripMenuItem.Name = "AlternarPagoExactoPagoMultipleToolStripMenuItem"
        Me.AlternarPagoExactoPagoMultipleToolStripMenuItem.Text = "Alternar Pago Exacto Pago Multiple"
        '
        'lblconsigna
        '
        Me.lblconsigna.Location = New System.Drawing.Point(488, 34)
        Me.lblconsigna.Size = New System.Drawing.Size(150, 20)
        Me.lblconsigna.Name = "lblconsigna"
        Me.lblconsigna.Text = "0"
        '
        'lbldet_especial
        '
        Me.lbldet_especial.Location = New System.Drawing.Point(8, 62)
        Me.lbldet_especial.Size = New System.Drawing.Size(150, 20)
        Me.lbldet_especial.Name = "lbldet_especial"
        '
        'cmbidentifica
        '
        Me.cmbidentifica.Location = New System.Drawing.Point(168, 62)
        Me.cmbidentifica.Size = New System.Drawing.Size(150, 21)
        Me.cmbidentifica.Name = "cmbidentifica"
        '
        'lblidcl
        '
        Me.lblidcl.Location = New System.Drawing.Point(328, 62)
        Me.lblidcl.Size = New System.Drawing.Size(150, 20)
        Me.lblidcl.Name = "lblidcl"
        Me.lblidcl.Text = "0"
        '
        'cmbjuridica
        '
        Me.cmbjuridica.Location = New System.Drawing.Point(8, 90)
        Me.cmbjuridica.Size = New System.Drawing.Size(150, 21)
        Me.cmbjuridica.Name = "cmbjuridica"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(488, 62)
        Me.Label25.Size = New System.Drawing.Size(150, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "Juridica:"
        '
        'txtemail
        '
        Me.txtemail.Location = New System.Drawing.Point(328, 90)
        Me.txtemail.Size = New System.Drawing.Size(150, 20)
        Me.txtemail.Name = "txtemail"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(168, 90)
        Me.Label22.Size = New System.Drawing.Size(150, 20)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Email:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(488, 90)
        Me.Label3.Size = New System.Drawing.Size(150, 20)
        Me.Label3.Name = "Label3"
        '
        'txttelcaja
        '
        Me.txttelcaja.Location = New System.Drawing.Point(168, 118)
        Me.txttelcaja.Size = New System.Drawing.Size(150, 20)
        Me.txttelcaja.Name = "txttelcaja"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 118)
        Me.Label18.Size = New System.Drawing.Size(150, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Telcaja:"
        '
        'tladjuntar
        '
        Me.tladjuntar.Name = "tladjuntar"
        Me.tladjuntar.Text = "Adjuntar"
        '
        'lbladjuntar
        '
        Me.lbladjuntar.Location = New System.Drawing.Point(328, 118)
        Me.lbladjuntar.Size = New System.Drawing.Size(150, 20)
        Me.lbladjuntar.Name = "lbladjuntar"
        '
        'lbldet_tdebit
        '
        Me.lbldet_tdebit.Location = New System.Drawing.Point(488, 118)
        Me.lbldet_tdebit.Size = New System.Drawing.Size(150, 20)
        Me.lbldet_tdebit.Name = "lbldet_tdebit"
        '
        'lbldet_tcredit
        '
        Me.lbldet_tcredit.Location = New System.Drawing.Point(8, 146)
        Me.lbldet_tcredit.Size = New System.Drawing.Size(150, 20)
        Me.lbldet_tcredit.Name = "lbldet_tcredit"
        '
        'BtnDescuento
        '
        Me.BtnDescuento.Location = New System.Drawing.Point(168, 146)
        Me.BtnDescuento.Size = New System.Drawing.Size(150, 26)
        Me.BtnDescuento.Name = "BtnDescuento"
        Me.BtnDescuento.Text = "Descuento"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(328, 146)
        Me.Button3.Size = New System.Drawing.Size(150, 26)
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "Button3"
        '
        'lblrper
        '
        Me.lblrper.Location = New System.Drawing.Point(488, 146)
        Me.lblrper.Size = New System.Drawing.Size(150, 20)
        Me.lblrper.Name = "lblrper"
        Me.lblrper.Text = "0"
        '
        'lblrecar
        '
        Me.lblrecar.Location = New System.Drawing.Point(8, 174)
        Me.lblrecar.Size = New System.Drawing.Size(150, 20)
        Me.lblrecar.Name = "lblrecar"
        Me.lblrecar.Text = "0"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(168, 174)
        Me.Label30.Size = New System.Drawing.Size(150, 20)
        Me.Label30.Name = "Label30"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(328, 174)
        Me.Label2.Size = New System.Drawing.Size(150, 20)
        Me.Label2.Name = "Label2"
        '
        'lblpiva
        '
        Me.lblpiva.Location = New System.Drawing.Point(488, 174)
        Me.lblpiva.Size = New System.Drawing.Size(150, 20)
        Me.lblpiva.Name = "lblpiva"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(8, 202)
        Me.Label29.Size = New System.Drawing.Size(150, 20)
        Me.Label29.Name = "Label29"
        '
        'lbliva
        '
        Me.lbliva.Location = New System.Drawing.Point(168, 202)
        Me.lbliva.Size = New System.Drawing.Size(150, 20)
        Me.lbliva.Name = "lbliva"
        '
        'lblavanceef
        '
        Me.lblavanceef.Location = New System.Drawing.Point(328, 202)
        Me.lblavanceef.Size = New System.Drawing.Size(150, 20)
        Me.lblavanceef.Name = "lblavanceef"
        Me.lblavanceef.Text = "0"
        '
        'btnretiroefectivo
        '
        Me.btnretiroefectivo.Location = New System.Drawing.Point(488, 202)
        Me.btnretiroefectivo.Size = New System.Drawing.Size(150, 26)
        Me.btnretiroefectivo.Name = "btnretiroefectivo"
        Me.btnretiroefectivo.Text = "Retiroefectivo"
        '
        'btnmoredata
        '
        Me.btnmoredata.Location = New System.Drawing.Point(8, 230)
        Me.btnmoredata.Size = New System.Drawing.Size(150, 26)
        Me.btnmoredata.Name = "btnmoredata"
        Me.btnmoredata.Text = "Moredata"
        '
        'lblextradatos
        '
        Me.lblextradatos.Location = New System.Drawing.Point(168, 230)
        Me.lblextradatos.Size = New System.Drawing.Size(150, 20)
        Me.lblextradatos.Name = "lblextradatos"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(328, 230)
        Me.Label40.Size = New System.Drawing.Size(150, 20)
        Me.Label40.Name = "Label40"
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(488, 230)
        Me.Label43.Size = New System.Drawing.Size(150, 20)
        Me.Label43.Name = "Label43"
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(8, 258)
        Me.Label50.Size = New System.Drawing.Size(150, 20)
        Me.Label50.Name = "Label50"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Panel1)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Controls.Add(Me.Label12)
        Me.TabPage4.Controls.Add(Me.lblultimafecha)
        Me.TabPage4.Controls.Add(Me.lblfechabloq)
        Me.TabPage4.Controls.Add(Me.Label15)
        Me.TabPage4.Controls.Add(Me.Label16)
        Me.TabPage4.Controls.Add(Me.lbldeuda1)
        Me.TabPage4.Controls.Add(Me.lbllimite)
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Controls.Add(Me.r3)
        Me.TabPage4.Controls.Add(Me.r2)
        Me.TabPage4.Controls.Add(Me.r4)
        Me.TabPage4.Controls.Add(Me.r5)
        Me.TabPage4.Controls.Add(Me.Label11)
        Me.TabPage4.Controls.Add(Me.Label13)
        Me.TabPage4.Controls.Add(Me.Nu1)
        Me.TabPage4.Controls.Add(Me.lblfechae)
        Me.TabPage4.Controls.Add(Me.lblfechavence)
        Me.TabPage4.Controls.Add(Me.Label19)
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Size = New System.Drawing.Size(672, 1682)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "TabPage4"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 306)
        Me.Label10.Size = New System.Drawing.Size(150, 20)
        Me.Label10.Name = "Label10"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(168, 306)
        Me.Label12.Size = New System.Drawing.Size(150, 20)
        Me.Label12.Name = "Label12"
        '
        'lblultimafecha
        '
        Me.lblultimafecha.Location = New System.Drawing.Point(328, 306)
        Me.lblultimafecha.Size = New System.Drawing.Size(150, 20)
        Me.lblultimafecha.Name = "lblultimafecha"
        '
        'lblfechabloq
        '
        Me.lblfechabloq.Location = New System.Drawing.Point(488, 306)
        Me.lblfechabloq.Size = New System.Drawing.Size(150, 20)
        Me.lblfechabloq.Name = "lblfechabloq"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 334)
        Me.Label15.Size = New System.Drawing.Size(150, 20)
        Me.Label15.Name = "Label15"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(168, 334)
        Me.Label16.Size = New System.Drawing.Size(150, 20)
        Me.Label16.Name = "Label16"
        '
        'lbldeuda1
        '
        Me.lbldeuda1.Location = New System.Drawing.Point(328, 334)
        Me.lbldeuda1.Size = New System.Drawing.Size(150, 20)
        Me.lbldeuda1.Name = "lbldeuda1"
        Me.lbldeuda1.Text = "0"
        '
        'lbllimite
        '
        Me.lbllimite.Location = New System.Drawing.Point(488, 334)
        Me.lbllimite.Size = New System.Drawing.Size(150, 20)
        Me.lbllimite.Name = "lbllimite"
        Me.lbllimite.Text = "0"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 362)
        Me.Label9.Size = New System.Drawing.Size(150, 20)
        Me.Label9.Name = "Label9"
        '
        'r3
        '
        Me.r3.Location = New System.Drawing.Point(168, 362)
        Me.r3.Size = New System.Drawing.Size(150, 20)
        Me.r3.Name = "r3"
        Me.r3.Text = "R"
        '
        'r2
        '
        Me.r2.Location = New System.Drawing.Point(328, 362)
        Me.r2.Size = New System.Drawing.Size(150, 20)
        Me.r2.Name = "r2"
        Me.r2.Text = "R"
        '
        'r4
        '
        Me.r4.Location = New System.Drawing.Point(488, 362)
        Me.r4.Size = New System.Drawing.Size(150, 20)
        Me.r4.Name = "r4"
        Me.r4.Text = "R"
        '
        'r5
        '
        Me.r5.Location = New System.Drawing.Point(8, 390)
        Me.r5.Size = New System.Drawing.Size(150, 20)
        Me.r5.Name = "r5"
        Me.r5.Text = "R"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(168, 390)
        Me.Label11.Size = New System.Drawing.Size(150, 20)
        Me.Label11.Name = "Label11"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(328, 390)
        Me.Label13.Size = New System.Drawing.Size(150, 20)
        Me.Label13.Name = "Label13"
        '
        'Nu1
        '
        Me.Nu1.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.Nu1.Location = New System.Drawing.Point(488, 390)
        Me.Nu1.Size = New System.Drawing.Size(150, 20)
        Me.Nu1.Name = "Nu1"
        '
        'lblfechae
        '
        Me.lblfechae.Location = New System.Drawing.Point(8, 418)
        Me.lblfechae.Size = New System.Drawing.Size(150, 20)
        Me.lblfechae.Name = "lblfechae"
        '
        'lblfechavence
        '
        Me.lblfechavence.Location = New System.Drawing.Point(168, 418)
        Me.lblfechavence.Size = New System.Drawing.Size(150, 20)
        Me.lblfechavence.Name = "lblfechavence"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(328, 418)
        Me.Label19.Size = New System.Drawing.Size(150, 20)
        Me.Label19.Name = "Label19"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.lblespecial)
        Me.TabPage3.Controls.Add(Me.btnespecial)
        Me.TabPage3.Controls.Add(Me.lblreteniva)
        Me.TabPage3.Controls.Add(Me.btnrettax)
        Me.TabPage3.Controls.Add(Me.lblotros)
        Me.TabPage3.Controls.Add(Me.btnothers)
        Me.TabPage3.Controls.Add(Me.lbltcredit)
        Me.TabPage3.Controls.Add(Me.btnvisa)
        Me.TabPage3.Controls.Add(Me.lblcheque)
        Me.TabPage3.Controls.Add(Me.lbltdebit)
        Me.TabPage3.Controls.Add(Me.lblcash)
        Me.TabPage3.Controls.Add(Me.rbmultiple)
        Me.TabPage3.Controls.Add(Me.rbexacto)
        Me.TabPage3.Controls.Add(Me.btncash)
        Me.TabPage3.Controls.Add(Me.btndebit)
        Me.TabPage3.Controls.Add(Me.lblpgo)
        Me.TabPage3.Controls.Add(Me.lblotro2)
        Me.TabPage3.Controls.Add(Me.lblotro1)
        Me.TabPage3.Controls.Add(Me.lbltdebit2)
        Me.TabPage3.Controls.Add(Me.lbltdebit1)
        Me.TabPage3.Controls.Add(Me.lblespecial2)
        Me.TabPage3.Controls.Add(Me.lblespecial1)
        Me.TabPage3.Controls.Add(Me.lbltcredit2)
        Me.TabPage3.Controls.Add(Me.lbltcredit1)
        Me.TabPage3.Controls.Add(Me.Panel2)
        Me.TabPage3.Controls.Add(Me.Plock)
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage3.Controls.Add(Me.pnlcash)
        Me.TabPage3.Controls.Add(Me.Panel7)
        Me.TabPage3.Controls.Add(Me.FlowLayoutPanel1)
        Me.TabPage3.Controls.Add(Me.pnlotrmon)
        Me.TabPage3.Controls.Add(Me.pnltrans)
        Me.TabPage3.Controls.Add(Me.pnlpmovil)
        Me.TabPage3.Controls.Add(Me.pnltdebit)
        Me.TabPage3.Controls.Add(Me.pnltcredit)
        Me.TabPage3.Controls.Add(Me.pnlcheques)
        Me.TabPage3.Controls.Add(Me.pnlsaldoafav)
        Me.TabPage3.Controls.Add(Me.pnlretenciones)
        Me.TabPage3.Controls.Add(Me.Panel13)
        Me.TabPage3.Controls.Add(Me.pnlretcash)
        Me.TabPage3.Controls.Add(Me.PnlIGTF)
        Me.TabPage3.Controls.Add(Me.Panel6)
        Me.TabPage3.Controls.Add(Me.pnlinternacional)
        Me.TabPage3.Controls.Add(Me.pnlerrorpagos)
        Me.TabPage3.Controls.Add(Me.Panel5)
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Size = New System.Drawing.Size(672, 1682)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "TabPage3"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 6)
        Me.Label21.Size = New System.Drawing.Size(150, 20)
        Me.Label21.Name = "Label21"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(168, 6)
        Me.Label8.Size = New System.Drawing.Size(150, 20)
        Me.Label8.Name = "Label8"
        '
        'lblespecial
        '
        Me.lblespecial.Location = New System.Drawing.Point(328, 6)
        Me.lblespecial.Size = New System.Drawing.Size(150, 20)
        Me.lblespecial.Name = "lblespecial"
        Me.lblespecial.Text = "0"
        '
        'btnespecial
        '
        Me.btnespecial.Location = New System.Drawing.Point(488, 6)
        Me.btnespecial.Size = New System.Drawing.Size(150, 26)
        Me.btnespecial.Name = "btnespecial"
        Me.btnespecial.Text = "Especial"
        '
        'lblreteniva
        '
        Me.lblreteniva.Location = New System.Drawing.Point(8, 34)
        Me.lblreteniva.Size = New System.Drawing.Size(150, 20)
        Me.lblreteniva.Name = "lblreteniva"
        Me.lblreteniva.Text = "0"
        '
        'btnrettax
        '
        Me.btnrettax.Location = New System.Drawing.Point(168, 34)
        Me.btnrettax.Size = New System.Drawing.Size(150, 26)
        Me.btnrettax.Name = "btnrettax"
        Me.btnrettax.Text = "Rettax"
        '
        'lblotros
        '
        Me.lblotros.Location = New System.Drawing.Point(328, 34)
        Me.lblotros.Size = New System.Drawing.Size(150, 20)
        Me.lblotros.Name = "lblotros"
        Me.lblotros.Text = "0"
        '
        'btnothers
        '
        Me.btnothers.Location = New System.Drawing.Point(488, 34)
        Me.btnothers.Size = New System.Drawing.Size(150, 26)
        Me.btnothers.Name = "btnothers"
        Me.btnothers.Text = "Others"
        '
        'lbltcredit
        '
        Me.lbltcredit.Location = New System.Drawing.Point(8, 62)
        Me.lbltcredit.Size = New System.Drawing.Size(150, 20)
        Me.lbltcredit.Name = "lbltcredit"
        Me.lbltcredit.Text = "0"
        '
        'btnvisa
        '
        Me.btnvisa.Location = New System.Drawing.Point(168, 62)
        Me.btnvisa.Size = New System.Drawing.Size(150, 26)
        Me.btnvisa.Name = "btnvisa"
        Me.btnvisa.Text = "Visa"
        '
        'lblcheque
        '
        Me.lblcheque.Location = New System.Drawing.Point(328, 62)
        Me.lblcheque.Size = New System.Drawing.Size(150, 20)
        Me.lblcheque.Name = "lblcheque"
        Me.lblcheque.Text = "0"
        '
        'lbltdebit
        '
        Me.lbltdebit.Location = New System.Drawing.Point(488, 62)
        Me.lbltdebit.Size = New System.Drawing.Size(150, 20)
        Me.lbltdebit.Name = "lbltdebit"
        Me.lbltdebit.Text = "0"
        '
        'lblcash
        '
        Me.lblcash.Location = New System.Drawing.Point(8, 90)
        Me.lblcash.Size = New System.Drawing.Size(150, 20)
        Me.lblcash.Name = "lblcash"
        Me.lblcash.Text = "0"
        '
        'rbmultiple
        '
        Me.rbmultiple.Location = New System.Drawing.Point(168, 90)
        Me.rbmultiple.Size = New System.Drawing.Size(150, 20)
        Me.rbmultiple.Name = "rbmultiple"
        Me.rbmultiple.Text = "Multiple"
        '
        'rbexacto
        '
        Me.rbexacto.Location = New System.Drawing.Point(328, 90)
        Me.rbexacto.Size = New System.Drawing.Size(150, 20)
        Me.rbexacto.Name = "rbexacto"
        Me.rbexacto.Text = "Exacto"
        '
        'btncash
        '
        Me.btncash.Location = New System.Drawing.Point(488, 90)
        Me.btncash.Size = New System.Drawing.Size(150, 26)
        Me.btncash.Name = "btncash"
        Me.btncash.Text = "Cash"
        '
        'btndebit
        '
        Me.btndebit.Location = New System.Drawing.Point(8, 118)
        Me.btndebit.Size = New System.Drawing.Size(150, 26)
        Me.btndebit.Name = "btndebit"
        Me.btndebit.Text = "Debit"
        '
        'TabFormasp
        '
        Me.TabFormasp.Controls.Add(Me.TabPage3)
        Me.TabFormasp.Controls.Add(Me.TabPage4)
        Me.TabFormasp.Location = New System.Drawing.Point(8, 255)
        Me.TabFormasp.Size = New System.Drawing.Size(680, 600)
        Me.TabFormasp.Name = "TabFormasp"
        '
        'lblpgo
        '
        Me.lblpgo.Location = New System.Drawing.Point(168, 118)
        Me.lblpgo.Size = New System.Drawing.Size(150, 20)
        Me.lblpgo.Name = "lblpgo"
        '
        'lblotro2
        '
        Me.lblotro2.Location = New System.Drawing.Point(328, 118)
        Me.lblotro2.Size = New System.Drawing.Size(150, 20)
        Me.lblotro2.Name = "lblotro2"
        '
        'lblotro1
        '
        Me.lblotro1.Location = New System.Drawing.Point(488, 118)
        Me.lblotro1.Size = New System.Drawing.Size(150, 20)
        Me.lblotro1.Name = "lblotro1"
        '
        'lbltdebit2
        '
        Me.lbltdebit2.Location = New System.Drawing.Point(8, 146)
        Me.lbltdebit2.Size = New System.Drawing.Size(150, 20)
        Me.lbltdebit2.Name = "lbltdebit2"
        '
        'lbltdebit1
        '
        Me.lbltdebit1.Location = New System.Drawing.Point(168, 146)
        Me.lbltdebit1.Size = New System.Drawing.Size(150, 20)
        Me.lbltdebit1.Name = "lbltdebit1"
        '
        'lblespecial2
        '
        Me.lblespecial2.Location = New System.Drawing.Point(328, 146)
        Me.lblespecial2.Size = New System.Drawing.Size(150, 20)
        Me.lblespecial2.Name = "lblespecial2"
        '
        'lblespecial1
        '
        Me.lblespecial1.Location = New System.Drawing.Point(488, 146)
        Me.lblespecial1.Size = New System.Drawing.Size(150, 20)
        Me.lblespecial1.Name = "lblespecial1"
        '
        'lbltcredit2
        '
        Me.lbltcredit2.Location = New System.Drawing.Point(8, 174)
        Me.lbltcredit2.Size = New System.Drawing.Size(150, 20)
        Me.lbltcredit2.Name = "lbltcredit2"
        '
        'lbltcredit1
        '
        Me.lbltcredit1.Location = New System.Drawing.Point(168, 174)
        Me.lbltcredit1.Size = New System.Drawing.Size(150, 20)
        Me.lbltcredit1.Name = "lbltcredit1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.pict1)
        Me.Panel2.Controls.Add(Me.lbldetcambio)
        Me.Panel2.AutoScroll = True
        Me.Panel2.Location = New System.Drawing.Point(8, 202)
        Me.Panel2.Size = New System.Drawing.Size(656, 60)
        Me.Panel2.Name = "Panel2"
        '
        'pict1
        '
        Me.pict1.Location = New System.Drawing.Point(8, 6)
        Me.pict1.Size = New System.Drawing.Size(150, 60)
        Me.pict1.Name = "pict1"
        '
        'lbldetcambio
        '
        Me.lbldetcambio.Location = New System.Drawing.Point(168, 6)
        Me.lbldetcambio.Size = New System.Drawing.Size(150, 20)
        Me.lbldetcambio.Name = "lbldetcambio"
        '
        'Plock
        '
        Me.Plock.Controls.Add(Me.lbllinka)
        Me.Plock.Controls.Add(Me.lbltdebit0)
        Me.Plock.Controls.Add(Me.lbltcredit0)
        Me.Plock.Controls.Add(Me.lblmonedaNTE)
        Me.Plock.Controls.Add(Me.lblpayprev)
        Me.Plock.Controls.Add(Me.lbltotalafavor)
        Me.Plock.Controls.Add(Me.lblafavorB)
        Me.Plock.Controls.Add(Me.lblafavorC)
        Me.Plock.Controls.Add(Me.lblafavorA)
        Me.Plock.Controls.Add(Me.lblafav1)
        Me.Plock.Controls.Add(Me.lblafav2)
        Me.Plock.Controls.Add(Me.lblafav3)
        Me.Plock.Controls.Add(Me.lblutilizado)
        Me.Plock.Controls.Add(Me.Label1)
        Me.Plock.Controls.Add(Me.lbldet_pmovil)
        Me.Plock.AutoScroll = True
        Me.Plock.Location = New System.Drawing.Point(8, 268)
        Me.Plock.Size = New System.Drawing.Size(656, 126)
        Me.Plock.Name = "Plock"
        '
        'lbllinka
        '
        Me.lbllinka.Location = New System.Drawing.Point(8, 6)
        Me.lbllinka.Size = New System.Drawing.Size(150, 20)
        Me.lbllinka.Name = "lbllinka"
        '
        'lbltdebit0
        '
        Me.lbltdebit0.Location = New System.Drawing.Point(168, 6)
        Me.lbltdebit0.Size = New System.Drawing.Size(150, 20)
        Me.lbltdebit0.Name = "lbltdebit0"
        '
        'lbltcredit0
        '
        Me.lbltcredit0.Location = New System.Drawing.Point(328, 6)
        Me.lbltcredit0.Size = New System.Drawing.Size(150, 20)
        Me.lbltcredit0.Name = "lbltcredit0"
        '
        'mnuntesi
        '
        Me.mnuntesi.Name = "mnuntesi"
        Me.mnuntesi.Text = "Ntesi"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'lblmonedaNTE
        '
        Me.lblmonedaNTE.Location = New System.Drawing.Point(488, 6)
        Me.lblmonedaNTE.Size = New System.Drawing.Size(150, 20)
        Me.lblmonedaNTE.Name = "lblmonedaNTE"
        '
        'lblpayprev
        '
        Me.lblpayprev.Location = New System.Drawing.Point(8, 34)
        Me.lblpayprev.Size = New System.Drawing.Size(150, 20)
        Me.lblpayprev.Name = "lblpayprev"
        Me.lblpayprev.Text = "0"
        '
        'lbltotalafavor
        '
        Me.lbltotalafavor.Location = New System.Drawing.Point(168, 34)
        Me.lbltotalafavor.Size = New System.Drawing.Size(150, 20)
        Me.lbltotalafavor.Name = "lbltotalafavor"
        Me.lbltotalafavor.Text = "0"
        '
        'lblafavorB
        '
        Me.lblafavorB.Location = New System.Drawing.Point(328, 34)
        Me.lblafavorB.Size = New System.Drawing.Size(150, 20)
        Me.lblafavorB.Name = "lblafavorB"
        Me.lblafavorB.Text = "0"
        '
        'lblafavorC
        '
        Me.lblafavorC.Location = New System.Drawing.Point(488, 34)
        Me.lblafavorC.Size = New System.Drawing.Size(150, 20)
        Me.lblafavorC.Name = "lblafavorC"
        Me.lblafavorC.Text = "0"
        '
        'lblafavorA
        '
        Me.lblafavorA.Location = New System.Drawing.Point(8, 62)
        Me.lblafavorA.Size = New System.Drawing.Size(150, 20)
        Me.lblafavorA.Name = "lblafavorA"
        Me.lblafavorA.Text = "0"
        '
        'lblafav1
        '
        Me.lblafav1.Location = New System.Drawing.Point(168, 62)
        Me.lblafav1.Size = New System.Drawing.Size(150, 20)
        Me.lblafav1.Name = "lblafav1"
        Me.lblafav1.Text = "0"
        '
        'lblafav2
        '
        Me.lblafav2.Location = New System.Drawing.Point(328, 62)
        Me.lblafav2.Size = New System.Drawing.Size(150, 20)
        Me.lblafav2.Name = "lblafav2"
        Me.lblafav2.Text = "0"
        '
        'lblafav3
        '
        Me.lblafav3.Location = New System.Drawing.Point(488, 62)
        Me.lblafav3.Size = New System.Drawing.Size(150, 20)
        Me.lblafav3.Name = "lblafav3"
        Me.lblafav3.Text = "0"
        '
        'lblutilizado
        '
        Me.lblutilizado.Location = New System.Drawing.Point(8, 90)
        Me.lblutilizado.Size = New System.Drawing.Size(150, 20)
        Me.lblutilizado.Name = "lblutilizado"
        Me.lblutilizado.Text = "0"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(168, 90)
        Me.Label1.Size = New System.Drawing.Size(150, 20)
        Me.Label1.Name = "Label1"
        '
        'lbldet_pmovil
        '
        Me.lbldet_pmovil.Location = New System.Drawing.Point(328, 90)
        Me.lbldet_pmovil.Size = New System.Drawing.Size(150, 20)
        Me.lbldet_pmovil.Name = "lbldet_pmovil"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.RowCount = 0
        Me.TableLayoutPanel2.AutoScroll = True
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(8, 400)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'pnlcash
        '
        Me.pnlcash.AutoScroll = True
        Me.pnlcash.Location = New System.Drawing.Point(8, 466)
        Me.pnlcash.Size = New System.Drawing.Size(656, 60)
        Me.pnlcash.Name = "pnlcash"
        '
        'Panel7
        '
        Me.Panel7.AutoScroll = True
        Me.Panel7.Location = New System.Drawing.Point(8, 532)
        Me.Panel7.Size = New System.Drawing.Size(656, 60)
        Me.Panel7.Name = "Panel7"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(8, 598)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(656, 60)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'pnlotrmon
        '
        Me.pnlotrmon.AutoScroll = True
        Me.pnlotrmon.Location = New System.Drawing.Point(8, 664)
        Me.pnlotrmon.Size = New System.Drawing.Size(656, 60)
        Me.pnlotrmon.Name = "pnlotrmon"
        '
        'pnltrans
        '
        Me.pnltrans.AutoScroll = True
        Me.pnltrans.Location = New System.Drawing.Point(8, 730)
        Me.pnltrans.Size = New System.Drawing.Size(656, 60)
        Me.pnltrans.Name = "pnltrans"
        '
        'pnlpmovil
        '
        Me.pnlpmovil.Controls.Add(Me.btnpmovil)
        Me.pnlpmovil.Controls.Add(Me.lblpmovil)
        Me.pnlpmovil.AutoScroll = True
        Me.pnlpmovil.Location = New System.Drawing.Point(8, 796)
        Me.pnlpmovil.Size = New System.Drawing.Size(656, 60)
        Me.pnlpmovil.Name = "pnlpmovil"
        '
        'btnpmovil
        '
        Me.btnpmovil.Location = New System.Drawing.Point(8, 6)
        Me.btnpmovil.Size = New System.Drawing.Size(150, 26)
        Me.btnpmovil.Name = "btnpmovil"
        Me.btnpmovil.Text = "Pmovil"
        '
        'lblpmovil
        '
        Me.lblpmovil.Location = New System.Drawing.Point(168, 6)
        Me.lblpmovil.Size = New System.Drawing.Size(150, 20)
        Me.lblpmovil.Name = "lblpmovil"
        Me.lblpmovil.Text = "0"
        '
        'pnltdebit
        '
        Me.pnltdebit.AutoScroll = True
        Me.pnltdebit.Location = New System.Drawing.Point(8, 862)
        Me.pnltdebit.Size = New System.Drawing.Size(656, 60)
        Me.pnltdebit.Name = "pnltdebit"
        '
        'pnltcredit
        '
        Me.pnltcredit.AutoScroll = True
        Me.pnltcredit.Location = New System.Drawing.Point(8, 928)
        Me.pnltcredit.Size = New System.Drawing.Size(656, 60)
        Me.pnltcredit.Name = "pnltcredit"
        '
        'pnlcheques
        '
        Me.pnlcheques.AutoScroll = True
        Me.pnlcheques.Location = New System.Drawing.Point(8, 994)
        Me.pnlcheques.Size = New System.Drawing.Size(656, 60)
        Me.pnlcheques.Name = "pnlcheques"
        '
        'pnlsaldoafav
        '
        Me.pnlsaldoafav.AutoScroll = True
        Me.pnlsaldoafav.Location = New System.Drawing.Point(8, 1060)
        Me.pnlsaldoafav.Size = New System.Drawing.Size(656, 60)
        Me.pnlsaldoafav.Name = "pnlsaldoafav"
        '
        'pnlretenciones
        '
        Me.pnlretenciones.AutoScroll = True
        Me.pnlretenciones.Location = New System.Drawing.Point(8, 1126)
        Me.pnlretenciones.Size = New System.Drawing.Size(656, 60)
        Me.pnlretenciones.Name = "pnlretenciones"
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.Button6)
        Me.Panel13.Controls.Add(Me.Label5)
        Me.Panel13.AutoScroll = True
        Me.Panel13.Location = New System.Drawing.Point(8, 1192)
        Me.Panel13.Size = New System.Drawing.Size(656, 60)
        Me.Panel13.Name = "Panel13"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(8, 6)
        Me.Button6.Size = New System.Drawing.Size(150, 26)
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "Button6"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(168, 6)
        Me.Label5.Size = New System.Drawing.Size(150, 20)
        Me.Label5.Name = "Label5"
        '
        'pnlretcash
        '
        Me.pnlretcash.Controls.Add(Me.lblpm1)
        Me.pnlretcash.Controls.Add(Me.lblpm2)
        Me.pnlretcash.Controls.Add(Me.lblpm0)
        Me.pnlretcash.Controls.Add(Me.chkremota)
        Me.pnlretcash.AutoScroll = True
        Me.pnlretcash.Location = New System.Drawing.Point(8, 1258)
        Me.pnlretcash.Size = New System.Drawing.Size(656, 60)
        Me.pnlretcash.Name = "pnlretcash"
        '
        'lblpm1
        '
        Me.lblpm1.Location = New System.Drawing.Point(8, 6)
        Me.lblpm1.Size = New System.Drawing.Size(150, 20)
        Me.lblpm1.Name = "lblpm1"
        '
        'lblpm2
        '
        Me.lblpm2.Location = New System.Drawing.Point(168, 6)
        Me.lblpm2.Size = New System.Drawing.Size(150, 20)
        Me.lblpm2.Name = "lblpm2"
        '
        'lblpm0
        '
        Me.lblpm0.Location = New System.Drawing.Point(328, 6)
        Me.lblpm0.Size = New System.Drawing.Size(150, 20)
        Me.lblpm0.Name = "lblpm0"
        '
        'AccesosRapidosAMediosDePagosToolStripMenuItem
        '
        Me.AccesosRapidosAMediosDePagosToolStripMenuItem.Name = "AccesosRapidosAMediosDePagosToolStripMenuItem"
        Me.AccesosRapidosAMediosDePagosToolStripMenuItem.Text = "Accesos Rapidos AMedios De Pagos"
        '
        'mnumedio1
        '
        Me.mnumedio1.Name = "mnumedio1"
        Me.mnumedio1.Text = "Medio"
        '
        'mnumedio2
        '
        Me.mnumedio2.Name = "mnumedio2"
        Me.mnumedio2.Text = "Medio"
        '
        'mnumedio3
        '
        Me.mnumedio3.Name = "mnumedio3"
        Me.mnumedio3.Text = "Medio"
        '
        'mnumedio4
        '
        Me.mnumedio4.Name = "mnumedio4"
        Me.mnumedio4.Text = "Medio"
        '
        'mnumedio5
        '
        Me.mnumedio5.Name = "mnumedio5"
        Me.mnumedio5.Text = "Medio"
        '
        'mnumedio6
        '
        Me.mnumedio6.Name = "mnumedio6"
        Me.mnumedio6.Text = "Medio"
        '
        'mnumedio7
        '
        Me.mnumedio7.Name = "mnumedio7"
        Me.mnumedio7.Text = "Medio"
        '
        'mnumedio8
        '
        Me.mnumedio8.Name = "mnumedio8"
        Me.mnumedio8.Text = "Medio"
        '
        'mnumedio9
        '
        Me.mnumedio9.Name = "mnumedio9"
        Me.mnumedio9.Text = "Medio"
        '
        'mnumedio10
        '
        Me.mnumedio10.Name = "mnumedio10"
        Me.mnumedio10.Text = "Medio"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'chkremota
        '
        Me.chkremota.Location = New System.Drawing.Point(488, 6)
        Me.chkremota.Size = New System.Drawing.Size(150, 20)
        Me.chkremota.Name = "chkremota"
        Me.chkremota.Text = "Remota"
        '
        'PnlIGTF
        '
        Me.PnlIGTF.Controls.Add(Me.btncheque)
        Me.PnlIGTF.Controls.Add(Me.btnsaldo)
        Me.PnlIGTF.Controls.Add(Me.lbltotigtf)
        Me.PnlIGTF.AutoScroll = True
        Me.PnlIGTF.Location = New System.Drawing.Point(8, 1324)
        Me.PnlIGTF.Size = New System.Drawing.Size(656, 60)
        Me.PnlIGTF.Name = "PnlIGTF"
        '
        'btncheque
        '
        Me.btncheque.Location = New System.Drawing.Point(8, 6)
        Me.btncheque.Size = New System.Drawing.Size(150, 26)
        Me.btncheque.Name = "btncheque"
        Me.btncheque.Text = "Cheque"
        '
        'btnsaldo
        '
        Me.btnsaldo.Location = New System.Drawing.Point(168, 6)
        Me.btnsaldo.Size = New System.Drawing.Size(150, 26)
        Me.btnsaldo.Name = "btnsaldo"
        Me.btnsaldo.Text = "Saldo"
        '
        'lbltotigtf
        '
        Me.lbltotigtf.Location = New System.Drawing.Point(328, 6)
        Me.lbltotigtf.Size = New System.Drawing.Size(150, 20)
        Me.lbltotigtf.Name = "lbltotigtf"
        Me.lbltotigtf.Text = "0"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Controls.Add(Me.piigtf)
        Me.Panel6.Controls.Add(Me.pirecargo)
        Me.Panel6.Controls.Add(Me.pidcto)
        Me.Panel6.Controls.Add(Me.Label17)
        Me.Panel6.Controls.Add(Me.lblcaligtf)
        Me.Panel6.AutoScroll = True
        Me.Panel6.Location = New System.Drawing.Point(8, 1390)
        Me.Panel6.Size = New System.Drawing.Size(656, 70)
        Me.Panel6.Name = "Panel6"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 6)
        Me.Label6.Size = New System.Drawing.Size(150, 20)
        Me.Label6.Name = "Label6"
        '
        'piigtf
        '
        Me.piigtf.Location = New System.Drawing.Point(168, 6)
        Me.piigtf.Size = New System.Drawing.Size(150, 60)
        Me.piigtf.Name = "piigtf"
        '
        'pirecargo
        '
        Me.pirecargo.Location = New System.Drawing.Point(328, 6)
        Me.pirecargo.Size = New System.Drawing.Size(150, 60)
        Me.pirecargo.Name = "pirecargo"
        '
        'pidcto
        '
        Me.pidcto.Location = New System.Drawing.Point(488, 6)
        Me.pidcto.Size = New System.Drawing.Size(150, 60)
        Me.pidcto.Name = "pidcto"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 34)
        Me.Label17.Size = New System.Drawing.Size(150, 20)
        Me.Label17.Name = "Label17"
        '
        'lblcaligtf
        '
        Me.lblcaligtf.Location = New System.Drawing.Point(168, 34)
        Me.lblcaligtf.Size = New System.Drawing.Size(150, 20)
        Me.lblcaligtf.Name = "lblcaligtf"
        '
        'pnlinternacional
        '
        Me.pnlinternacional.Controls.Add(Me.btninternacional)
        Me.pnlinternacional.Controls.Add(Me.lblinternacional)
        Me.pnlinternacional.AutoScroll = True
        Me.pnlinternacional.Location = New System.Drawing.Point(8, 1466)
        Me.pnlinternacional.Size = New System.Drawing.Size(656, 60)
        Me.pnlinternacional.Name = "pnlinternacional"
        '
        'btninternacional
        '
        Me.btninternacional.Location = New System.Drawing.Point(8, 6)
        Me.btninternacional.Size = New System.Drawing.Size(150, 26)
        Me.btninternacional.Name = "btninternacional"
        Me.btninternacional.Text = "Internacional"
        '
        'lblinternacional
        '
        Me.lblinternacional.Location = New System.Drawing.Point(168, 6)
        Me.lblinternacional.Size = New System.Drawing.Size(150, 20)
        Me.lblinternacional.Name = "lblinternacional"
        Me.lblinternacional.Text = "0"
        '
        'pnlerrorpagos
        '
        Me.pnlerrorpagos.AutoScroll = True
        Me.pnlerrorpagos.Location = New System.Drawing.Point(8, 1532)
        Me.pnlerrorpagos.Size = New System.Drawing.Size(656, 60)
        Me.pnlerrorpagos.Name = "pnlerrorpagos"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Button4)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Controls.Add(Me.Label14)
        Me.Panel5.Controls.Add(Me.lbldet_internacional)
        Me.Panel5.Controls.Add(Me.lbldet_otrnacional)
        Me.Panel5.Controls.Add(Me.chkcalcularigt)
        Me.Panel5.Controls.Add(Me.lblotro3)
        Me.Panel5.Controls.Add(Me.LblUltimoPago)
        Me.Panel5.AutoScroll = True
        Me.Panel5.Location = New System.Drawing.Point(8, 1598)
        Me.Panel5.Size = New System.Drawing.Size(656, 70)
        Me.Panel5.Name = "Panel5"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(8, 6)
        Me.Button4.Size = New System.Drawing.Size(150, 26)
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "Button4"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(168, 6)
        Me.Label7.Size = New System.Drawing.Size(150, 20)
        Me.Label7.Name = "Label7"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(328, 6)
        Me.Label14.Size = New System.Drawing.Size(150, 20)
        Me.Label14.Name = "Label14"
        '
        'lbldet_internacional
        '
        Me.lbldet_internacional.Location = New System.Drawing.Point(488, 6)
        Me.lbldet_internacional.Size = New System.Drawing.Size(150, 20)
        Me.lbldet_internacional.Name = "lbldet_internacional"
        '
        'lbldet_otrnacional
        '
        Me.lbldet_otrnacional.Location = New System.Drawing.Point(8, 34)
        Me.lbldet_otrnacional.Size = New System.Drawing.Size(150, 20)
        Me.lbldet_otrnacional.Name = "lbldet_otrnacional"
        '
        'mnumedio11
        '
        Me.mnumedio11.Name = "mnumedio11"
        Me.mnumedio11.Text = "Medio"
        '
        'chkcalcularigt
        '
        Me.chkcalcularigt.Location = New System.Drawing.Point(168, 34)
        Me.chkcalcularigt.Size = New System.Drawing.Size(150, 20)
        Me.chkcalcularigt.Name = "chkcalcularigt"
        Me.chkcalcularigt.Text = "Calcularigt"
        '
        'lblotro3
        '
        Me.lblotro3.Location = New System.Drawing.Point(328, 34)
        Me.lblotro3.Size = New System.Drawing.Size(150, 20)
        Me.lblotro3.Name = "lblotro3"
        '
        'LblUltimoPago
        '
        Me.LblUltimoPago.Location = New System.Drawing.Point(488, 34)
        Me.LblUltimoPago.Size = New System.Drawing.Size(150, 20)
        Me.LblUltimoPago.Name = "LblUltimoPago"
        '
        'Pagos
        '
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(700, 680)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblsub)
        Me.Controls.Add(Me.lblfinal)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblprd)
        Me.Controls.Add(Me.lblcambio)
        Me.Controls.Add(Me.lblpagado)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.lbldesc1)
        Me.Controls.Add(Me.chkguia)
        Me.Controls.Add(Me.txtrifcaja)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.txtnombrecaja)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.txtdircaja)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.txtotrosmsg)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.cmbbulto)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.cmbtramsporte)
        Me.Controls.Add(Me.cmbvende)
        Me.Controls.Add(Me.lblinforma)
        Me.Controls.Add(Me.lblstatus)
        Me.Controls.Add(Me.lbltipodevenTa)
        Me.Controls.Add(Me.cmbcontrol)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TabFormasp)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Pagos"
        Me.Text = "Pagos"

    End Sub

End Class
