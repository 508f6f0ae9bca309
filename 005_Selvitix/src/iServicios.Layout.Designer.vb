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
        Me.txtprecio2.Location = New System.Drawing.Point(168, 31)
        Me.txtprecio2.Size = New System.Drawing.Size(150, 20)
        Me.txtprecio2.Name = "txtprecio2"
        Me.txtprecio2.ReadOnly = True
        Me.txtprecio2.Text = "0"
        '
        'Label110
        '
        Me.Label110.Location = New System.Drawing.Point(8, 31)
        Me.Label110.Size = New System.Drawing.Size(150, 20)
        Me.Label110.Name = "Label110"
        Me.Label110.Text = "Precio:"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(328, 31)
        Me.Label29.Size = New System.Drawing.Size(150, 20)
        Me.Label29.Name = "Label29"
        '
        'txtprecio3
        '
        Me.txtprecio3.Location = New System.Drawing.Point(8, 59)
        Me.txtprecio3.Size = New System.Drawing.Size(150, 20)
        Me.txtprecio3.Name = "txtprecio3"
        Me.txtprecio3.ReadOnly = True
        Me.txtprecio3.Text = "0"
        '
        'Label108
        '
        Me.Label108.Location = New System.Drawing.Point(488, 31)
        Me.Label108.Size = New System.Drawing.Size(150, 20)
        Me.Label108.Name = "Label108"
        Me.Label108.Text = "Precio:"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(168, 59)
        Me.Label30.Size = New System.Drawing.Size(150, 20)
        Me.Label30.Name = "Label30"
        '
        'Label107
        '
        Me.Label107.Location = New System.Drawing.Point(328, 59)
        Me.Label107.Size = New System.Drawing.Size(150, 20)
        Me.Label107.Name = "Label107"
        '
        'txtprecio4
        '
        Me.txtprecio4.Location = New System.Drawing.Point(8, 87)
        Me.txtprecio4.Size = New System.Drawing.Size(150, 20)
        Me.txtprecio4.Name = "txtprecio4"
        Me.txtprecio4.ReadOnly = True
        Me.txtprecio4.Text = "0"
        '
        'Label106
        '
        Me.Label106.Location = New System.Drawing.Point(488, 59)
        Me.Label106.Size = New System.Drawing.Size(150, 20)
        Me.Label106.Name = "Label106"
        Me.Label106.Text = "Precio:"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(168, 87)
        Me.Label31.Size = New System.Drawing.Size(150, 20)
        Me.Label31.Name = "Label31"
        '
        'txtpr1
        '
        Me.txtpr1.Location = New System.Drawing.Point(488, 87)
        Me.txtpr1.Size = New System.Drawing.Size(150, 20)
        Me.txtpr1.Name = "txtpr1"
        Me.txtpr1.ReadOnly = True
        Me.txtpr1.Text = "0"
        '
        'Label73
        '
        Me.Label73.Location = New System.Drawing.Point(328, 87)
        Me.Label73.Size = New System.Drawing.Size(150, 20)
        Me.Label73.Name = "Label73"
        Me.Label73.Text = "Pr:"
        '
        'txtpr2
        '
        Me.txtpr2.Location = New System.Drawing.Point(168, 115)
        Me.txtpr2.Size = New System.Drawing.Size(150, 20)
        Me.txtpr2.Name = "txtpr2"
        Me.txtpr2.ReadOnly = True
        Me.txtpr2.Text = "0"
        '
        'Label75
        '
        Me.Label75.Location = New System.Drawing.Point(8, 115)
        Me.Label75.Size = New System.Drawing.Size(150, 20)
        Me.Label75.Name = "Label75"
        Me.Label75.Text = "Pr:"
        '
        'txtpr3
        '
        Me.txtpr3.Location = New System.Drawing.Point(488, 115)
        Me.txtpr3.Size = New System.Drawing.Size(150, 20)
        Me.txtpr3.Name = "txtpr3"
        Me.txtpr3.ReadOnly = True
        Me.txtpr3.Text = "0"
        '
        'Label76
        '
        Me.Label76.Location = New System.Drawing.Point(328, 115)
        Me.Label76.Size = New System.Drawing.Size(150, 20)
        Me.Label76.Name = "Label76"
        Me.Label76.Text = "Pr:"
        '
        'txtpr4
        '
        Me.txtpr4.Location = New System.Drawing.Point(168, 143)
        Me.txtpr4.Size = New System.Drawing.Size(150, 20)
        Me.txtpr4.Name = "txtpr4"
        Me.txtpr4.ReadOnly = True
        Me.txtpr4.Text = "0"
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(8, 143)
        Me.Label83.Size = New System.Drawing.Size(150, 20)
        Me.Label83.Name = "Label83"
        Me.Label83.Text = "Pr:"
        '
        'lblpreciop1
        '
        Me.lblpreciop1.Location = New System.Drawing.Point(328, 143)
        Me.lblpreciop1.Size = New System.Drawing.Size(150, 20)
        Me.lblpreciop1.Name = "lblpreciop1"
        Me.lblpreciop1.Text = "0"
        '
        'lblpreciop2
        '
        Me.lblpreciop2.Location = New System.Drawing.Point(488, 143)
        Me.lblpreciop2.Size = New System.Drawing.Size(150, 20)
        Me.lblpreciop2.Name = "lblpreciop2"
        Me.lblpreciop2.Text = "0"
        '
        'txteiva1
        '
        Me.txteiva1.Location = New System.Drawing.Point(8, 171)
        Me.txteiva1.Size = New System.Drawing.Size(150, 20)
        Me.txteiva1.Name = "txteiva1"
        Me.txteiva1.Text = "0"
        '
        'lblpreciop3
        '
        Me.lblpreciop3.Location = New System.Drawing.Point(168, 171)
        Me.lblpreciop3.Size = New System.Drawing.Size(150, 20)
        Me.lblpreciop3.Name = "lblpreciop3"
        Me.lblpreciop3.Text = "0"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(328, 171)
        Me.Label35.Size = New System.Drawing.Size(150, 20)
        Me.Label35.Name = "Label35"
        '
        'lblpreciop4
        '
        Me.lblpreciop4.Location = New System.Drawing.Point(488, 171)
        Me.lblpreciop4.Size = New System.Drawing.Size(150, 20)
        Me.lblpreciop4.Name = "lblpreciop4"
        Me.lblpreciop4.Text = "0"
        '
        'Label97
        '
        Me.Label97.Location = New System.Drawing.Point(8, 199)
        Me.Label97.Size = New System.Drawing.Size(150, 20)
        Me.Label97.Name = "Label97"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(168, 199)
        Me.Label9.Size = New System.Drawing.Size(150, 20)
        Me.Label9.Name = "Label9"
        '
        'Label100
        '
        Me.Label100.Location = New System.Drawing.Point(328, 199)
        Me.Label100.Size = New System.Drawing.Size(150, 20)
        Me.Label100.Name = "Label100"
        '
        'Label99
        '
        Me.Label99.Location = New System.Drawing.Point(488, 199)
        Me.Label99.Size = New System.Drawing.Size(150, 20)
        Me.Label99.Name = "Label99"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 227)
        Me.Label12.Size = New System.Drawing.Size(150, 20)
        Me.Label12.Name = "Label12"
        '
        'cmbiva
        '
        Me.cmbiva.Location = New System.Drawing.Point(328, 227)
        Me.cmbiva.Size = New System.Drawing.Size(150, 21)
        Me.cmbiva.Name = "cmbiva"
        Me.cmbiva.Enabled = False
        '
        'Label121
        '
        Me.Label121.Location = New System.Drawing.Point(168, 227)
        Me.Label121.Size = New System.Drawing.Size(150, 20)
        Me.Label121.Name = "Label121"
        Me.Label121.Text = "Iva:"
        '
        'Label120
        '
        Me.Label120.Location = New System.Drawing.Point(488, 227)
        Me.Label120.Size = New System.Drawing.Size(150, 20)
        Me.Label120.Name = "Label120"
        '
        'Label119
        '
        Me.Label119.Location = New System.Drawing.Point(8, 255)
        Me.Label119.Size = New System.Drawing.Size(150, 20)
        Me.Label119.Name = "Label119"
        '
        'Label117
        '
        Me.Label117.Location = New System.Drawing.Point(168, 255)
        Me.Label117.Size = New System.Drawing.Size(150, 20)
        Me.Label117.Name = "Label117"
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(328, 255)
        Me.Label51.Size = New System.Drawing.Size(150, 20)
        Me.Label51.Name = "Label51"
        '
        'txtmaxcomis
        '
        Me.txtmaxcomis.Location = New System.Drawing.Point(488, 255)
        Me.txtmaxcomis.Size = New System.Drawing.Size(150, 20)
        Me.txtmaxcomis.Name = "txtmaxcomis"
        Me.txtmaxcomis.ReadOnly = True
        Me.txtmaxcomis.Text = "0"
        '
        'txtmaxdesc
        '
        Me.txtmaxdesc.Location = New System.Drawing.Point(8, 283)
        Me.txtmaxdesc.Size = New System.Drawing.Size(150, 20)
        Me.txtmaxdesc.Name = "txtmaxdesc"
        Me.txtmaxdesc.ReadOnly = True
        Me.txtmaxdesc.Text = "0"
        '
        'AvanzadosToolStripMenuItem
        '
        Me.AvanzadosToolStripMenuItem.Name = "AvanzadosToolStripMenuItem"
        Me.AvanzadosToolStripMenuItem.Text = "Avanzados"
        '
        'AfectanATodoElInventarioToolStripMenuItem
        '
        Me.AfectanATodoElInventarioToolStripMenuItem.Name = "AfectanATodoElInventarioToolStripMenuItem"
        Me.AfectanATodoElInventarioToolStripMenuItem.Text = "Afectan ATodo El Inventario"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "ToolStripMenuItem2"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Text = "ToolStripMenuItem3"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(168, 283)
        Me.Label17.Size = New System.Drawing.Size(150, 20)
        Me.Label17.Name = "Label17"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(328, 283)
        Me.Label18.Size = New System.Drawing.Size(150, 20)
        Me.Label18.Name = "Label18"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(488, 283)
        Me.Label19.Size = New System.Drawing.Size(150, 20)
        Me.Label19.Name = "Label19"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 311)
        Me.Label20.Size = New System.Drawing.Size(150, 20)
        Me.Label20.Name = "Label20"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(168, 311)
        Me.Label21.Size = New System.Drawing.Size(150, 20)
        Me.Label21.Name = "Label21"
        '
        'lblpciva
        '
        Me.lblpciva.Location = New System.Drawing.Point(328, 311)
        Me.lblpciva.Size = New System.Drawing.Size(150, 20)
        Me.lblpciva.Name = "lblpciva"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(488, 311)
        Me.Label22.Size = New System.Drawing.Size(150, 20)
        Me.Label22.Name = "Label22"
        '
        'lnldicelo
        '
        Me.lnldicelo.Location = New System.Drawing.Point(8, 339)
        Me.lnldicelo.Size = New System.Drawing.Size(150, 20)
        Me.lnldicelo.Name = "lnldicelo"
        Me.lnldicelo.Visible = False
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(168, 339)
        Me.Label41.Size = New System.Drawing.Size(150, 20)
        Me.Label41.Name = "Label41"
        '
        'Label79
        '
        Me.Label79.Location = New System.Drawing.Point(328, 339)
        Me.Label79.Size = New System.Drawing.Size(150, 20)
        Me.Label79.Name = "Label79"
        '
        'Label78
        '
        Me.Label78.Location = New System.Drawing.Point(488, 339)
        Me.Label78.Size = New System.Drawing.Size(150, 20)
        Me.Label78.Name = "Label78"
        '
        'lblcostosalidas
        '
        Me.lblcostosalidas.Location = New System.Drawing.Point(8, 367)
        Me.lblcostosalidas.Size = New System.Drawing.Size(150, 20)
        Me.lblcostosalidas.Name = "lblcostosalidas"
        Me.lblcostosalidas.Text = "0"
        '
        'lblprosalida
        '
        Me.lblprosalida.Location = New System.Drawing.Point(168, 367)
        Me.lblprosalida.Size = New System.Drawing.Size(150, 20)
        Me.lblprosalida.Name = "lblprosalida"
        Me.lblprosalida.Text = "0"
        '
        'lblsalidas
        '
        Me.lblsalidas.Location = New System.Drawing.Point(328, 367)
        Me.lblsalidas.Size = New System.Drawing.Size(150, 20)
        Me.lblsalidas.Name = "lblsalidas"
        Me.lblsalidas.Text = "0"
        '
        'lblcostorealvendido
        '
        Me.lblcostorealvendido.Location = New System.Drawing.Point(488, 367)
        Me.lblcostorealvendido.Size = New System.Drawing.Size(150, 20)
        Me.lblcostorealvendido.Name = "lblcostorealvendido"
        Me.lblcostorealvendido.Text = "0"
        '
        'lblpromedcost
        '
        Me.lblpromedcost.Location = New System.Drawing.Point(8, 395)
        Me.lblpromedcost.Size = New System.Drawing.Size(150, 20)
        Me.lblpromedcost.Name = "lblpromedcost"
        Me.lblpromedcost.Text = "0"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(168, 395)
        Me.Label2.Size = New System.Drawing.Size(150, 20)
        Me.Label2.Name = "Label2"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(328, 395)
        Me.Label16.Size = New System.Drawing.Size(150, 20)
        Me.Label16.Name = "Label16"
        '
        'lblhoyentra
        '
        Me.lblhoyentra.Location = New System.Drawing.Point(488, 395)
        Me.lblhoyentra.Size = New System.Drawing.Size(150, 20)
        Me.lblhoyentra.Name = "lblhoyentra"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 423)
        Me.Label24.Size = New System.Drawing.Size(150, 20)
        Me.Label24.Name = "Label24"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(168, 423)
        Me.Label25.Size = New System.Drawing.Size(150, 20)
        Me.Label25.Name = "Label25"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AvanzadosToolStripMenuItem, Me.AfectanATodoElInventarioToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem1, Me.BuscarPorListadoToolStripMenuItem, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem, Me.EdiciónToolStripMenuItem, Me.ModificarYAgregarToolStripMenuItem, Me.EliminarProductoToolStripMenuItem, Me.ModificarCódigoDeProductoToolStripMenuItem})
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "ToolStripMenuItem1"
        '
        'BuscarPorListadoToolStripMenuItem
        '
        Me.BuscarPorListadoToolStripMenuItem.Name = "BuscarPorListadoToolStripMenuItem"
        Me.BuscarPorListadoToolStripMenuItem.Text = "Buscar Por Listado"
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
        Me.EdiciónToolStripMenuItem.Name = "EdiciónToolStripMenuItem"
        Me.EdiciónToolStripMenuItem.Text = "Edición"
        '
        'ModificarYAgregarToolStripMenuItem
        '
        Me.ModificarYAgregarToolStripMenuItem.Name = "ModificarYAgregarToolStripMenuItem"
        Me.ModificarYAgregarToolStripMenuItem.Text = "Modificar YAgregar"
        '
        'EliminarProductoToolStripMenuItem
        '
        Me.EliminarProductoToolStripMenuItem.Name = "EliminarProductoToolStripMenuItem"
        Me.EliminarProductoToolStripMenuItem.Text = "Eliminar Producto"
        '
        'ModificarCódigoDeProductoToolStripMenuItem
        '
        Me.ModificarCódigoDeProductoToolStripMenuItem.Name = "ModificarCódigoDeProductoToolStripMenuItem"
        Me.ModificarCódigoDeProductoToolStripMenuItem.Text = "Modificar Código De Producto"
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
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(8, 31)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.button2, Me.btnrevisar, Me.ToolStripSeparator2, Me.cmdsalvar, Me.cmdcancel, Me.ToolStripSeparator3, Me.ToolStripButton8, Me.btninicia, Me.ToolStripButton5, Me.ToolStripSeparator5, Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripSeparator6, Me.CancelarToolStripMenuItem, Me.GuardarToolStripMenuItem, Me.DuplicarImagenDeProductoToolStripMenuItem, Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem, Me.ToolStripButton9})
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'button2
        '
        Me.button2.Name = "button2"
        Me.button2.Text = "button2"
        '
        'btnrevisar
        '
        Me.btnrevisar.Name = "btnrevisar"
        Me.btnrevisar.Text = "Revisar"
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
        Me.cmdcancel.Text = "Cancel"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Text = "ToolStripButton8"
        '
        'btninicia
        '
        Me.btninicia.Name = "btninicia"
        Me.btninicia.Text = "Inicia"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "ToolStripButton5"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "ToolStripButton2"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(8, 451)
        Me.TabControl1.Size = New System.Drawing.Size(764, 536)
        Me.TabControl1.Name = "TabControl1"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Controls.Add(Me.ToolStrip1)
        Me.TabPage1.Controls.Add(Me.txtgarantia)
        Me.TabPage1.Controls.Add(Me.txtextras)
        Me.TabPage1.Controls.Add(Me.txtdescribe)
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Size = New System.Drawing.Size(756, 510)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "TabPage1"
        '
        'txtgarantia
        '
        Me.txtgarantia.Location = New System.Drawing.Point(8, 97)
        Me.txtgarantia.Size = New System.Drawing.Size(150, 20)
        Me.txtgarantia.Name = "txtgarantia"
        Me.txtgarantia.ReadOnly = True
        '
        'txtextras
        '
        Me.txtextras.Location = New System.Drawing.Point(168, 97)
        Me.txtextras.Size = New System.Drawing.Size(150, 20)
        Me.txtextras.Name = "txtextras"
        Me.txtextras.ReadOnly = True
        '
        'txtdescribe
        '
        Me.txtdescribe.Location = New System.Drawing.Point(328, 97)
        Me.txtdescribe.Size = New System.Drawing.Size(150, 20)
        Me.txtdescribe.Name = "txtdescribe"
        Me.txtdescribe.ReadOnly = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage2.Controls.Add(Me.TabControl2)
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Size = New System.Drawing.Size(756, 510)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "TabPage2"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.RowCount = 0
        Me.TableLayoutPanel1.AutoScroll = True
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(8, 6)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Location = New System.Drawing.Point(8, 72)
        Me.TabControl2.Size = New System.Drawing.Size(740, 424)
        Me.TabControl2.Name = "TabControl2"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.lblutimafecha)
        Me.TabPage3.Controls.Add(Me.Label40)
        Me.TabPage3.Controls.Add(Me.Panel2)
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Size = New System.Drawing.Size(732, 398)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "TabPage3"
        '
        'lblutimafecha
        '
        Me.lblutimafecha.Location = New System.Drawing.Point(8, 6)
        Me.lblutimafecha.Size = New System.Drawing.Size(150, 20)
        Me.lblutimafecha.Name = "lblutimafecha"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(168, 6)
        Me.Label40.Size = New System.Drawing.Size(150, 20)
        Me.Label40.Name = "Label40"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txtsearch)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.txtcode)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txtdepartamento)
        Me.Panel2.Controls.Add(Me.chkcomifull)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.txtprecio1)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.lblhoytotal)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.Label34)
        Me.Panel2.Controls.Add(Me.lblhoysale)
        Me.Panel2.Controls.Add(Me.lblhoyentratotal)
        Me.Panel2.Controls.Add(Me.Label150)
        Me.Panel2.Controls.Add(Me.lblcostohistoric)
        Me.Panel2.Controls.Add(Me.Label118)
        Me.Panel2.Controls.Add(Me.lblcostofullMain)
        Me.Panel2.Controls.Add(Me.Label116)
        Me.Panel2.Controls.Add(Me.Label91)
        Me.Panel2.Controls.Add(Me.lblbcambio)
        Me.Panel2.Controls.Add(Me.Label112)
        Me.Panel2.Controls.Add(Me.lblCostoOtrMoney)
        Me.Panel2.Controls.Add(Me.Label94)
        Me.Panel2.Controls.Add(Me.lblpcosto1)
        Me.Panel2.Controls.Add(Me.lblcfor)
        Me.Panel2.Controls.Add(Me.Label92)
        Me.Panel2.Controls.Add(Me.Label57)
        Me.Panel2.Controls.Add(Me.lblenfact)
        Me.Panel2.Controls.Add(Me.txtprcosto2)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.lblprcosto2)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.txtprcosto1)
        Me.Panel2.Controls.Add(Me.lblprcosto1)
        Me.Panel2.Controls.Add(Me.txtcostfact)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.cmbmonedappal)
        Me.Panel2.AutoScroll = True
        Me.Panel2.Location = New System.Drawing.Point(8, 34)
        Me.Panel2.Size = New System.Drawing.Size(656, 350)
        Me.Panel2.Name = "Panel2"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 6)
        Me.Label1.Size = New System.Drawing.Size(150, 20)
        Me.Label1.Name = "Label1"
        '
        'txtsearch
        '
        Me.txtsearch.Location = New System.Drawing.Point(168, 6)
        Me.txtsearch.Size = New System.Drawing.Size(150, 20)
        Me.txtsearch.Name = "txtsearch"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(328, 6)
        Me.Button1.Size = New System.Drawing.Size(150, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Button1"
        '
        'txtcode
        '
        Me.txtcode.Location = New System.Drawing.Point(488, 6)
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
        Me.Label3.Location = New System.Drawing.Point(8, 34)
        Me.Label3.Size = New System.Drawing.Size(150, 20)
        Me.Label3.Name = "Label3"
        '
        'DuplicarImagenDeProductoToolStripMenuItem
        '
        Me.DuplicarImagenDeProductoToolStripMenuItem.Name = "DuplicarImagenDeProductoToolStripMenuItem"
        Me.DuplicarImagenDeProductoToolStripMenuItem.Text = "Duplicar Imagen De Producto"
        '
        'DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem
        '
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Name = "DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem"
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Enabled = False
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear Casillas De Porcentaje Diferencial"
        '
        'txtdepartamento
        '
        Me.txtdepartamento.Location = New System.Drawing.Point(168, 34)
        Me.txtdepartamento.Size = New System.Drawing.Size(150, 20)
        Me.txtdepartamento.Name = "txtdepartamento"
        Me.txtdepartamento.ReadOnly = True
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Text = "ToolStripButton9"
        '
        'chkcomifull
        '
        Me.chkcomifull.Location = New System.Drawing.Point(328, 34)
        Me.chkcomifull.Size = New System.Drawing.Size(150, 20)
        Me.chkcomifull.Name = "chkcomifull"
        Me.chkcomifull.Enabled = False
        Me.chkcomifull.Text = "Comifull"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(488, 34)
        Me.Label6.Size = New System.Drawing.Size(150, 20)
        Me.Label6.Name = "Label6"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 62)
        Me.Label4.Size = New System.Drawing.Size(150, 20)
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(168, 62)
        Me.Label5.Size = New System.Drawing.Size(150, 20)
        Me.Label5.Name = "Label5"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(328, 62)
        Me.Label8.Size = New System.Drawing.Size(150, 20)
        Me.Label8.Name = "Label8"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(488, 62)
        Me.Label10.Size = New System.Drawing.Size(150, 20)
        Me.Label10.Name = "Label10"
        '
        'txtprecio1
        '
        Me.txtprecio1.Location = New System.Drawing.Point(168, 90)
        Me.txtprecio1.Size = New System.Drawing.Size(150, 20)
        Me.txtprecio1.Name = "txtprecio1"
        Me.txtprecio1.ReadOnly = True
        Me.txtprecio1.Text = "0"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(8, 90)
        Me.Label28.Size = New System.Drawing.Size(150, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "Precio:"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(328, 90)
        Me.Label26.Size = New System.Drawing.Size(150, 20)
        Me.Label26.Name = "Label26"
        '
        'lblhoytotal
        '
        Me.lblhoytotal.Location = New System.Drawing.Point(488, 90)
        Me.lblhoytotal.Size = New System.Drawing.Size(150, 20)
        Me.lblhoytotal.Name = "lblhoytotal"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(8, 118)
        Me.Label32.Size = New System.Drawing.Size(150, 20)
        Me.Label32.Name = "Label32"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(168, 118)
        Me.Label34.Size = New System.Drawing.Size(150, 20)
        Me.Label34.Name = "Label34"
        '
        'lblhoysale
        '
        Me.lblhoysale.Location = New System.Drawing.Point(328, 118)
        Me.lblhoysale.Size = New System.Drawing.Size(150, 20)
        Me.lblhoysale.Name = "lblhoysale"
        '
        'lblhoyentratotal
        '
        Me.lblhoyentratotal.Location = New System.Drawing.Point(488, 118)
        Me.lblhoyentratotal.Size = New System.Drawing.Size(150, 20)
        Me.lblhoyentratotal.Name = "lblhoyentratotal"
        '
        'Label150
        '
        Me.Label150.Location = New System.Drawing.Point(8, 146)
        Me.Label150.Size = New System.Drawing.Size(150, 20)
        Me.Label150.Name = "Label150"
        '
        'lblcostohistoric
        '
        Me.lblcostohistoric.Location = New System.Drawing.Point(168, 146)
        Me.lblcostohistoric.Size = New System.Drawing.Size(150, 20)
        Me.lblcostohistoric.Name = "lblcostohistoric"
        Me.lblcostohistoric.Text = "0"
        '
        'Label118
        '
        Me.Label118.Location = New System.Drawing.Point(328, 146)
        Me.Label118.Size = New System.Drawing.Size(150, 20)
        Me.Label118.Name = "Label118"
        '
        'lblcostofullMain
        '
        Me.lblcostofullMain.Location = New System.Drawing.Point(488, 146)
        Me.lblcostofullMain.Size = New System.Drawing.Size(150, 20)
        Me.lblcostofullMain.Name = "lblcostofullMain"
        Me.lblcostofullMain.Text = "0"
        '
        'Label116
        '
        Me.Label116.Location = New System.Drawing.Point(8, 174)
        Me.Label116.Size = New System.Drawing.Size(150, 20)
        Me.Label116.Name = "Label116"
        '
        'Label91
        '
        Me.Label91.Location = New System.Drawing.Point(168, 174)
        Me.Label91.Size = New System.Drawing.Size(150, 20)
        Me.Label91.Name = "Label91"
        '
        'lblbcambio
        '
        Me.lblbcambio.Location = New System.Drawing.Point(328, 174)
        Me.lblbcambio.Size = New System.Drawing.Size(150, 20)
        Me.lblbcambio.Name = "lblbcambio"
        Me.lblbcambio.Text = "0"
        '
        'Label112
        '
        Me.Label112.Location = New System.Drawing.Point(488, 174)
        Me.Label112.Size = New System.Drawing.Size(150, 20)
        Me.Label112.Name = "Label112"
        '
        'lblCostoOtrMoney
        '
        Me.lblCostoOtrMoney.Location = New System.Drawing.Point(8, 202)
        Me.lblCostoOtrMoney.Size = New System.Drawing.Size(150, 20)
        Me.lblCostoOtrMoney.Name = "lblCostoOtrMoney"
        Me.lblCostoOtrMoney.Text = "0"
        '
        'Label94
        '
        Me.Label94.Location = New System.Drawing.Point(168, 202)
        Me.Label94.Size = New System.Drawing.Size(150, 20)
        Me.Label94.Name = "Label94"
        '
        'lblpcosto1
        '
        Me.lblpcosto1.Location = New System.Drawing.Point(328, 202)
        Me.lblpcosto1.Size = New System.Drawing.Size(150, 20)
        Me.lblpcosto1.Name = "lblpcosto1"
        '
        'lblcfor
        '
        Me.lblcfor.Location = New System.Drawing.Point(488, 202)
        Me.lblcfor.Size = New System.Drawing.Size(150, 20)
        Me.lblcfor.Name = "lblcfor"
        '
        'Label92
        '
        Me.Label92.Location = New System.Drawing.Point(8, 230)
        Me.Label92.Size = New System.Drawing.Size(150, 20)
        Me.Label92.Name = "Label92"
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(168, 230)
        Me.Label57.Size = New System.Drawing.Size(150, 20)
        Me.Label57.Name = "Label57"
        '
        'lblenfact
        '
        Me.lblenfact.Location = New System.Drawing.Point(328, 230)
        Me.lblenfact.Size = New System.Drawing.Size(150, 20)
        Me.lblenfact.Name = "lblenfact"
        '
        'txtprcosto2
        '
        Me.txtprcosto2.Location = New System.Drawing.Point(8, 258)
        Me.txtprcosto2.Size = New System.Drawing.Size(150, 20)
        Me.txtprcosto2.Name = "txtprcosto2"
        Me.txtprcosto2.ReadOnly = True
        Me.txtprcosto2.Text = "0"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(488, 230)
        Me.Label7.Size = New System.Drawing.Size(150, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Prcosto:"
        '
        'lblprcosto2
        '
        Me.lblprcosto2.Location = New System.Drawing.Point(168, 258)
        Me.lblprcosto2.Size = New System.Drawing.Size(150, 20)
        Me.lblprcosto2.Name = "lblprcosto2"
        Me.lblprcosto2.Text = "0"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(328, 258)
        Me.Label33.Size = New System.Drawing.Size(150, 20)
        Me.Label33.Name = "Label33"
        '
        'txtprcosto1
        '
        Me.txtprcosto1.Location = New System.Drawing.Point(488, 258)
        Me.txtprcosto1.Size = New System.Drawing.Size(150, 20)
        Me.txtprcosto1.Name = "txtprcosto1"
        Me.txtprcosto1.ReadOnly = True
        Me.txtprcosto1.Text = "0"
        '
        'lblprcosto1
        '
        Me.lblprcosto1.Location = New System.Drawing.Point(8, 286)
        Me.lblprcosto1.Size = New System.Drawing.Size(150, 20)
        Me.lblprcosto1.Name = "lblprcosto1"
        Me.lblprcosto1.Text = "0"
        '
        'txtcostfact
        '
        Me.txtcostfact.Location = New System.Drawing.Point(328, 286)
        Me.txtcostfact.Size = New System.Drawing.Size(150, 20)
        Me.txtcostfact.Name = "txtcostfact"
        Me.txtcostfact.ReadOnly = True
        Me.txtcostfact.Text = "0"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(168, 286)
        Me.Label13.Size = New System.Drawing.Size(150, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Costfact:"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(488, 286)
        Me.Label11.Size = New System.Drawing.Size(150, 20)
        Me.Label11.Name = "Label11"
        '
        'cmbmonedappal
        '
        Me.cmbmonedappal.Location = New System.Drawing.Point(8, 314)
        Me.cmbmonedappal.Size = New System.Drawing.Size(150, 21)
        Me.cmbmonedappal.Name = "cmbmonedappal"
        Me.cmbmonedappal.Enabled = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPage4.Controls.Add(Me.ToolStrip3)
        Me.TabPage4.Controls.Add(Me.frmThird)
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Size = New System.Drawing.Size(732, 398)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "TabPage4"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 4
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.RowCount = 3
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.Controls.Add(Me.dbhistoric, 0, 0)
        Me.TableLayoutPanel6.SetColumnSpan(Me.dbhistoric, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.Label71, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label113, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label90, 2, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label122, 3, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label14, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblvtasalocal, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.chkKeepThird, 2, 2)
        Me.TableLayoutPanel6.AutoScroll = True
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(8, 31)
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(716, 276)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdnuevoaparta, Me.tlprt1, Me.tlexport, Me.ToolStripSeparator7, Me.lblquebusca, Me.AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem, Me.ToolStripLabel1})
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'cmdnuevoaparta
        '
        Me.cmdnuevoaparta.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ultimos10MovimientosToolStripMenuItem, Me.MesActualToolStripMenuItem, Me.MesAnteriorToolStripMenuItem, Me.AñoActualToolStripMenuItem, Me.AñoAnteriorToolStripMenuItem, Me.ToolStripSeparator4})
        Me.cmdnuevoaparta.Name = "cmdnuevoaparta"
        Me.cmdnuevoaparta.Text = "Nuevoaparta"
        '
        'Ultimos10MovimientosToolStripMenuItem
        '
        Me.Ultimos10MovimientosToolStripMenuItem.Name = "Ultimos10MovimientosToolStripMenuItem"
        Me.Ultimos10MovimientosToolStripMenuItem.Text = "Ultimos10 Movimientos"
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
        Me.tlprt1.Text = "Prt"
        '
        'tlexport
        '
        Me.tlexport.Name = "tlexport"
        Me.tlexport.Text = "Export"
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
        Me.dbhistoric.AllowUserToAddRows = False
        Me.dbhistoric.AllowUserToDeleteRows = False
        Me.dbhistoric.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbhistoric.Size = New System.Drawing.Size(700, 200)
        Me.dbhistoric.Name = "dbhistoric"
        '
        'AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem
        '
        Me.AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem.Name = "AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem"
        Me.AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem.Text = "Acciones Simultaneas Sobre Varios Productos Clasificados"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "ToolStripLabel1"
        '
        'Label71
        '
        Me.Label71.Size = New System.Drawing.Size(150, 20)
        Me.Label71.Name = "Label71"
        '
        'Label113
        '
        Me.Label113.Size = New System.Drawing.Size(150, 20)
        Me.Label113.Name = "Label113"
        '
        'Label90
        '
        Me.Label90.Size = New System.Drawing.Size(150, 20)
        Me.Label90.Name = "Label90"
        '
        'Label122
        '
        Me.Label122.Size = New System.Drawing.Size(150, 20)
        Me.Label122.Name = "Label122"
        '
        'Label14
        '
        Me.Label14.Size = New System.Drawing.Size(150, 20)
        Me.Label14.Name = "Label14"
        '
        'lblvtasalocal
        '
        Me.lblvtasalocal.Size = New System.Drawing.Size(150, 20)
        Me.lblvtasalocal.Name = "lblvtasalocal"
        Me.lblvtasalocal.Text = "0"
        '
        'chkKeepThird
        '
        Me.chkKeepThird.Size = New System.Drawing.Size(150, 20)
        Me.chkKeepThird.Name = "chkKeepThird"
        Me.chkKeepThird.Text = "Keep Third"
        '
        'frmThird
        '
        Me.frmThird.Controls.Add(Me.lblidTerceros)
        Me.frmThird.Controls.Add(Me.cmdthirt)
        Me.frmThird.Controls.Add(Me.lblnameCustomer)
        Me.frmThird.Controls.Add(Me.Label15)
        Me.frmThird.Location = New System.Drawing.Point(8, 313)
        Me.frmThird.Size = New System.Drawing.Size(656, 60)
        Me.frmThird.Name = "frmThird"
        Me.frmThird.Enabled = False
        Me.frmThird.Text = "Frm Third"
        '
        'lblidTerceros
        '
        Me.lblidTerceros.Location = New System.Drawing.Point(8, 6)
        Me.lblidTerceros.Size = New System.Drawing.Size(150, 20)
        Me.lblidTerceros.Name = "lblidTerceros"
        Me.lblidTerceros.Text = "0"
        '
        'cmdthirt
        '
        Me.cmdthirt.Location = New System.Drawing.Point(168, 6)
        Me.cmdthirt.Size = New System.Drawing.Size(150, 26)
        Me.cmdthirt.Name = "cmdthirt"
        Me.cmdthirt.Text = "Thirt"
        '
        'lblnameCustomer
        '
        Me.lblnameCustomer.Location = New System.Drawing.Point(328, 6)
        Me.lblnameCustomer.Size = New System.Drawing.Size(150, 20)
        Me.lblnameCustomer.Name = "lblnameCustomer"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(488, 6)
        Me.Label15.Size = New System.Drawing.Size(150, 20)
        Me.Label15.Name = "Label15"
        '
        'iServicios
        '
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(780, 680)
        Me.Controls.Add(Me.txtprecio2)
        Me.Controls.Add(Me.Label110)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.txtprecio3)
        Me.Controls.Add(Me.Label108)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label107)
        Me.Controls.Add(Me.txtprecio4)
        Me.Controls.Add(Me.Label106)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.txtpr1)
        Me.Controls.Add(Me.Label73)
        Me.Controls.Add(Me.txtpr2)
        Me.Controls.Add(Me.Label75)
        Me.Controls.Add(Me.txtpr3)
        Me.Controls.Add(Me.Label76)
        Me.Controls.Add(Me.txtpr4)
        Me.Controls.Add(Me.Label83)
        Me.Controls.Add(Me.lblpreciop1)
        Me.Controls.Add(Me.lblpreciop2)
        Me.Controls.Add(Me.txteiva1)
        Me.Controls.Add(Me.lblpreciop3)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.lblpreciop4)
        Me.Controls.Add(Me.Label97)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label100)
        Me.Controls.Add(Me.Label99)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmbiva)
        Me.Controls.Add(Me.Label121)
        Me.Controls.Add(Me.Label120)
        Me.Controls.Add(Me.Label119)
        Me.Controls.Add(Me.Label117)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.txtmaxcomis)
        Me.Controls.Add(Me.txtmaxdesc)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.lblpciva)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.lnldicelo)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Label79)
        Me.Controls.Add(Me.Label78)
        Me.Controls.Add(Me.lblcostosalidas)
        Me.Controls.Add(Me.lblprosalida)
        Me.Controls.Add(Me.lblsalidas)
        Me.Controls.Add(Me.lblcostorealvendido)
        Me.Controls.Add(Me.lblpromedcost)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.lblhoyentra)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "iServicios"
        Me.Text = "Inventario de Servicios"

    End Sub

End Class
