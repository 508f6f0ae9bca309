Partial Class iServicios
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.txtprecio2 = New System.Windows.Forms.TextBox()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtprecio3 = New System.Windows.Forms.TextBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.txtprecio4 = New System.Windows.Forms.TextBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtpr1 = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtpr2 = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.txtpr3 = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.txtpr4 = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.lblpreciop1 = New System.Windows.Forms.Label()
        Me.lblpreciop2 = New System.Windows.Forms.Label()
        Me.txteiva1 = New System.Windows.Forms.Label()
        Me.lblpreciop3 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lblpreciop4 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbiva = New System.Windows.Forms.ComboBox()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtmaxcomis = New System.Windows.Forms.TextBox()
        Me.txtmaxdesc = New System.Windows.Forms.TextBox()
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.AvanzadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AfectanATodoElInventarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblpciva = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lnldicelo = New System.Windows.Forms.Label()
        Me.Label41 = New Label()
        Me.Label79 = New Label()
        Me.Label78 = New Label()
        Me.lblcostosalidas = New Label()
        Me.lblprosalida = New Label()
        Me.lblsalidas = New Label()
        Me.lblcostorealvendido = New Label()
        Me.lblpromedcost = New Label()
        Me.Label2 = New Label()
        Me.Label16 = New Label()
        Me.lblhoyentra = New Label()
        Me.Label24 = New Label()
        Me.Label25 = New Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarPorListadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EdiciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarYAgregarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarCódigoDeProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.button2 = New System.Windows.Forms.ToolStripButton()
        Me.btnrevisar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdsalvar = New System.Windows.Forms.ToolStripButton()
        Me.cmdcancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.btninicia = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtgarantia = New System.Windows.Forms.TextBox()
        Me.txtextras = New System.Windows.Forms.TextBox()
        Me.txtdescribe = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.lblutimafecha = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtcode = New System.Windows.Forms.TextBox()
        Me.CancelarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuardarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DuplicarImagenDeProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtdepartamento = New System.Windows.Forms.TextBox()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.chkcomifull = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtprecio1 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblhoytotal = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lblhoysale = New System.Windows.Forms.Label()
        Me.lblhoyentratotal = New System.Windows.Forms.Label()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.lblcostohistoric = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.lblcostofullMain = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.lblbcambio = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.lblCostoOtrMoney = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.lblpcosto1 = New System.Windows.Forms.Label()
        Me.lblcfor = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.lblenfact = New System.Windows.Forms.Label()
        Me.txtprcosto2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblprcosto2 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtprcosto1 = New System.Windows.Forms.TextBox()
        Me.lblprcosto1 = New System.Windows.Forms.Label()
        Me.txtcostfact = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbmonedappal = New System.Windows.Forms.ComboBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.cmdnuevoaparta = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Ultimos10MovimientosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MesActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MesAnteriorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AñoActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AñoAnteriorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlprt1 = New System.Windows.Forms.ToolStripButton()
        Me.tlexport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblquebusca = New System.Windows.Forms.ToolStripLabel()
        Me.dbhistoric = New System.Windows.Forms.DataGridView()
        Me.AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblvtasalocal = New System.Windows.Forms.Label()
        Me.chkKeepThird = New System.Windows.Forms.CheckBox()
        Me.frmThird = New System.Windows.Forms.GroupBox()
        Me.lblidTerceros = New System.Windows.Forms.Label()
        Me.cmdthirt = New System.Windows.Forms.Button()
        Me.lblnameCustomer = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        '
        'txtprecio2
        '
        Me.txtprecio2.Location = New System.Drawing.Point(150, 316)
        Me.txtprecio2.Size = New System.Drawing.Size(100, 20)
        Me.txtprecio2.Name = "txtprecio2"
        Me.txtprecio2.ReadOnly = True
        Me.txtprecio2.Text = "0"
        '
        'Label110
        '
        Me.Label110.Location = New System.Drawing.Point(150, 268)
        Me.Label110.Size = New System.Drawing.Size(144, 20)
        Me.Label110.Name = "Label110"
        Me.Label110.Text = "Precio de Venta"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(8, 319)
        Me.Label29.Size = New System.Drawing.Size(140, 20)
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "Precio 2"
        '
        'txtprecio3
        '
        Me.txtprecio3.Location = New System.Drawing.Point(150, 342)
        Me.txtprecio3.Size = New System.Drawing.Size(100, 20)
        Me.txtprecio3.Name = "txtprecio3"
        Me.txtprecio3.ReadOnly = True
        Me.txtprecio3.Text = "0"
        '
        'Label108
        '
        Me.Label108.Location = New System.Drawing.Point(310, 268)
        Me.Label108.Size = New System.Drawing.Size(144, 20)
        Me.Label108.Name = "Label108"
        Me.Label108.Text = "Precio al Cambio"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 345)
        Me.Label30.Size = New System.Drawing.Size(140, 20)
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "Precio 3"
        '
        'Label107
        '
        Me.Label107.Location = New System.Drawing.Point(570, 268)
        Me.Label107.Size = New System.Drawing.Size(80, 20)
        Me.Label107.Name = "Label107"
        Me.Label107.Text = "% Impuesto"
        '
        'txtprecio4
        '
        Me.txtprecio4.Location = New System.Drawing.Point(150, 368)
        Me.txtprecio4.Size = New System.Drawing.Size(100, 20)
        Me.txtprecio4.Name = "txtprecio4"
        Me.txtprecio4.ReadOnly = True
        Me.txtprecio4.Text = "0"
        '
        'Label106
        '
        Me.Label106.Location = New System.Drawing.Point(470, 268)
        Me.Label106.Size = New System.Drawing.Size(84, 20)
        Me.Label106.Name = "Label106"
        Me.Label106.Text = "% Ganancia"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(8, 371)
        Me.Label31.Size = New System.Drawing.Size(140, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "Precio 4"
        '
        'txtpr1
        '
        Me.txtpr1.Location = New System.Drawing.Point(470, 290)
        Me.txtpr1.Size = New System.Drawing.Size(60, 20)
        Me.txtpr1.Name = "txtpr1"
        Me.txtpr1.ReadOnly = True
        Me.txtpr1.Text = "0"
        '
        'Label73
        '
        Me.Label73.Location = New System.Drawing.Point(254, 293)
        Me.Label73.Size = New System.Drawing.Size(40, 20)
        Me.Label73.Name = "Label73"
        Me.Label73.Text = "Pr:"
        '
        'txtpr2
        '
        Me.txtpr2.Location = New System.Drawing.Point(470, 316)
        Me.txtpr2.Size = New System.Drawing.Size(60, 20)
        Me.txtpr2.Name = "txtpr2"
        Me.txtpr2.ReadOnly = True
        Me.txtpr2.Text = "0"
        '
        'Label75
        '
        Me.Label75.Location = New System.Drawing.Point(254, 319)
        Me.Label75.Size = New System.Drawing.Size(40, 20)
        Me.Label75.Name = "Label75"
        Me.Label75.Text = "Pr:"
        '
        'txtpr3
        '
        Me.txtpr3.Location = New System.Drawing.Point(470, 342)
        Me.txtpr3.Size = New System.Drawing.Size(60, 20)
        Me.txtpr3.Name = "txtpr3"
        Me.txtpr3.ReadOnly = True
        Me.txtpr3.Text = "0"
        '
        'Label76
        '
        Me.Label76.Location = New System.Drawing.Point(254, 345)
        Me.Label76.Size = New System.Drawing.Size(40, 20)
        Me.Label76.Name = "Label76"
        Me.Label76.Text = "Pr:"
        '
        'txtpr4
        '
        Me.txtpr4.Location = New System.Drawing.Point(470, 368)
        Me.txtpr4.Size = New System.Drawing.Size(60, 20)
        Me.txtpr4.Name = "txtpr4"
        Me.txtpr4.ReadOnly = True
        Me.txtpr4.Text = "0"
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(254, 371)
        Me.Label83.Size = New System.Drawing.Size(40, 20)
        Me.Label83.Name = "Label83"
        Me.Label83.Text = "Pr:"
        '
        'lblpreciop1
        '
        Me.lblpreciop1.Location = New System.Drawing.Point(310, 293)
        Me.lblpreciop1.Size = New System.Drawing.Size(100, 20)
        Me.lblpreciop1.Name = "lblpreciop1"
        Me.lblpreciop1.Text = "0"
        '
        'lblpreciop2
        '
        Me.lblpreciop2.Location = New System.Drawing.Point(310, 319)
        Me.lblpreciop2.Size = New System.Drawing.Size(100, 20)
        Me.lblpreciop2.Name = "lblpreciop2"
        Me.lblpreciop2.Text = "0"
        '
        'txteiva1
        '
        Me.txteiva1.Location = New System.Drawing.Point(570, 293)
        Me.txteiva1.Size = New System.Drawing.Size(60, 20)
        Me.txteiva1.Name = "txteiva1"
        Me.txteiva1.Text = "0"
        '
        'lblpreciop3
        '
        Me.lblpreciop3.Location = New System.Drawing.Point(310, 345)
        Me.lblpreciop3.Size = New System.Drawing.Size(100, 20)
        Me.lblpreciop3.Name = "lblpreciop3"
        Me.lblpreciop3.Text = "0"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(660, 320)
        Me.Label35.Size = New System.Drawing.Size(324, 46)
        Me.Label35.Name = "Label35"
        '
        'lblpreciop4
        '
        Me.lblpreciop4.Location = New System.Drawing.Point(310, 371)
        Me.lblpreciop4.Size = New System.Drawing.Size(100, 20)
        Me.lblpreciop4.Name = "lblpreciop4"
        Me.lblpreciop4.Text = "0"
        '
        'Label97
        '
        Me.Label97.Location = New System.Drawing.Point(414, 371)
        Me.Label97.Size = New System.Drawing.Size(40, 20)
        Me.Label97.Name = "Label97"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(414, 345)
        Me.Label9.Size = New System.Drawing.Size(40, 20)
        Me.Label9.Name = "Label9"
        '
        'Label100
        '
        Me.Label100.Location = New System.Drawing.Point(414, 293)
        Me.Label100.Size = New System.Drawing.Size(40, 20)
        Me.Label100.Name = "Label100"
        '
        'Label99
        '
        Me.Label99.Location = New System.Drawing.Point(414, 319)
        Me.Label99.Size = New System.Drawing.Size(40, 20)
        Me.Label99.Name = "Label99"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(660, 293)
        Me.Label12.Size = New System.Drawing.Size(100, 20)
        Me.Label12.Name = "Label12"
        '
        'cmbiva
        '
        Me.cmbiva.Location = New System.Drawing.Point(762, 290)
        Me.cmbiva.Size = New System.Drawing.Size(150, 21)
        Me.cmbiva.Name = "cmbiva"
        Me.cmbiva.Enabled = False
        '
        'Label121
        '
        Me.Label121.Location = New System.Drawing.Point(8, 453)
        Me.Label121.Size = New System.Drawing.Size(140, 20)
        Me.Label121.Name = "Label121"
        Me.Label121.Text = "Comisión"
        '
        'Label120
        '
        Me.Label120.Location = New System.Drawing.Point(214, 453)
        Me.Label120.Size = New System.Drawing.Size(20, 20)
        Me.Label120.Name = "Label120"
        Me.Label120.Text = "%"
        '
        'Label119
        '
        Me.Label119.Location = New System.Drawing.Point(214, 427)
        Me.Label119.Size = New System.Drawing.Size(20, 20)
        Me.Label119.Name = "Label119"
        Me.Label119.Text = "%"
        '
        'Label117
        '
        Me.Label117.Location = New System.Drawing.Point(8, 427)
        Me.Label117.Size = New System.Drawing.Size(140, 20)
        Me.Label117.Name = "Label117"
        Me.Label117.Text = "Descuento Máximo"
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(8, 400)
        Me.Label51.Size = New System.Drawing.Size(470, 18)
        Me.Label51.Name = "Label51"
        Me.Label51.Text = "Descuento y Comisión"
        '
        'txtmaxcomis
        '
        Me.txtmaxcomis.Location = New System.Drawing.Point(150, 450)
        Me.txtmaxcomis.Size = New System.Drawing.Size(60, 20)
        Me.txtmaxcomis.Name = "txtmaxcomis"
        Me.txtmaxcomis.ReadOnly = True
        Me.txtmaxcomis.Text = "0"
        '
        'txtmaxdesc
        '
        Me.txtmaxdesc.Location = New System.Drawing.Point(150, 424)
        Me.txtmaxdesc.Size = New System.Drawing.Size(60, 20)
        Me.txtmaxdesc.Name = "txtmaxdesc"
        Me.txtmaxdesc.ReadOnly = True
        Me.txtmaxdesc.Text = "0"
        '
        'AvanzadosToolStripMenuItem
        '
        Me.AvanzadosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AfectanATodoElInventarioToolStripMenuItem})
        Me.AvanzadosToolStripMenuItem.Name = "AvanzadosToolStripMenuItem"
        Me.AvanzadosToolStripMenuItem.Text = "Avanzados"
        '
        'AfectanATodoElInventarioToolStripMenuItem
        '
        Me.AfectanATodoElInventarioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem})
        Me.AfectanATodoElInventarioToolStripMenuItem.Name = "AfectanATodoElInventarioToolStripMenuItem"
        Me.AfectanATodoElInventarioToolStripMenuItem.Text = "Afectan a Todo el Inventario"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "Imprimir Listado de Servicios"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Text = "Exportar Listado de Servicios"
        '
        'Label17
        '
        Me.Label17.Size = New System.Drawing.Size(200, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Cantidad de Salidas"
        '
        'Label18
        '
        Me.Label18.Size = New System.Drawing.Size(200, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Precio Promedio de Venta"
        '
        'Label19
        '
        Me.Label19.Size = New System.Drawing.Size(200, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Costo Promedio de Venta"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 11)
        Me.Label20.Size = New System.Drawing.Size(160, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Salidas de Hoy"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(328, 11)
        Me.Label21.Size = New System.Drawing.Size(160, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Total Salidas de Hoy"
        '
        'lblpciva
        '
        Me.lblpciva.Location = New System.Drawing.Point(8, 246)
        Me.lblpciva.Size = New System.Drawing.Size(300, 20)
        Me.lblpciva.Name = "lblpciva"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 37)
        Me.Label22.Size = New System.Drawing.Size(160, 20)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Entradas de Hoy"
        '
        'lnldicelo
        '
        Me.lnldicelo.Location = New System.Drawing.Point(320, 246)
        Me.lnldicelo.Size = New System.Drawing.Size(460, 20)
        Me.lnldicelo.Name = "lnldicelo"
        Me.lnldicelo.Visible = False
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(534, 293)
        Me.Label41.Size = New System.Drawing.Size(20, 20)
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "%"
        '
        'Label79
        '
        Me.Label79.Size = New System.Drawing.Size(200, 20)
        Me.Label79.Name = "Label79"
        '
        'Label78
        '
        Me.Label78.Location = New System.Drawing.Point(534, 319)
        Me.Label78.Size = New System.Drawing.Size(20, 20)
        Me.Label78.Name = "Label78"
        Me.Label78.Text = "%"
        '
        'lblcostosalidas
        '
        Me.lblcostosalidas.Size = New System.Drawing.Size(140, 20)
        Me.lblcostosalidas.Name = "lblcostosalidas"
        Me.lblcostosalidas.Text = "0"
        '
        'lblprosalida
        '
        Me.lblprosalida.Size = New System.Drawing.Size(140, 20)
        Me.lblprosalida.Name = "lblprosalida"
        Me.lblprosalida.Text = "0"
        '
        'lblsalidas
        '
        Me.lblsalidas.Size = New System.Drawing.Size(140, 20)
        Me.lblsalidas.Name = "lblsalidas"
        Me.lblsalidas.Text = "0"
        '
        'lblcostorealvendido
        '
        Me.lblcostorealvendido.Size = New System.Drawing.Size(140, 20)
        Me.lblcostorealvendido.Name = "lblcostorealvendido"
        Me.lblcostorealvendido.Text = "0"
        '
        'lblpromedcost
        '
        Me.lblpromedcost.Size = New System.Drawing.Size(140, 20)
        Me.lblpromedcost.Name = "lblpromedcost"
        Me.lblpromedcost.Text = "0"
        '
        'Label2
        '
        Me.Label2.Size = New System.Drawing.Size(200, 20)
        Me.Label2.Name = "Label2"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(534, 345)
        Me.Label16.Size = New System.Drawing.Size(20, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "%"
        '
        'lblhoyentra
        '
        Me.lblhoyentra.Location = New System.Drawing.Point(170, 37)
        Me.lblhoyentra.Size = New System.Drawing.Size(140, 20)
        Me.lblhoyentra.Name = "lblhoyentra"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(328, 37)
        Me.Label24.Size = New System.Drawing.Size(160, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Total Entradas de Hoy"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(254, 121)
        Me.Label25.Size = New System.Drawing.Size(40, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "%"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.EdiciónToolStripMenuItem, Me.AvanzadosToolStripMenuItem})
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuscarPorListadoToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Archivo"
        '
        'BuscarPorListadoToolStripMenuItem
        '
        Me.BuscarPorListadoToolStripMenuItem.Name = "BuscarPorListadoToolStripMenuItem"
        Me.BuscarPorListadoToolStripMenuItem.Text = "Buscar por Listado"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'EdiciónToolStripMenuItem
        '
        Me.EdiciónToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModificarYAgregarToolStripMenuItem, Me.GuardarToolStripMenuItem, Me.CancelarToolStripMenuItem, Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem, Me.DuplicarImagenDeProductoToolStripMenuItem, Me.EliminarProductoToolStripMenuItem, Me.ModificarCódigoDeProductoToolStripMenuItem})
        Me.EdiciónToolStripMenuItem.Name = "EdiciónToolStripMenuItem"
        Me.EdiciónToolStripMenuItem.Text = "Edición"
        '
        'ModificarYAgregarToolStripMenuItem
        '
        Me.ModificarYAgregarToolStripMenuItem.Name = "ModificarYAgregarToolStripMenuItem"
        Me.ModificarYAgregarToolStripMenuItem.Text = "Modificar"
        '
        'EliminarProductoToolStripMenuItem
        '
        Me.EliminarProductoToolStripMenuItem.Name = "EliminarProductoToolStripMenuItem"
        Me.EliminarProductoToolStripMenuItem.Text = "Eliminar Servicio"
        '
        'ModificarCódigoDeProductoToolStripMenuItem
        '
        Me.ModificarCódigoDeProductoToolStripMenuItem.Name = "ModificarCódigoDeProductoToolStripMenuItem"
        Me.ModificarCódigoDeProductoToolStripMenuItem.Text = "Modificar Código del Servicio"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtdepartamento, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtgarantia, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtextras, 1, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(8, 6)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(976, 56)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.AutoScroll = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.button2, Me.btnrevisar, Me.ToolStripSeparator2, Me.cmdsalvar, Me.cmdcancel, Me.ToolStripSeparator3, Me.ToolStripButton8, Me.btninicia, Me.ToolStripSeparator5, Me.ToolStripButton5, Me.ToolStripButton9, Me.ToolStripSeparator6, Me.ToolStripButton1, Me.ToolStripButton2})
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'button2
        '
        Me.button2.Name = "button2"
        Me.button2.Text = "Nuevo"
        '
        'btnrevisar
        '
        Me.btnrevisar.Name = "btnrevisar"
        Me.btnrevisar.Text = "Modificar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'cmdsalvar
        '
        Me.cmdsalvar.Name = "cmdsalvar"
        Me.cmdsalvar.Enabled = False
        Me.cmdsalvar.Text = "Salvar"
        '
        'cmdcancel
        '
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Enabled = False
        Me.cmdcancel.Text = "Cancelar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Text = "Actualizar"
        '
        'btninicia
        '
        Me.btninicia.Name = "btninicia"
        Me.btninicia.Text = "Duplicar Anterior"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "Cambiar Código"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Ayuda"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "Salir"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Controls.Add(Me.Label113)
        Me.TabPage1.Controls.Add(Me.Label90)
        Me.TabPage1.Controls.Add(Me.txtcostfact)
        Me.TabPage1.Controls.Add(Me.lblenfact)
        Me.TabPage1.Controls.Add(Me.Label94)
        Me.TabPage1.Controls.Add(Me.lblpcosto1)
        Me.TabPage1.Controls.Add(Me.lblcfor)
        Me.TabPage1.Controls.Add(Me.Label71)
        Me.TabPage1.Controls.Add(Me.cmbmonedappal)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.txtprcosto1)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.Label92)
        Me.TabPage1.Controls.Add(Me.lblprcosto1)
        Me.TabPage1.Controls.Add(Me.Label118)
        Me.TabPage1.Controls.Add(Me.Label91)
        Me.TabPage1.Controls.Add(Me.lblbcambio)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.txtprcosto2)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.lblprcosto2)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.lblvtasalocal)
        Me.TabPage1.Controls.Add(Me.Label116)
        Me.TabPage1.Controls.Add(Me.lblCostoOtrMoney)
        Me.TabPage1.Controls.Add(Me.Label57)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.lblcostofullMain)
        Me.TabPage1.Controls.Add(Me.Label112)
        Me.TabPage1.Controls.Add(Me.Label150)
        Me.TabPage1.Controls.Add(Me.lblcostohistoric)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label122)
        Me.TabPage1.Controls.Add(Me.lblpciva)
        Me.TabPage1.Controls.Add(Me.lnldicelo)
        Me.TabPage1.Controls.Add(Me.Label110)
        Me.TabPage1.Controls.Add(Me.Label108)
        Me.TabPage1.Controls.Add(Me.Label106)
        Me.TabPage1.Controls.Add(Me.Label107)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.txtprecio1)
        Me.TabPage1.Controls.Add(Me.Label73)
        Me.TabPage1.Controls.Add(Me.lblpreciop1)
        Me.TabPage1.Controls.Add(Me.Label100)
        Me.TabPage1.Controls.Add(Me.txtpr1)
        Me.TabPage1.Controls.Add(Me.Label41)
        Me.TabPage1.Controls.Add(Me.txteiva1)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.txtprecio2)
        Me.TabPage1.Controls.Add(Me.Label75)
        Me.TabPage1.Controls.Add(Me.lblpreciop2)
        Me.TabPage1.Controls.Add(Me.Label99)
        Me.TabPage1.Controls.Add(Me.txtpr2)
        Me.TabPage1.Controls.Add(Me.Label78)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.txtprecio3)
        Me.TabPage1.Controls.Add(Me.Label76)
        Me.TabPage1.Controls.Add(Me.lblpreciop3)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.txtpr3)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.txtprecio4)
        Me.TabPage1.Controls.Add(Me.Label83)
        Me.TabPage1.Controls.Add(Me.lblpreciop4)
        Me.TabPage1.Controls.Add(Me.Label97)
        Me.TabPage1.Controls.Add(Me.txtpr4)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.cmbiva)
        Me.TabPage1.Controls.Add(Me.Label35)
        Me.TabPage1.Controls.Add(Me.Label51)
        Me.TabPage1.Controls.Add(Me.Label117)
        Me.TabPage1.Controls.Add(Me.txtmaxdesc)
        Me.TabPage1.Controls.Add(Me.Label119)
        Me.TabPage1.Controls.Add(Me.Label121)
        Me.TabPage1.Controls.Add(Me.txtmaxcomis)
        Me.TabPage1.Controls.Add(Me.Label120)
        Me.TabPage1.Controls.Add(Me.chkcomifull)
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.TabPage1.Controls.Add(Me.chkKeepThird)
        Me.TabPage1.Controls.Add(Me.frmThird)
        Me.TabPage1.Size = New System.Drawing.Size(756, 510)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Text = "Datos del Servicio"
        '
        'txtgarantia
        '
        Me.txtgarantia.Size = New System.Drawing.Size(330, 20)
        Me.txtgarantia.Name = "txtgarantia"
        Me.txtgarantia.ReadOnly = True
        '
        'txtextras
        '
        Me.txtextras.Size = New System.Drawing.Size(330, 20)
        Me.txtextras.Name = "txtextras"
        Me.txtextras.ReadOnly = True
        '
        'txtdescribe
        '
        Me.txtdescribe.Location = New System.Drawing.Point(632, 8)
        Me.txtdescribe.Size = New System.Drawing.Size(356, 20)
        Me.txtdescribe.Name = "txtdescribe"
        Me.txtdescribe.ReadOnly = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TabControl2)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage2.Size = New System.Drawing.Size(756, 510)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Text = "Estadísticas y Movimientos"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.Controls.Add(Me.Label17, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblsalidas, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label79, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblcostosalidas, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label18, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblpromedcost, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblcostorealvendido, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label19, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblprosalida, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label40, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblutimafecha, 3, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(976, 66)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.AutoScroll = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Name = "TabControl2"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.lblhoysale)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.lblhoytotal)
        Me.TabPage3.Controls.Add(Me.Label22)
        Me.TabPage3.Controls.Add(Me.lblhoyentra)
        Me.TabPage3.Controls.Add(Me.Label24)
        Me.TabPage3.Controls.Add(Me.lblhoyentratotal)
        Me.TabPage3.Size = New System.Drawing.Size(732, 398)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Text = "Movimientos del Día"
        '
        'lblutimafecha
        '
        Me.lblutimafecha.Size = New System.Drawing.Size(140, 20)
        Me.lblutimafecha.Name = "lblutimafecha"
        '
        'Label40
        '
        Me.Label40.Size = New System.Drawing.Size(200, 20)
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "Último Movimiento"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txtsearch)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txtcode)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txtdescribe)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Size = New System.Drawing.Size(1000, 36)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.AutoScroll = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Buscar Código:"
        '
        'txtsearch
        '
        Me.txtsearch.Location = New System.Drawing.Point(110, 8)
        Me.txtsearch.Size = New System.Drawing.Size(140, 20)
        Me.txtsearch.Name = "txtsearch"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(254, 6)
        Me.Button1.Size = New System.Drawing.Size(70, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Listado"
        '
        'txtcode
        '
        Me.txtcode.Location = New System.Drawing.Point(388, 8)
        Me.txtcode.Size = New System.Drawing.Size(150, 20)
        Me.txtcode.Name = "txtcode"
        '
        'CancelarToolStripMenuItem
        '
        Me.CancelarToolStripMenuItem.Name = "CancelarToolStripMenuItem"
        Me.CancelarToolStripMenuItem.Enabled = False
        Me.CancelarToolStripMenuItem.Text = "Cancelar"
        '
        'GuardarToolStripMenuItem
        '
        Me.GuardarToolStripMenuItem.Name = "GuardarToolStripMenuItem"
        Me.GuardarToolStripMenuItem.Enabled = False
        Me.GuardarToolStripMenuItem.Text = "Guardar"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(336, 11)
        Me.Label3.Size = New System.Drawing.Size(50, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Código:"
        '
        'DuplicarImagenDeProductoToolStripMenuItem
        '
        Me.DuplicarImagenDeProductoToolStripMenuItem.Name = "DuplicarImagenDeProductoToolStripMenuItem"
        Me.DuplicarImagenDeProductoToolStripMenuItem.Text = "Duplicar Datos del Servicio Anterior"
        '
        'DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem
        '
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Name = "DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem"
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Enabled = False
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear campo de Porcentaje de Ganancia"
        '
        'txtdepartamento
        '
        Me.txtdepartamento.Size = New System.Drawing.Size(330, 20)
        Me.txtdepartamento.Name = "txtdepartamento"
        Me.txtdepartamento.ReadOnly = True
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Text = "Eliminar"
        '
        'chkcomifull
        '
        Me.chkcomifull.Location = New System.Drawing.Point(250, 450)
        Me.chkcomifull.Size = New System.Drawing.Size(220, 20)
        Me.chkcomifull.Name = "chkcomifull"
        Me.chkcomifull.Enabled = False
        Me.chkcomifull.Text = "Comisión Independiente"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(310, 147)
        Me.Label6.Size = New System.Drawing.Size(160, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Monto Otros Costos"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(550, 11)
        Me.Label4.Size = New System.Drawing.Size(80, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Descripción:"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.Size = New System.Drawing.Size(130, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Departamento"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.Size = New System.Drawing.Size(130, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Garantía"
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label10.Size = New System.Drawing.Size(130, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Extras"
        '
        'txtprecio1
        '
        Me.txtprecio1.Location = New System.Drawing.Point(150, 290)
        Me.txtprecio1.Size = New System.Drawing.Size(100, 20)
        Me.txtprecio1.Name = "txtprecio1"
        Me.txtprecio1.ReadOnly = True
        Me.txtprecio1.Text = "0"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(8, 293)
        Me.Label28.Size = New System.Drawing.Size(140, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "Precio 1"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(254, 147)
        Me.Label26.Size = New System.Drawing.Size(40, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "%"
        '
        'lblhoytotal
        '
        Me.lblhoytotal.Location = New System.Drawing.Point(490, 11)
        Me.lblhoytotal.Size = New System.Drawing.Size(140, 20)
        Me.lblhoytotal.Name = "lblhoytotal"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(534, 371)
        Me.Label32.Size = New System.Drawing.Size(20, 20)
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "%"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(498, 400)
        Me.Label34.Size = New System.Drawing.Size(486, 18)
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "Facturación por Cuenta de Terceros"
        '
        'lblhoysale
        '
        Me.lblhoysale.Location = New System.Drawing.Point(170, 11)
        Me.lblhoysale.Size = New System.Drawing.Size(140, 20)
        Me.lblhoysale.Name = "lblhoysale"
        '
        'lblhoyentratotal
        '
        Me.lblhoyentratotal.Location = New System.Drawing.Point(490, 37)
        Me.lblhoyentratotal.Size = New System.Drawing.Size(140, 20)
        Me.lblhoyentratotal.Name = "lblhoyentratotal"
        '
        'Label150
        '
        Me.Label150.Location = New System.Drawing.Point(640, 173)
        Me.Label150.Size = New System.Drawing.Size(180, 20)
        Me.Label150.Name = "Label150"
        Me.Label150.Text = "Costo Full Anterior"
        '
        'lblcostohistoric
        '
        Me.lblcostohistoric.Location = New System.Drawing.Point(822, 173)
        Me.lblcostohistoric.Size = New System.Drawing.Size(120, 20)
        Me.lblcostohistoric.Name = "lblcostohistoric"
        Me.lblcostohistoric.Text = "0"
        '
        'Label118
        '
        Me.Label118.Location = New System.Drawing.Point(576, 121)
        Me.Label118.Size = New System.Drawing.Size(40, 20)
        Me.Label118.Name = "Label118"
        '
        'lblcostofullMain
        '
        Me.lblcostofullMain.Location = New System.Drawing.Point(472, 173)
        Me.lblcostofullMain.Size = New System.Drawing.Size(100, 20)
        Me.lblcostofullMain.Name = "lblcostofullMain"
        Me.lblcostofullMain.Text = "0"
        '
        'Label116
        '
        Me.Label116.Location = New System.Drawing.Point(8, 173)
        Me.Label116.Size = New System.Drawing.Size(140, 20)
        Me.Label116.Name = "Label116"
        Me.Label116.Text = "Costo Full"
        '
        'Label91
        '
        Me.Label91.Location = New System.Drawing.Point(640, 121)
        Me.Label91.Size = New System.Drawing.Size(180, 20)
        Me.Label91.Name = "Label91"
        Me.Label91.Text = "Valor de Cambio"
        '
        'lblbcambio
        '
        Me.lblbcambio.Location = New System.Drawing.Point(822, 121)
        Me.lblbcambio.Size = New System.Drawing.Size(120, 20)
        Me.lblbcambio.Name = "lblbcambio"
        Me.lblbcambio.Text = "0"
        '
        'Label112
        '
        Me.Label112.Location = New System.Drawing.Point(576, 173)
        Me.Label112.Size = New System.Drawing.Size(40, 20)
        Me.Label112.Name = "Label112"
        '
        'lblCostoOtrMoney
        '
        Me.lblCostoOtrMoney.Location = New System.Drawing.Point(150, 173)
        Me.lblCostoOtrMoney.Size = New System.Drawing.Size(100, 20)
        Me.lblCostoOtrMoney.Name = "lblCostoOtrMoney"
        Me.lblCostoOtrMoney.Text = "0"
        '
        'Label94
        '
        Me.Label94.Location = New System.Drawing.Point(310, 95)
        Me.Label94.Size = New System.Drawing.Size(160, 20)
        Me.Label94.Name = "Label94"
        Me.Label94.Text = "Costo Factura al Cambio"
        '
        'lblpcosto1
        '
        Me.lblpcosto1.Location = New System.Drawing.Point(472, 95)
        Me.lblpcosto1.Size = New System.Drawing.Size(100, 20)
        Me.lblpcosto1.Name = "lblpcosto1"
        '
        'lblcfor
        '
        Me.lblcfor.Location = New System.Drawing.Point(576, 95)
        Me.lblcfor.Size = New System.Drawing.Size(40, 20)
        Me.lblcfor.Name = "lblcfor"
        '
        'Label92
        '
        Me.Label92.Location = New System.Drawing.Point(310, 121)
        Me.Label92.Size = New System.Drawing.Size(160, 20)
        Me.Label92.Name = "Label92"
        Me.Label92.Text = "Monto Costos Directos"
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(254, 173)
        Me.Label57.Size = New System.Drawing.Size(40, 20)
        Me.Label57.Name = "Label57"
        '
        'lblenfact
        '
        Me.lblenfact.Location = New System.Drawing.Point(254, 95)
        Me.lblenfact.Size = New System.Drawing.Size(40, 20)
        Me.lblenfact.Name = "lblenfact"
        '
        'txtprcosto2
        '
        Me.txtprcosto2.Location = New System.Drawing.Point(150, 144)
        Me.txtprcosto2.Size = New System.Drawing.Size(100, 20)
        Me.txtprcosto2.Name = "txtprcosto2"
        Me.txtprcosto2.ReadOnly = True
        Me.txtprcosto2.Text = "0"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 147)
        Me.Label7.Size = New System.Drawing.Size(140, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Otros Costos"
        '
        'lblprcosto2
        '
        Me.lblprcosto2.Location = New System.Drawing.Point(472, 147)
        Me.lblprcosto2.Size = New System.Drawing.Size(100, 20)
        Me.lblprcosto2.Name = "lblprcosto2"
        Me.lblprcosto2.Text = "0"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(8, 121)
        Me.Label33.Size = New System.Drawing.Size(140, 20)
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "Costos Directos"
        '
        'txtprcosto1
        '
        Me.txtprcosto1.Location = New System.Drawing.Point(150, 118)
        Me.txtprcosto1.Size = New System.Drawing.Size(100, 20)
        Me.txtprcosto1.Name = "txtprcosto1"
        Me.txtprcosto1.ReadOnly = True
        Me.txtprcosto1.Text = "0"
        '
        'lblprcosto1
        '
        Me.lblprcosto1.Location = New System.Drawing.Point(472, 121)
        Me.lblprcosto1.Size = New System.Drawing.Size(100, 20)
        Me.lblprcosto1.Name = "lblprcosto1"
        Me.lblprcosto1.Text = "0"
        '
        'txtcostfact
        '
        Me.txtcostfact.Location = New System.Drawing.Point(150, 92)
        Me.txtcostfact.Size = New System.Drawing.Size(100, 20)
        Me.txtcostfact.Name = "txtcostfact"
        Me.txtcostfact.ReadOnly = True
        Me.txtcostfact.Text = "0"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 196)
        Me.Label13.Size = New System.Drawing.Size(976, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Costfact:"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(310, 173)
        Me.Label11.Size = New System.Drawing.Size(160, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Costo Full al Cambio"
        '
        'cmbmonedappal
        '
        Me.cmbmonedappal.Location = New System.Drawing.Point(822, 92)
        Me.cmbmonedappal.Size = New System.Drawing.Size(150, 21)
        Me.cmbmonedappal.Name = "cmbmonedappal"
        Me.cmbmonedappal.Enabled = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPage4.Controls.Add(Me.ToolStrip3)
        Me.TabPage4.Size = New System.Drawing.Size(732, 398)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Text = "Historial de Movimientos"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.dbhistoric, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.AutoScroll = True
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdnuevoaparta, Me.tlprt1, Me.tlexport, Me.ToolStripSeparator7, Me.ToolStripLabel1, Me.lblquebusca})
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'cmdnuevoaparta
        '
        Me.cmdnuevoaparta.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ultimos10MovimientosToolStripMenuItem, Me.MesActualToolStripMenuItem, Me.MesAnteriorToolStripMenuItem, Me.AñoActualToolStripMenuItem, Me.AñoAnteriorToolStripMenuItem, Me.ToolStripSeparator4})
        Me.cmdnuevoaparta.Name = "cmdnuevoaparta"
        Me.cmdnuevoaparta.Text = "Movimientos"
        '
        'Ultimos10MovimientosToolStripMenuItem
        '
        Me.Ultimos10MovimientosToolStripMenuItem.Name = "Ultimos10MovimientosToolStripMenuItem"
        Me.Ultimos10MovimientosToolStripMenuItem.Text = "Últimos Movimientos"
        '
        'MesActualToolStripMenuItem
        '
        Me.MesActualToolStripMenuItem.Name = "MesActualToolStripMenuItem"
        Me.MesActualToolStripMenuItem.Text = "Mes Actual"
        '
        'MesAnteriorToolStripMenuItem
        '
        Me.MesAnteriorToolStripMenuItem.Name = "MesAnteriorToolStripMenuItem"
        Me.MesAnteriorToolStripMenuItem.Text = "Mes Anterior"
        '
        'AñoActualToolStripMenuItem
        '
        Me.AñoActualToolStripMenuItem.Name = "AñoActualToolStripMenuItem"
        Me.AñoActualToolStripMenuItem.Text = "Año Actual"
        '
        'AñoAnteriorToolStripMenuItem
        '
        Me.AñoAnteriorToolStripMenuItem.Name = "AñoAnteriorToolStripMenuItem"
        Me.AñoAnteriorToolStripMenuItem.Text = "Año Anterior"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'tlprt1
        '
        Me.tlprt1.Name = "tlprt1"
        Me.tlprt1.Text = "Imprimir"
        '
        'tlexport
        '
        Me.tlexport.Name = "tlexport"
        Me.tlexport.Text = "Exportar"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'lblquebusca
        '
        Me.lblquebusca.Name = "lblquebusca"
        '
        'dbhistoric
        '
        Me.dbhistoric.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbhistoric.Name = "dbhistoric"
        Me.dbhistoric.AllowUserToAddRows = False
        Me.dbhistoric.AllowUserToDeleteRows = False
        Me.dbhistoric.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        '
        'AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem
        '
        Me.AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem.Name = "AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem"
        Me.AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem.Text = "Acciones Simultáneas sobre Varios Servicios"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Período:"
        '
        'Label71
        '
        Me.Label71.Location = New System.Drawing.Point(640, 95)
        Me.Label71.Size = New System.Drawing.Size(180, 20)
        Me.Label71.Name = "Label71"
        Me.Label71.Text = "Moneda del Servicio"
        '
        'Label113
        '
        Me.Label113.Location = New System.Drawing.Point(8, 68)
        Me.Label113.Size = New System.Drawing.Size(976, 18)
        Me.Label113.Name = "Label113"
        Me.Label113.Text = "Precio de Costo y Cálculos"
        '
        'Label90
        '
        Me.Label90.Location = New System.Drawing.Point(8, 95)
        Me.Label90.Size = New System.Drawing.Size(140, 20)
        Me.Label90.Name = "Label90"
        Me.Label90.Text = "Costo Factura"
        '
        'Label122
        '
        Me.Label122.Location = New System.Drawing.Point(8, 224)
        Me.Label122.Size = New System.Drawing.Size(976, 18)
        Me.Label122.Name = "Label122"
        Me.Label122.Text = "Precios de Venta"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(640, 147)
        Me.Label14.Size = New System.Drawing.Size(180, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Tasa Propia del Servicio"
        '
        'lblvtasalocal
        '
        Me.lblvtasalocal.Location = New System.Drawing.Point(822, 147)
        Me.lblvtasalocal.Size = New System.Drawing.Size(120, 20)
        Me.lblvtasalocal.Name = "lblvtasalocal"
        Me.lblvtasalocal.Text = "0"
        '
        'chkKeepThird
        '
        Me.chkKeepThird.Location = New System.Drawing.Point(498, 424)
        Me.chkKeepThird.Size = New System.Drawing.Size(300, 20)
        Me.chkKeepThird.Name = "chkKeepThird"
        Me.chkKeepThird.Text = "Facturar por Cuenta de un Tercero"
        '
        'frmThird
        '
        Me.frmThird.Controls.Add(Me.Label15)
        Me.frmThird.Controls.Add(Me.lblidTerceros)
        Me.frmThird.Controls.Add(Me.lblnameCustomer)
        Me.frmThird.Controls.Add(Me.cmdthirt)
        Me.frmThird.Location = New System.Drawing.Point(498, 448)
        Me.frmThird.Size = New System.Drawing.Size(486, 56)
        Me.frmThird.Name = "frmThird"
        Me.frmThird.Enabled = False
        Me.frmThird.Text = "Tercero"
        '
        'lblidTerceros
        '
        Me.lblidTerceros.Location = New System.Drawing.Point(60, 25)
        Me.lblidTerceros.Size = New System.Drawing.Size(50, 20)
        Me.lblidTerceros.Name = "lblidTerceros"
        Me.lblidTerceros.Text = "0"
        '
        'cmdthirt
        '
        Me.cmdthirt.Location = New System.Drawing.Point(360, 19)
        Me.cmdthirt.Size = New System.Drawing.Size(116, 26)
        Me.cmdthirt.Name = "cmdthirt"
        Me.cmdthirt.Text = "Buscar Cliente"
        '
        'lblnameCustomer
        '
        Me.lblnameCustomer.Location = New System.Drawing.Point(115, 25)
        Me.lblnameCustomer.Size = New System.Drawing.Size(240, 20)
        Me.lblnameCustomer.Name = "lblnameCustomer"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 25)
        Me.Label15.Size = New System.Drawing.Size(50, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Cliente:"
        '
        'iServicios
        '
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1000, 650)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "iServicios"
        Me.Text = "Inventario de Servicios"

    End Sub

End Class
