Partial Class PagoNew
    Inherits System.Windows.Forms.Form

    ' Captions of the control number and of the customer's RIF, which had none.
    Friend WithEvents LblControlTitulo As System.Windows.Forms.Label
    Friend WithEvents LblRifTitulo As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblextradatos = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chkremota = New System.Windows.Forms.CheckBox()
        Me.lblagente = New System.Windows.Forms.Label()
        Me.cmbcontrol = New System.Windows.Forms.ComboBox()
        Me.linksucur = New System.Windows.Forms.LinkLabel()
        Me.lblidvende = New System.Windows.Forms.Label()
        Me.lbldespacho = New System.Windows.Forms.Label()
        Me.lblsiniva = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.timer(Me.components)
        Me.Timer1.Interval = 500
        Me.chkguia = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturadoManualmenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuntesi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.GuardarPedidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeleccionarClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncluirGuiaDeDespachoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VistaPreviaDeFacturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tladjuntar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RegresarAVentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbbulto = New System.Windows.Forms.ComboBox()
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmbvende = New System.Windows.Forms.ComboBox()
        Me.txtotrosmsg = New System.Windows.Forms.TextBox()
        Me.cmbtramsporte = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.LblControlTitulo = New System.Windows.Forms.Label()
        Me.lbltipodevenTa = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbladjuntar = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.DbPagos = New System.Windows.Forms.DataGridView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.BtnDescuento = New System.Windows.Forms.Button()
        Me.pidcto = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.pirecargo = New System.Windows.Forms.PictureBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblfinalEDIV = New System.Windows.Forms.Label()
        Me.LblfinalE = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Tbltop = New System.Windows.Forms.TableLayoutPanel()
        Me.lblcaligtf = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.LblPagadoEDIV = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.LblFaltaE = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblFaltaEDIV = New Label()
        Me.LblPagadoE = New Label()
        Me.Label20 = New Label()
        Me.TableLayoutPanel6 = New TableLayoutPanel()
        Me.LblPordonde = New Label()
        Me.TxtSearch = New TextBox()
        Me.Button5 = New Button()
        Me.LblContribuyente = New Label()
        Me.LblIdentifica = New Label()
        Me.LblJuridico = New Label()
        Me.LblEmail = New Label()
        Me.TxtTelV = New Label()
        Me.TxtDirv = New Label()
        Me.lblvendId = New Label()
        Me.lbllimitarprecio = New Label()
        Me.lbltr = New Label()
        Me.lblmensaje = New Label()
        Me.lblidcl = New Label()
        Me.Panel2 = New Panel()
        Me.LblDaysCredit = New Label()
        Me.Label10 = New Label()
        Me.lblfechae = New Label()
        Me.lblconsigna = New Label()
        Me.lblfechavence = New Label()
        Me.Label12 = New Label()
        Me.lblultimafecha = New Label()
        Me.lblafav1 = New Label()
        Me.lblfechabloq = New Label()
        Me.lblafav2 = New Label()
        Me.Label15 = New Label()
        Me.lblafav3 = New Label()
        Me.Label16 = New Label()
        Me.lblafavorB = New Label()
        Me.lbldeuda1 = New Label()
        Me.lbllimite = New Label()
        Me.lblafavorC = New Label()
        Me.lblafavorA = New Label()
        Me.lblpayprev = New Label()
        Me.lblmonedaNTE = New Label()
        Me.lbldesc1 = New Label()
        Me.Label39 = New Label()
        Me.lblsub = New Label()
        Me.lblrper = New Label()
        Me.Label2 = New Label()
        Me.lblrecar = New Label()
        Me.Label29 = New Label()
        Me.Label30 = New Label()
        Me.lbliva = New Label()
        Me.lblprd = New Label()
        Me.Panel6 = New Panel()
        Me.pipropinas = New PictureBox()
        Me.Button2 = New Button()
        Me.Panel7 = New Panel()
        Me.BtnVuelto = New Button()
        Me.piVuelto = New PictureBox()
        Me.TableLayoutPanel7 = New TableLayoutPanel()
        Me.Button9 = New Button()
        Me.LblFinal = New Label()
        Me.LblStatus = New Label()
        Me.Lblespecial = New Label()
        Me.lblinternacional = New Label()
        Me.LblFalta = New Label()
        Me.LblPagado = New Label()
        Me.LblPedidoE = New Label()
        Me.LblPredefinirPagos = New Label()
        Me.Btndeletepay = New Button()
        Me.LblSaldoExplica = New Label()
        Me.lblSaldoDispo = New Label()
        Me.Plock = New Panel()
        Me.lbllinka = New Label()
        Me.LblDctoEDIV = New Label()
        Me.LblRecargoEDIV = New Label()
        Me.LblCambioEDIV = New Label()
        Me.LblPropinaEDIV = New Label()
        Me.lblpgo = New Label()
        Me.Button8 = New Button()
        Me.LblNcliente = New System.Windows.Forms.TextBox()
        Me.BtnAfavorCliente = New System.Windows.Forms.Button()
        Me.OpcionesDeBusquedaDeClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorRIFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorMembresíaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.tbltitle = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblRifTitulo = New System.Windows.Forms.Label()
        Me.LblIdMembresia = New System.Windows.Forms.Label()
        Me.LblLineaSaldoaFavor = New System.Windows.Forms.Label()
        Me.PnlIGTF = New System.Windows.Forms.ToolStrip()
        Me.LblIgtfMUestra = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.IGTFSobreElMontoTotalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SobrePagoDeterminadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.piIgtf = New System.Windows.Forms.ToolStripButton()
        Me.lbltotigtf = New System.Windows.Forms.ToolStripLabel()
        Me.FacturarPorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MetodoPrincipalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MetodoSecundarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TxtRif = New System.Windows.Forms.TextBox()
        Me.LblNombreTerceros = New System.Windows.Forms.Label()
        Me.LblRifTerceros = New System.Windows.Forms.Label()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 56)
        Me.Label1.Size = New System.Drawing.Size(150, 20)
        Me.Label1.Name = "Label1"
        '
        'lblextradatos
        '
        Me.lblextradatos.Location = New System.Drawing.Point(168, 56)
        Me.lblextradatos.Size = New System.Drawing.Size(150, 20)
        Me.lblextradatos.Name = "lblextradatos"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(328, 56)
        Me.Button1.Size = New System.Drawing.Size(150, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Facturar"
        '
        'chkremota
        '
        Me.chkremota.Location = New System.Drawing.Point(488, 56)
        Me.chkremota.Size = New System.Drawing.Size(150, 20)
        Me.chkremota.Name = "chkremota"
        Me.chkremota.Text = "Remota"
        '
        'lblagente
        '
        Me.lblagente.Location = New System.Drawing.Point(8, 168)
        Me.lblagente.Size = New System.Drawing.Size(150, 20)
        Me.lblagente.Name = "lblagente"
        Me.lblagente.Text = "0"
        '
        'cmbcontrol
        '
        Me.cmbcontrol.Location = New System.Drawing.Point(560, 112)
        Me.cmbcontrol.Size = New System.Drawing.Size(136, 21)
        Me.cmbcontrol.Name = "cmbcontrol"
        '
        'linksucur
        '
        Me.linksucur.Location = New System.Drawing.Point(168, 140)
        Me.linksucur.Size = New System.Drawing.Size(150, 20)
        Me.linksucur.Name = "linksucur"
        Me.linksucur.Text = "Otros"
        '
        'lblidvende
        '
        Me.lblidvende.Location = New System.Drawing.Point(168, 168)
        Me.lblidvende.Size = New System.Drawing.Size(150, 20)
        Me.lblidvende.Name = "lblidvende"
        Me.lblidvende.Text = "0"
        '
        'lbldespacho
        '
        Me.lbldespacho.Location = New System.Drawing.Point(328, 140)
        Me.lbldespacho.Size = New System.Drawing.Size(150, 20)
        Me.lbldespacho.Name = "lbldespacho"
        '
        'lblsiniva
        '
        Me.lblsiniva.Location = New System.Drawing.Point(328, 168)
        Me.lblsiniva.Size = New System.Drawing.Size(150, 20)
        Me.lblsiniva.Name = "lblsiniva"
        Me.lblsiniva.Text = "0"
        '
        'chkguia
        '
        Me.chkguia.Location = New System.Drawing.Point(488, 140)
        Me.chkguia.Size = New System.Drawing.Size(150, 20)
        Me.chkguia.Name = "chkguia"
        Me.chkguia.Text = "Guia"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.OpcionesDeBusquedaDeClienteToolStripMenuItem})
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FacturarToolStripMenuItem, Me.FacturadoManualmenteToolStripMenuItem, Me.mnuntesi, Me.ToolStripSeparator2, Me.GuardarPedidoToolStripMenuItem, Me.SeleccionarClienteToolStripMenuItem, Me.IncluirGuiaDeDespachoToolStripMenuItem, Me.VistaPreviaDeFacturaToolStripMenuItem, Me.tladjuntar, Me.ToolStripSeparator1, Me.RegresarAVentasToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'FacturarToolStripMenuItem
        '
        Me.FacturarToolStripMenuItem.Name = "FacturarToolStripMenuItem"
        Me.FacturarToolStripMenuItem.Text = "Facturar"
        '
        'FacturadoManualmenteToolStripMenuItem
        '
        Me.FacturadoManualmenteToolStripMenuItem.Name = "FacturadoManualmenteToolStripMenuItem"
        Me.FacturadoManualmenteToolStripMenuItem.Text = "Facturado Manualmente"
        '
        'mnuntesi
        '
        Me.mnuntesi.Name = "mnuntesi"
        Me.mnuntesi.Text = "Orden de Entrega"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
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
        'IncluirGuiaDeDespachoToolStripMenuItem
        '
        Me.IncluirGuiaDeDespachoToolStripMenuItem.Name = "IncluirGuiaDeDespachoToolStripMenuItem"
        Me.IncluirGuiaDeDespachoToolStripMenuItem.Text = "Incluir Guia De Despacho"
        '
        'VistaPreviaDeFacturaToolStripMenuItem
        '
        Me.VistaPreviaDeFacturaToolStripMenuItem.Name = "VistaPreviaDeFacturaToolStripMenuItem"
        Me.VistaPreviaDeFacturaToolStripMenuItem.Text = "Vista Previa De Factura"
        '
        'tladjuntar
        '
        Me.tladjuntar.Name = "tladjuntar"
        Me.tladjuntar.Text = "Adjuntar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'RegresarAVentasToolStripMenuItem
        '
        Me.RegresarAVentasToolStripMenuItem.Name = "RegresarAVentasToolStripMenuItem"
        Me.RegresarAVentasToolStripMenuItem.Text = "Regresar a Ventas"
        '
        'cmbbulto
        '
        Me.cmbbulto.Location = New System.Drawing.Point(328, 84)
        Me.cmbbulto.Size = New System.Drawing.Size(136, 21)
        Me.cmbbulto.Name = "cmbbulto"
        '
        'cmbvende
        '
        Me.cmbvende.Location = New System.Drawing.Point(96, 84)
        Me.cmbvende.Size = New System.Drawing.Size(136, 21)
        Me.cmbvende.Name = "cmbvende"
        '
        'txtotrosmsg
        '
        Me.txtotrosmsg.Location = New System.Drawing.Point(112, 112)
        Me.txtotrosmsg.Size = New System.Drawing.Size(348, 20)
        Me.txtotrosmsg.Name = "txtotrosmsg"
        '
        'cmbtramsporte
        '
        Me.cmbtramsporte.Location = New System.Drawing.Point(560, 84)
        Me.cmbtramsporte.Size = New System.Drawing.Size(136, 21)
        Me.cmbtramsporte.Name = "cmbtramsporte"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(472, 87)
        Me.Label33.Size = New System.Drawing.Size(84, 20)
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "Transporte"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(240, 87)
        Me.Label31.Size = New System.Drawing.Size(84, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "Bultos"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(8, 87)
        Me.Label32.Size = New System.Drawing.Size(84, 20)
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "Vendedor"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(8, 115)
        Me.Label34.Size = New System.Drawing.Size(100, 20)
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "Otros Mensajes"
        '
        'LblControlTitulo
        '
        Me.LblControlTitulo.Location = New System.Drawing.Point(472, 115)
        Me.LblControlTitulo.Size = New System.Drawing.Size(84, 20)
        Me.LblControlTitulo.Name = "LblControlTitulo"
        Me.LblControlTitulo.Text = "Nro. Control"
        '
        'lbltipodevenTa
        '
        Me.lbltipodevenTa.Location = New System.Drawing.Point(8, 140)
        Me.lbltipodevenTa.Size = New System.Drawing.Size(150, 20)
        Me.lbltipodevenTa.Name = "lbltipodevenTa"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbladjuntar)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Location = New System.Drawing.Point(8, 942)
        Me.Panel1.Size = New System.Drawing.Size(656, 60)
        Me.Panel1.Name = "Panel1"
        '
        'lbladjuntar
        '
        Me.lbladjuntar.Location = New System.Drawing.Point(8, 6)
        Me.lbladjuntar.Size = New System.Drawing.Size(150, 20)
        Me.lbladjuntar.Name = "lbladjuntar"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.DbPagos, 0, 0)
        Me.TableLayoutPanel1.SetColumnSpan(Me.DbPagos, 4)
        Me.TableLayoutPanel1.AutoScroll = True
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(8, 404)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(716, 220)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'DbPagos
        '
        Me.DbPagos.AllowUserToAddRows = False
        Me.DbPagos.AllowUserToDeleteRows = False
        Me.DbPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbPagos.Size = New System.Drawing.Size(700, 200)
        Me.DbPagos.Name = "DbPagos"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.BtnDescuento)
        Me.Panel3.Controls.Add(Me.pidcto)
        Me.Panel3.AutoScroll = True
        Me.Panel3.Location = New System.Drawing.Point(8, 1008)
        Me.Panel3.Size = New System.Drawing.Size(656, 60)
        Me.Panel3.Name = "Panel3"
        '
        'BtnDescuento
        '
        Me.BtnDescuento.Location = New System.Drawing.Point(8, 6)
        Me.BtnDescuento.Size = New System.Drawing.Size(150, 26)
        Me.BtnDescuento.Name = "BtnDescuento"
        Me.BtnDescuento.Text = "Descuento"
        '
        'pidcto
        '
        Me.pidcto.Location = New System.Drawing.Point(168, 6)
        Me.pidcto.Size = New System.Drawing.Size(150, 60)
        Me.pidcto.Name = "pidcto"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.pirecargo)
        Me.Panel4.Controls.Add(Me.Button3)
        Me.Panel4.AutoScroll = True
        Me.Panel4.Location = New System.Drawing.Point(8, 1074)
        Me.Panel4.Size = New System.Drawing.Size(656, 60)
        Me.Panel4.Name = "Panel4"
        '
        'pirecargo
        '
        Me.pirecargo.Location = New System.Drawing.Point(8, 6)
        Me.pirecargo.Size = New System.Drawing.Size(150, 60)
        Me.pirecargo.Name = "pirecargo"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(168, 6)
        Me.Button3.Size = New System.Drawing.Size(150, 26)
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "Recargo"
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
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(8, 1140)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.RowCount = 0
        Me.TableLayoutPanel3.AutoScroll = True
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(8, 1206)
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 4
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.LblfinalE, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.LblfinalEDIV, 2, 0)
        Me.TableLayoutPanel5.AutoScroll = True
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(8, 772)
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'LblfinalEDIV
        '
        Me.LblfinalEDIV.Size = New System.Drawing.Size(150, 20)
        Me.LblfinalEDIV.Name = "LblfinalEDIV"
        '
        'LblfinalE
        '
        Me.LblfinalE.Size = New System.Drawing.Size(150, 20)
        Me.LblfinalE.Name = "LblfinalE"
        '
        'Label7
        '
        Me.Label7.Size = New System.Drawing.Size(150, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Total"
        '
        'Tbltop
        '
        Me.Tbltop.ColumnCount = 4
        Me.Tbltop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Tbltop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Tbltop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Tbltop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Tbltop.RowCount = 1
        Me.Tbltop.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Tbltop.Controls.Add(Me.lblcaligtf, 0, 0)
        Me.Tbltop.Controls.Add(Me.Button4, 1, 0)
        Me.Tbltop.Controls.Add(Me.Button7, 2, 0)
        Me.Tbltop.AutoScroll = True
        Me.Tbltop.Location = New System.Drawing.Point(8, 630)
        Me.Tbltop.Size = New System.Drawing.Size(656, 60)
        Me.Tbltop.Name = "Tbltop"
        '
        'lblcaligtf
        '
        Me.lblcaligtf.Size = New System.Drawing.Size(150, 20)
        Me.lblcaligtf.Name = "lblcaligtf"
        '
        'Button4
        '
        Me.Button4.Size = New System.Drawing.Size(150, 26)
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "Crédito"
        '
        'Button7
        '
        Me.Button7.Size = New System.Drawing.Size(150, 26)
        Me.Button7.Name = "Button7"
        Me.Button7.Text = "Agregar Pago"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 4
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.RowCount = 2
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.LblFaltaE, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.LblFaltaEDIV, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Button6, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label21, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.LblPagadoE, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.LblPagadoEDIV, 2, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label20, 3, 1)
        Me.TableLayoutPanel8.AutoScroll = True
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(8, 696)
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(656, 70)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'Label21
        '
        Me.Label21.Size = New System.Drawing.Size(150, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Pagado"
        '
        'LblPagadoEDIV
        '
        Me.LblPagadoEDIV.Size = New System.Drawing.Size(150, 20)
        Me.LblPagadoEDIV.Name = "LblPagadoEDIV"
        '
        'Button6
        '
        Me.Button6.Size = New System.Drawing.Size(150, 26)
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "Regresar a Ventas"
        '
        'LblFaltaE
        '
        Me.LblFaltaE.Size = New System.Drawing.Size(150, 20)
        Me.LblFaltaE.Name = "LblFaltaE"
        '
        'Label4
        '
        Me.Label4.Size = New System.Drawing.Size(150, 20)
        Me.Label4.Name = "Label4"
        '
        'LblFaltaEDIV
        '
        Me.LblFaltaEDIV.Size = New System.Drawing.Size(150, 20)
        Me.LblFaltaEDIV.Name = "LblFaltaEDIV"
        '
        'LblPagadoE
        '
        Me.LblPagadoE.Size = New System.Drawing.Size(150, 20)
        Me.LblPagadoE.Name = "LblPagadoE"
        '
        'Label20
        '
        Me.Label20.Size = New System.Drawing.Size(150, 20)
        Me.Label20.Name = "Label20"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 4
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.RowCount = 4
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.Controls.Add(Me.LblPordonde, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.TxtSearch, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Button5, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.LblContribuyente, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.LblIdentifica, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.LblJuridico, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.LblEmail, 2, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.TxtTelV, 3, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.TxtDirv, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblvendId, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lbllimitarprecio, 2, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lbltr, 3, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblmensaje, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.lblidcl, 1, 3)
        Me.TableLayoutPanel6.AutoScroll = True
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(8, 196)
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(656, 126)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'LblPordonde
        '
        Me.LblPordonde.Size = New System.Drawing.Size(150, 20)
        Me.LblPordonde.Name = "LblPordonde"
        '
        'TxtSearch
        '
        Me.TxtSearch.Size = New System.Drawing.Size(150, 20)
        Me.TxtSearch.Name = "TxtSearch"
        '
        'Button5
        '
        Me.Button5.Size = New System.Drawing.Size(150, 26)
        Me.Button5.Name = "Button5"
        Me.Button5.Text = "Seleccionar Cliente"
        '
        'LblContribuyente
        '
        Me.LblContribuyente.Size = New System.Drawing.Size(150, 20)
        Me.LblContribuyente.Name = "LblContribuyente"
        Me.LblContribuyente.Text = "0"
        '
        'LblIdentifica
        '
        Me.LblIdentifica.Size = New System.Drawing.Size(150, 20)
        Me.LblIdentifica.Name = "LblIdentifica"
        Me.LblIdentifica.Text = "0"
        '
        'LblJuridico
        '
        Me.LblJuridico.Size = New System.Drawing.Size(150, 20)
        Me.LblJuridico.Name = "LblJuridico"
        Me.LblJuridico.Text = "0"
        '
        'LblEmail
        '
        Me.LblEmail.Size = New System.Drawing.Size(150, 20)
        Me.LblEmail.Name = "LblEmail"
        '
        'TxtTelV
        '
        Me.TxtTelV.Size = New System.Drawing.Size(150, 20)
        Me.TxtTelV.Name = "TxtTelV"
        '
        'TxtDirv
        '
        Me.TxtDirv.Size = New System.Drawing.Size(150, 20)
        Me.TxtDirv.Name = "TxtDirv"
        '
        'lblvendId
        '
        Me.lblvendId.Size = New System.Drawing.Size(150, 20)
        Me.lblvendId.Name = "lblvendId"
        Me.lblvendId.Text = "0"
        '
        'lbllimitarprecio
        '
        Me.lbllimitarprecio.Size = New System.Drawing.Size(150, 20)
        Me.lbllimitarprecio.Name = "lbllimitarprecio"
        Me.lbllimitarprecio.Text = "0"
        '
        'lbltr
        '
        Me.lbltr.Size = New System.Drawing.Size(150, 20)
        Me.lbltr.Name = "lbltr"
        '
        'lblmensaje
        '
        Me.lblmensaje.Size = New System.Drawing.Size(150, 20)
        Me.lblmensaje.Name = "lblmensaje"
        '
        'lblidcl
        '
        Me.lblidcl.Size = New System.Drawing.Size(150, 20)
        Me.lblidcl.Name = "lblidcl"
        Me.lblidcl.Text = "0"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LblDaysCredit)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.lblfechae)
        Me.Panel2.Controls.Add(Me.lblconsigna)
        Me.Panel2.Controls.Add(Me.lblfechavence)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.lblultimafecha)
        Me.Panel2.Controls.Add(Me.lblafav1)
        Me.Panel2.Controls.Add(Me.lblfechabloq)
        Me.Panel2.Controls.Add(Me.lblafav2)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.lblafav3)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.lblafavorB)
        Me.Panel2.Controls.Add(Me.lbldeuda1)
        Me.Panel2.Controls.Add(Me.lbllimite)
        Me.Panel2.Controls.Add(Me.lblafavorC)
        Me.Panel2.Controls.Add(Me.lblafavorA)
        Me.Panel2.Controls.Add(Me.lblpayprev)
        Me.Panel2.Controls.Add(Me.lblmonedaNTE)
        Me.Panel2.Controls.Add(Me.lbldesc1)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Controls.Add(Me.lblsub)
        Me.Panel2.Controls.Add(Me.lblrper)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.lblrecar)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.lbliva)
        Me.Panel2.Controls.Add(Me.lblprd)
        Me.Panel2.AutoScroll = True
        Me.Panel2.Location = New System.Drawing.Point(8, 1272)
        Me.Panel2.Size = New System.Drawing.Size(656, 238)
        Me.Panel2.Name = "Panel2"
        '
        'LblDaysCredit
        '
        Me.LblDaysCredit.Location = New System.Drawing.Point(8, 6)
        Me.LblDaysCredit.Size = New System.Drawing.Size(150, 20)
        Me.LblDaysCredit.Name = "LblDaysCredit"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(168, 6)
        Me.Label10.Size = New System.Drawing.Size(150, 20)
        Me.Label10.Name = "Label10"
        '
        'lblfechae
        '
        Me.lblfechae.Location = New System.Drawing.Point(328, 6)
        Me.lblfechae.Size = New System.Drawing.Size(150, 20)
        Me.lblfechae.Name = "lblfechae"
        '
        'lblconsigna
        '
        Me.lblconsigna.Location = New System.Drawing.Point(488, 6)
        Me.lblconsigna.Size = New System.Drawing.Size(150, 20)
        Me.lblconsigna.Name = "lblconsigna"
        Me.lblconsigna.Text = "0"
        '
        'lblfechavence
        '
        Me.lblfechavence.Location = New System.Drawing.Point(8, 34)
        Me.lblfechavence.Size = New System.Drawing.Size(150, 20)
        Me.lblfechavence.Name = "lblfechavence"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(168, 34)
        Me.Label12.Size = New System.Drawing.Size(150, 20)
        Me.Label12.Name = "Label12"
        '
        'lblultimafecha
        '
        Me.lblultimafecha.Location = New System.Drawing.Point(328, 34)
        Me.lblultimafecha.Size = New System.Drawing.Size(150, 20)
        Me.lblultimafecha.Name = "lblultimafecha"
        '
        'lblafav1
        '
        Me.lblafav1.Location = New System.Drawing.Point(488, 34)
        Me.lblafav1.Size = New System.Drawing.Size(150, 20)
        Me.lblafav1.Name = "lblafav1"
        '
        'lblfechabloq
        '
        Me.lblfechabloq.Location = New System.Drawing.Point(8, 62)
        Me.lblfechabloq.Size = New System.Drawing.Size(150, 20)
        Me.lblfechabloq.Name = "lblfechabloq"
        '
        'lblafav2
        '
        Me.lblafav2.Location = New System.Drawing.Point(168, 62)
        Me.lblafav2.Size = New System.Drawing.Size(150, 20)
        Me.lblafav2.Name = "lblafav2"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(328, 62)
        Me.Label15.Size = New System.Drawing.Size(150, 20)
        Me.Label15.Name = "Label15"
        '
        'lblafav3
        '
        Me.lblafav3.Location = New System.Drawing.Point(488, 62)
        Me.lblafav3.Size = New System.Drawing.Size(150, 20)
        Me.lblafav3.Name = "lblafav3"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 90)
        Me.Label16.Size = New System.Drawing.Size(150, 20)
        Me.Label16.Name = "Label16"
        '
        'lblafavorB
        '
        Me.lblafavorB.Location = New System.Drawing.Point(168, 90)
        Me.lblafavorB.Size = New System.Drawing.Size(150, 20)
        Me.lblafavorB.Name = "lblafavorB"
        Me.lblafavorB.Text = "0"
        '
        'lbldeuda1
        '
        Me.lbldeuda1.Location = New System.Drawing.Point(328, 90)
        Me.lbldeuda1.Size = New System.Drawing.Size(150, 20)
        Me.lbldeuda1.Name = "lbldeuda1"
        Me.lbldeuda1.Text = "0"
        '
        'lbllimite
        '
        Me.lbllimite.Location = New System.Drawing.Point(488, 90)
        Me.lbllimite.Size = New System.Drawing.Size(150, 20)
        Me.lbllimite.Name = "lbllimite"
        Me.lbllimite.Text = "0"
        '
        'lblafavorC
        '
        Me.lblafavorC.Location = New System.Drawing.Point(8, 118)
        Me.lblafavorC.Size = New System.Drawing.Size(150, 20)
        Me.lblafavorC.Name = "lblafavorC"
        Me.lblafavorC.Text = "0"
        '
        'lblafavorA
        '
        Me.lblafavorA.Location = New System.Drawing.Point(168, 118)
        Me.lblafavorA.Size = New System.Drawing.Size(150, 20)
        Me.lblafavorA.Name = "lblafavorA"
        Me.lblafavorA.Text = "0"
        '
        'lblpayprev
        '
        Me.lblpayprev.Location = New System.Drawing.Point(328, 118)
        Me.lblpayprev.Size = New System.Drawing.Size(150, 20)
        Me.lblpayprev.Name = "lblpayprev"
        '
        'lblmonedaNTE
        '
        Me.lblmonedaNTE.Location = New System.Drawing.Point(488, 118)
        Me.lblmonedaNTE.Size = New System.Drawing.Size(150, 20)
        Me.lblmonedaNTE.Name = "lblmonedaNTE"
        '
        'lbldesc1
        '
        Me.lbldesc1.Location = New System.Drawing.Point(8, 146)
        Me.lbldesc1.Size = New System.Drawing.Size(150, 20)
        Me.lbldesc1.Name = "lbldesc1"
        Me.lbldesc1.Text = "0"
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(168, 146)
        Me.Label39.Size = New System.Drawing.Size(150, 20)
        Me.Label39.Name = "Label39"
        '
        'lblsub
        '
        Me.lblsub.Location = New System.Drawing.Point(328, 146)
        Me.lblsub.Size = New System.Drawing.Size(150, 20)
        Me.lblsub.Name = "lblsub"
        Me.lblsub.Text = "0"
        '
        'lblrper
        '
        Me.lblrper.Location = New System.Drawing.Point(488, 146)
        Me.lblrper.Size = New System.Drawing.Size(150, 20)
        Me.lblrper.Name = "lblrper"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 174)
        Me.Label2.Size = New System.Drawing.Size(150, 20)
        Me.Label2.Name = "Label2"
        '
        'lblrecar
        '
        Me.lblrecar.Location = New System.Drawing.Point(168, 174)
        Me.lblrecar.Size = New System.Drawing.Size(150, 20)
        Me.lblrecar.Name = "lblrecar"
        Me.lblrecar.Text = "0"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(328, 174)
        Me.Label29.Size = New System.Drawing.Size(150, 20)
        Me.Label29.Name = "Label29"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(488, 174)
        Me.Label30.Size = New System.Drawing.Size(150, 20)
        Me.Label30.Name = "Label30"
        '
        'lbliva
        '
        Me.lbliva.Location = New System.Drawing.Point(8, 202)
        Me.lbliva.Size = New System.Drawing.Size(150, 20)
        Me.lbliva.Name = "lbliva"
        '
        'lblprd
        '
        Me.lblprd.Location = New System.Drawing.Point(168, 202)
        Me.lblprd.Size = New System.Drawing.Size(150, 20)
        Me.lblprd.Name = "lblprd"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.pipropinas)
        Me.Panel6.Controls.Add(Me.Button2)
        Me.Panel6.AutoScroll = True
        Me.Panel6.Location = New System.Drawing.Point(8, 1516)
        Me.Panel6.Size = New System.Drawing.Size(656, 60)
        Me.Panel6.Name = "Panel6"
        '
        'pipropinas
        '
        Me.pipropinas.Location = New System.Drawing.Point(8, 6)
        Me.pipropinas.Size = New System.Drawing.Size(150, 60)
        Me.pipropinas.Name = "pipropinas"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(168, 6)
        Me.Button2.Size = New System.Drawing.Size(150, 26)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Sumar Pagos"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.BtnVuelto)
        Me.Panel7.Controls.Add(Me.piVuelto)
        Me.Panel7.AutoScroll = True
        Me.Panel7.Location = New System.Drawing.Point(8, 1582)
        Me.Panel7.Size = New System.Drawing.Size(656, 60)
        Me.Panel7.Name = "Panel7"
        '
        'BtnVuelto
        '
        Me.BtnVuelto.Location = New System.Drawing.Point(8, 6)
        Me.BtnVuelto.Size = New System.Drawing.Size(150, 26)
        Me.BtnVuelto.Name = "BtnVuelto"
        Me.BtnVuelto.Text = "Vuelto"
        '
        'piVuelto
        '
        Me.piVuelto.Location = New System.Drawing.Point(168, 6)
        Me.piVuelto.Size = New System.Drawing.Size(150, 60)
        Me.piVuelto.Name = "piVuelto"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 4
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.RowCount = 3
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.Controls.Add(Me.Button9, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.LblFinal, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.LblStatus, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Lblespecial, 3, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.lblinternacional, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.LblFalta, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.LblPagado, 2, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.LblPedidoE, 3, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.LblPredefinirPagos, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Btndeletepay, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.LblSaldoExplica, 2, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.lblSaldoDispo, 3, 2)
        Me.TableLayoutPanel7.AutoScroll = True
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(8, 838)
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(656, 98)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'Button9
        '
        Me.Button9.Size = New System.Drawing.Size(150, 26)
        Me.Button9.Name = "Button9"
        Me.Button9.Text = "Orden de Entrega"
        '
        'LblFinal
        '
        Me.LblFinal.Size = New System.Drawing.Size(150, 20)
        Me.LblFinal.Name = "LblFinal"
        Me.LblFinal.Text = "0"
        '
        'LblStatus
        '
        Me.LblStatus.Size = New System.Drawing.Size(150, 20)
        Me.LblStatus.Name = "LblStatus"
        '
        'Lblespecial
        '
        Me.Lblespecial.Size = New System.Drawing.Size(150, 20)
        Me.Lblespecial.Name = "Lblespecial"
        '
        'lblinternacional
        '
        Me.lblinternacional.Size = New System.Drawing.Size(150, 20)
        Me.lblinternacional.Name = "lblinternacional"
        '
        'LblFalta
        '
        Me.LblFalta.Size = New System.Drawing.Size(150, 20)
        Me.LblFalta.Name = "LblFalta"
        Me.LblFalta.Text = "0"
        '
        'LblPagado
        '
        Me.LblPagado.Size = New System.Drawing.Size(150, 20)
        Me.LblPagado.Name = "LblPagado"
        Me.LblPagado.Text = "0"
        '
        'LblPedidoE
        '
        Me.LblPedidoE.Size = New System.Drawing.Size(150, 20)
        Me.LblPedidoE.Name = "LblPedidoE"
        '
        'LblPredefinirPagos
        '
        Me.LblPredefinirPagos.Size = New System.Drawing.Size(150, 20)
        Me.LblPredefinirPagos.Name = "LblPredefinirPagos"
        '
        'Btndeletepay
        '
        Me.Btndeletepay.Size = New System.Drawing.Size(150, 26)
        Me.Btndeletepay.Name = "Btndeletepay"
        Me.Btndeletepay.Text = "Eliminar Pago"
        '
        'LblSaldoExplica
        '
        Me.LblSaldoExplica.Size = New System.Drawing.Size(150, 20)
        Me.LblSaldoExplica.Name = "LblSaldoExplica"
        '
        'lblSaldoDispo
        '
        Me.lblSaldoDispo.Size = New System.Drawing.Size(150, 20)
        Me.lblSaldoDispo.Name = "lblSaldoDispo"
        Me.lblSaldoDispo.Text = "0"
        '
        'Plock
        '
        Me.Plock.Controls.Add(Me.lbllinka)
        Me.Plock.Controls.Add(Me.LblDctoEDIV)
        Me.Plock.Controls.Add(Me.LblRecargoEDIV)
        Me.Plock.Controls.Add(Me.LblCambioEDIV)
        Me.Plock.Controls.Add(Me.LblPropinaEDIV)
        Me.Plock.Controls.Add(Me.lblpgo)
        Me.Plock.Controls.Add(Me.Button8)
        Me.Plock.Controls.Add(Me.BtnAfavorCliente)
        Me.Plock.AutoScroll = True
        Me.Plock.Location = New System.Drawing.Point(8, 1648)
        Me.Plock.Size = New System.Drawing.Size(656, 98)
        Me.Plock.Name = "Plock"
        '
        'lbllinka
        '
        Me.lbllinka.Location = New System.Drawing.Point(8, 6)
        Me.lbllinka.Size = New System.Drawing.Size(150, 20)
        Me.lbllinka.Name = "lbllinka"
        '
        'LblDctoEDIV
        '
        Me.LblDctoEDIV.Location = New System.Drawing.Point(168, 6)
        Me.LblDctoEDIV.Size = New System.Drawing.Size(150, 20)
        Me.LblDctoEDIV.Name = "LblDctoEDIV"
        '
        'LblRecargoEDIV
        '
        Me.LblRecargoEDIV.Location = New System.Drawing.Point(328, 6)
        Me.LblRecargoEDIV.Size = New System.Drawing.Size(150, 20)
        Me.LblRecargoEDIV.Name = "LblRecargoEDIV"
        '
        'LblCambioEDIV
        '
        Me.LblCambioEDIV.Location = New System.Drawing.Point(488, 6)
        Me.LblCambioEDIV.Size = New System.Drawing.Size(150, 20)
        Me.LblCambioEDIV.Name = "LblCambioEDIV"
        '
        'LblPropinaEDIV
        '
        Me.LblPropinaEDIV.Location = New System.Drawing.Point(8, 34)
        Me.LblPropinaEDIV.Size = New System.Drawing.Size(150, 20)
        Me.LblPropinaEDIV.Name = "LblPropinaEDIV"
        '
        'lblpgo
        '
        Me.lblpgo.Location = New System.Drawing.Point(168, 34)
        Me.lblpgo.Size = New System.Drawing.Size(150, 20)
        Me.lblpgo.Name = "lblpgo"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(328, 34)
        Me.Button8.Size = New System.Drawing.Size(150, 26)
        Me.Button8.Name = "Button8"
        Me.Button8.Text = "Teclado"
        '
        'LblNcliente
        '
        Me.LblNcliente.Size = New System.Drawing.Size(150, 20)
        Me.LblNcliente.Name = "LblNcliente"
        '
        'BtnAfavorCliente
        '
        Me.BtnAfavorCliente.Location = New System.Drawing.Point(8, 62)
        Me.BtnAfavorCliente.Size = New System.Drawing.Size(150, 26)
        Me.BtnAfavorCliente.Name = "BtnAfavorCliente"
        Me.BtnAfavorCliente.Text = "Saldo a Favor"
        '
        'OpcionesDeBusquedaDeClienteToolStripMenuItem
        '
        Me.OpcionesDeBusquedaDeClienteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PorRIFToolStripMenuItem, Me.PorMembresíaToolStripMenuItem})
        Me.OpcionesDeBusquedaDeClienteToolStripMenuItem.Name = "OpcionesDeBusquedaDeClienteToolStripMenuItem"
        Me.OpcionesDeBusquedaDeClienteToolStripMenuItem.Text = "Opciones De Busqueda De Cliente"
        '
        'PorRIFToolStripMenuItem
        '
        Me.PorRIFToolStripMenuItem.Name = "PorRIFToolStripMenuItem"
        Me.PorRIFToolStripMenuItem.Text = "Por RIF"
        '
        'PorMembresíaToolStripMenuItem
        '
        Me.PorMembresíaToolStripMenuItem.Name = "PorMembresíaToolStripMenuItem"
        Me.PorMembresíaToolStripMenuItem.Text = "Por Membresía"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.RowCount = 0
        Me.TableLayoutPanel4.AutoScroll = True
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(8, 1752)
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'tbltitle
        '
        Me.tbltitle.ColumnCount = 4
        Me.tbltitle.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tbltitle.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tbltitle.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tbltitle.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tbltitle.RowCount = 2
        Me.tbltitle.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tbltitle.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tbltitle.Controls.Add(Me.LblRifTitulo, 0, 0)
        Me.tbltitle.Controls.Add(Me.TxtRif, 1, 0)
        Me.tbltitle.Controls.Add(Me.Label3, 2, 0)
        Me.tbltitle.Controls.Add(Me.LblNcliente, 3, 0)
        Me.tbltitle.Controls.Add(Me.LblIdMembresia, 0, 1)
        Me.tbltitle.Controls.Add(Me.LblLineaSaldoaFavor, 1, 1)
        Me.tbltitle.Controls.Add(Me.LblNombreTerceros, 2, 1)
        Me.tbltitle.Controls.Add(Me.LblRifTerceros, 3, 1)
        Me.tbltitle.AutoScroll = True
        Me.tbltitle.Location = New System.Drawing.Point(8, 328)
        Me.tbltitle.Size = New System.Drawing.Size(656, 70)
        Me.tbltitle.Name = "tbltitle"
        '
        'Label3
        '
        Me.Label3.Size = New System.Drawing.Size(48, 20)
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Cliente"
        '
        'LblRifTitulo
        '
        Me.LblRifTitulo.Size = New System.Drawing.Size(30, 20)
        Me.LblRifTitulo.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.LblRifTitulo.Name = "LblRifTitulo"
        Me.LblRifTitulo.Text = "RIF"
        '
        'LblIdMembresia
        '
        Me.LblIdMembresia.Size = New System.Drawing.Size(150, 20)
        Me.LblIdMembresia.Name = "LblIdMembresia"
        Me.LblIdMembresia.Text = "0"
        '
        'LblLineaSaldoaFavor
        '
        Me.LblLineaSaldoaFavor.Size = New System.Drawing.Size(150, 20)
        Me.LblLineaSaldoaFavor.Name = "LblLineaSaldoaFavor"
        '
        'PnlIGTF
        '
        Me.PnlIGTF.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LblIgtfMUestra, Me.ToolStripButton6, Me.piIgtf, Me.lbltotigtf, Me.FacturarPorToolStripMenuItem, Me.MetodoPrincipalToolStripMenuItem, Me.MetodoSecundarioToolStripMenuItem})
        Me.PnlIGTF.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlIGTF.Name = "PnlIGTF"
        '
        'LblIgtfMUestra
        '
        Me.LblIgtfMUestra.Name = "LblIgtfMUestra"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IGTFSobreElMontoTotalToolStripMenuItem, Me.SobrePagoDeterminadoToolStripMenuItem})
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Text = "IGTF"
        '
        'IGTFSobreElMontoTotalToolStripMenuItem
        '
        Me.IGTFSobreElMontoTotalToolStripMenuItem.Name = "IGTFSobreElMontoTotalToolStripMenuItem"
        Me.IGTFSobreElMontoTotalToolStripMenuItem.Text = "IGTF sobre el Monto Total"
        '
        'SobrePagoDeterminadoToolStripMenuItem
        '
        Me.SobrePagoDeterminadoToolStripMenuItem.Name = "SobrePagoDeterminadoToolStripMenuItem"
        Me.SobrePagoDeterminadoToolStripMenuItem.Text = "Sobre Pago Determinado"
        '
        'piIgtf
        '
        Me.piIgtf.Name = "piIgtf"
        Me.piIgtf.Text = ""
        '
        'lbltotigtf
        '
        Me.lbltotigtf.Name = "lbltotigtf"
        Me.lbltotigtf.Text = "0"
        '
        'FacturarPorToolStripMenuItem
        '
        Me.FacturarPorToolStripMenuItem.Name = "FacturarPorToolStripMenuItem"
        Me.FacturarPorToolStripMenuItem.Text = "Facturar Por"
        '
        'MetodoPrincipalToolStripMenuItem
        '
        Me.MetodoPrincipalToolStripMenuItem.Name = "MetodoPrincipalToolStripMenuItem"
        Me.MetodoPrincipalToolStripMenuItem.Text = "Metodo Principal"
        '
        'MetodoSecundarioToolStripMenuItem
        '
        Me.MetodoSecundarioToolStripMenuItem.Name = "MetodoSecundarioToolStripMenuItem"
        Me.MetodoSecundarioToolStripMenuItem.Text = "Metodo Secundario"
        '
        'TxtRif
        '
        Me.TxtRif.Size = New System.Drawing.Size(150, 20)
        Me.TxtRif.Name = "TxtRif"
        '
        'LblNombreTerceros
        '
        Me.LblNombreTerceros.Size = New System.Drawing.Size(150, 20)
        Me.LblNombreTerceros.Name = "LblNombreTerceros"
        '
        'LblRifTerceros
        '
        Me.LblRifTerceros.Size = New System.Drawing.Size(150, 20)
        Me.LblRifTerceros.Name = "LblRifTerceros"
        '
        'PagoNew
        '
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(732, 940)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblextradatos)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.chkremota)
        Me.Controls.Add(Me.lblagente)
        Me.Controls.Add(Me.cmbcontrol)
        Me.Controls.Add(Me.linksucur)
        Me.Controls.Add(Me.lblidvende)
        Me.Controls.Add(Me.lbldespacho)
        Me.Controls.Add(Me.lblsiniva)
        Me.Controls.Add(Me.chkguia)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.cmbbulto)
        Me.Controls.Add(Me.cmbvende)
        Me.Controls.Add(Me.txtotrosmsg)
        Me.Controls.Add(Me.cmbtramsporte)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.LblControlTitulo)
        Me.Controls.Add(Me.lbltipodevenTa)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.TableLayoutPanel5)
        Me.Controls.Add(Me.Tbltop)
        Me.Controls.Add(Me.TableLayoutPanel8)
        Me.Controls.Add(Me.TableLayoutPanel6)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.TableLayoutPanel7)
        Me.Controls.Add(Me.Plock)
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Controls.Add(Me.tbltitle)
        Me.Controls.Add(Me.PnlIGTF)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "PagoNew"
        Me.Text = "Procesar Venta"

    End Sub

End Class
