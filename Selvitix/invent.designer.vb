Partial Class invent
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarPorListadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerImagenDeProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuardarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EdiciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarYAgregarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgregarSerialesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertarImagenDeProductoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesaspciarImagenDeProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarCódigoDeProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EntradaDeProToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DescomprometerExistenciasDeEsteCodiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicarImagenDeProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarInformaciónDeLotesDeInventarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.editarcoloresMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrasladoEntreClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AvanzadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AfectanATodoElInventarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActualizaciónDeProductosEnBalanzasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrepararInformeDeAuditoríaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ObtenerListadoDeLotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecopilarListadoDeProductosConTallasYColoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnulisprodcomp = New System.Windows.Forms.ToolStripMenuItem()
        Me.DescomprometerTodosLosPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformeDeCostoDeInventarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformeGerencialValorizadoDeInventarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerEsteProductoEnTodosLosCompuestosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ChkVendeNegativo = New System.Windows.Forms.CheckBox()
        Me.lblvtasalocal = New System.Windows.Forms.Label()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.txtubicaplace = New System.Windows.Forms.ComboBox()
        Me.txtidsublineaA = New System.Windows.Forms.TextBox()
        Me.lblmaxexisteavailable = New System.Windows.Forms.Label()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.txtclasificacion = New System.Windows.Forms.TextBox()
        Me.cmdsublineaa = New System.Windows.Forms.Button()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.chklock = New System.Windows.Forms.CheckBox()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.txtdeposito10 = New System.Windows.Forms.TextBox()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.txtdeposito9 = New System.Windows.Forms.TextBox()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.txtdeposito6 = New System.Windows.Forms.TextBox()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.txtdeposito7 = New System.Windows.Forms.TextBox()
        Me.txtdeposito8 = New System.Windows.Forms.TextBox()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.txtdeposito5 = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtdeposito4 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtespecie = New System.Windows.Forms.TextBox()
        Me.txtlitros = New System.Windows.Forms.TextBox()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.txtgrado = New System.Windows.Forms.TextBox()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.datfechavence = New System.Windows.Forms.DateTimePicker()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.chkvencimeinto = New System.Windows.Forms.CheckBox()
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
        Me.lblpciva = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.lblenfact = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.txtprcosto2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblprcosto2 = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lnldicelo = New System.Windows.Forms.Label()
        Me.txtprcosto1 = New System.Windows.Forms.TextBox()
        Me.lblcrearaqui = New System.Windows.Forms.Label()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.lblprcosto1 = New System.Windows.Forms.Label()
        Me.txt2mas = New System.Windows.Forms.TextBox()
        Me.txtcostfact = New System.Windows.Forms.TextBox()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtexistencia = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.cmbuni = New System.Windows.Forms.ComboBox()
        Me.Chkcolores = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtgarantia = New System.Windows.Forms.TextBox()
        Me.chktallas = New System.Windows.Forms.CheckBox()
        Me.txtref = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chklotes = New System.Windows.Forms.CheckBox()
        Me.txtdescribe = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.cmdgarantia = New System.Windows.Forms.Button()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtdeposito1 = New System.Windows.Forms.TextBox()
        Me.cmbiva = New System.Windows.Forms.ComboBox()
        Me.txtmaxcomis = New System.Windows.Forms.TextBox()
        Me.txtdepartamento = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txtagotado = New System.Windows.Forms.TextBox()
        Me.txtmaxdesc = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtidsublinea = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.TxtsubDepartamento = New System.Windows.Forms.TextBox()
        Me.txtpzmax = New System.Windows.Forms.TextBox()
        Me.cmbqtyempaque = New System.Windows.Forms.ComboBox()
        Me.txtdeposito2 = New System.Windows.Forms.TextBox()
        Me.cmbtipoA = New System.Windows.Forms.ComboBox()
        Me.chkrestringe = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmdmarca = New System.Windows.Forms.Button()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.txtdeposito3 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtenproduce = New System.Windows.Forms.Label()
        Me.txtidmarca = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtapartadoe = New System.Windows.Forms.Label()
        Me.txtprecio1 = New System.Windows.Forms.TextBox()
        Me.txtprovee = New System.Windows.Forms.TextBox()
        Me.txtcomprometido = New System.Windows.Forms.Label()
        Me.txtmarca = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cmbempaque = New System.Windows.Forms.ComboBox()
        Me.txtsucursal = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtprecio2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.cmdsublinea = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtextras = New System.Windows.Forms.TextBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.txtiddep = New System.Windows.Forms.TextBox()
        Me.txtprecio3 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.cmddepart = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.txtidprovee = New System.Windows.Forms.TextBox()
        Me.txtprecio4 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cmbmonedappal = New System.Windows.Forms.ComboBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtpr1 = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.txtpr2 = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtpr3 = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.txtintercode = New System.Windows.Forms.TextBox()
        Me.txtpr4 = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txt3mas = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtpr5 = New System.Windows.Forms.TextBox()
        Me.Chkserial = New System.Windows.Forms.CheckBox()
        Me.lblpreciop1 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.lblpreciop2 = New System.Windows.Forms.Label()
        Me.txteiva1 = New System.Windows.Forms.Label()
        Me.txtprecio5 = New System.Windows.Forms.TextBox()
        Me.txtalerta = New System.Windows.Forms.TextBox()
        Me.lblpreciop3 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lblpreciop4 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.lblpreciop5 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.dbhistoric = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.SoloEntradasYSalidasRealesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblTipoReporte = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlprt1 = New System.Windows.Forms.ToolStripButton()
        Me.tlexport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.datePeriodoDesde = New System.Windows.Forms.DateTimePicker()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.datePeriodoHasta = New System.Windows.Forms.DateTimePicker()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblutimafecha = New System.Windows.Forms.Label()
        Me.LbltrasladosdesdeSuc = New System.Windows.Forms.Label()
        Me.lblcostocopy = New System.Windows.Forms.Label()
        Me.lblcostoponderado = New System.Windows.Forms.Label()
        Me.lblinventinicial = New System.Windows.Forms.Label()
        Me.lblpromingproduce = New System.Windows.Forms.Label()
        Me.lblcostoinicial = New System.Windows.Forms.Label()
        Me.lblpromcostcomp = New System.Windows.Forms.Label()
        Me.lblprominvinicia = New System.Windows.Forms.Label()
        Me.lblcostcomp = New System.Windows.Forms.Label()
        Me.lblentradas = New System.Windows.Forms.Label()
        Me.lblcantcomp = New System.Windows.Forms.Label()
        Me.lblcostoentradas = New System.Windows.Forms.Label()
        Me.lblcostoingproduce = New System.Windows.Forms.Label()
        Me.lblpromentradas = New System.Windows.Forms.Label()
        Me.lblcantingproduce = New System.Windows.Forms.Label()
        Me.lblsalidas = New System.Windows.Forms.Label()
        Me.lblpromproduce = New System.Windows.Forms.Label()
        Me.lblprosalida = New System.Windows.Forms.Label()
        Me.lblcostoproduce = New System.Windows.Forms.Label()
        Me.lblajustado = New System.Windows.Forms.Label()
        Me.lblcantproduce = New System.Windows.Forms.Label()
        Me.lblcostoajustado = New System.Windows.Forms.Label()
        Me.lblhoyentratotal = New System.Windows.Forms.Label()
        Me.lblproajusta = New System.Windows.Forms.Label()
        Me.lblhoyentra = New System.Windows.Forms.Label()
        Me.lblcostosalidas = New System.Windows.Forms.Label()
        Me.lblcostorealvendido = New System.Windows.Forms.Label()
        Me.LbltrasladosaSuc = New System.Windows.Forms.Label()
        Me.lblhoytotal = New System.Windows.Forms.Label()
        Me.lblhoysale = New System.Windows.Forms.Label()
        Me.DbEstadistics = New System.Windows.Forms.DataGridView()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtcode = New System.Windows.Forms.TextBox()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pbpicture = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.button2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnrevisar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdcancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdsalvar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.btninicia = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.tlentradas = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.tllote = New System.Windows.Forms.ToolStripButton()
        Me.tlcolor = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.dbhistoric, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.DbEstadistics, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.pbpicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.EdiciónToolStripMenuItem, Me.AvanzadosToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(787, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripMenuItem, Me.BuscarPorListadoToolStripMenuItem, Me.VerImagenDeProductoToolStripMenuItem, Me.GuardarToolStripMenuItem, Me.CancelarToolStripMenuItem, Me.EliminarProductoToolStripMenuItem, Me.ToolStripSeparator4, Me.SalirToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(60, 20)
        Me.ToolStripMenuItem1.Text = "Archivo"
        '
        'NuevoToolStripMenuItem
        '
        Me.NuevoToolStripMenuItem.Image = My.Resources.Resources.filenw
        Me.NuevoToolStripMenuItem.Name = "NuevoToolStripMenuItem"
        Me.NuevoToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.NuevoToolStripMenuItem.Text = "&Nuevo"
        '
        'BuscarPorListadoToolStripMenuItem
        '
        Me.BuscarPorListadoToolStripMenuItem.Name = "BuscarPorListadoToolStripMenuItem"
        Me.BuscarPorListadoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.BuscarPorListadoToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.BuscarPorListadoToolStripMenuItem.Text = "Buscar por listado"
        '
        'VerImagenDeProductoToolStripMenuItem
        '
        Me.VerImagenDeProductoToolStripMenuItem.Name = "VerImagenDeProductoToolStripMenuItem"
        Me.VerImagenDeProductoToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.VerImagenDeProductoToolStripMenuItem.Text = "&Ver imagen de Producto"
        '
        'GuardarToolStripMenuItem
        '
        Me.GuardarToolStripMenuItem.Enabled = False
        Me.GuardarToolStripMenuItem.Image = My.Resources.Resources.save
        Me.GuardarToolStripMenuItem.Name = "GuardarToolStripMenuItem"
        Me.GuardarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.GuardarToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.GuardarToolStripMenuItem.Text = "&Guardar"
        '
        'CancelarToolStripMenuItem
        '
        Me.CancelarToolStripMenuItem.Enabled = False
        Me.CancelarToolStripMenuItem.Name = "CancelarToolStripMenuItem"
        Me.CancelarToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.CancelarToolStripMenuItem.Text = "&Cancelar"
        '
        'EliminarProductoToolStripMenuItem
        '
        Me.EliminarProductoToolStripMenuItem.Name = "EliminarProductoToolStripMenuItem"
        Me.EliminarProductoToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.EliminarProductoToolStripMenuItem.Text = "Eliminar &Producto"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(198, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'EdiciónToolStripMenuItem
        '
        Me.EdiciónToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModificarYAgregarToolStripMenuItem, Me.OtrosToolStripMenuItem, Me.ModificarCódigoDeProductoToolStripMenuItem, Me.EntradaDeProToolStripMenuItem, Me.DescomprometerExistenciasDeEsteCodiToolStripMenuItem, Me.DuplicarImagenDeProductoToolStripMenuItem, Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem, Me.ToolStripMenuItem2, Me.EditarInformaciónDeLotesDeInventarioToolStripMenuItem, Me.editarcoloresMenu, Me.TrasladoEntreClientesToolStripMenuItem})
        Me.EdiciónToolStripMenuItem.Name = "EdiciónToolStripMenuItem"
        Me.EdiciónToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.EdiciónToolStripMenuItem.Text = "&Edición"
        '
        'ModificarYAgregarToolStripMenuItem
        '
        Me.ModificarYAgregarToolStripMenuItem.Image = My.Resources.Resources.style_edit
        Me.ModificarYAgregarToolStripMenuItem.Name = "ModificarYAgregarToolStripMenuItem"
        Me.ModificarYAgregarToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.ModificarYAgregarToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.ModificarYAgregarToolStripMenuItem.Text = "&Modificar Datos del producto"
        '
        'OtrosToolStripMenuItem
        '
        Me.OtrosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgregarSerialesToolStripMenuItem, Me.InsertarImagenDeProductoToolStripMenuItem1, Me.DesaspciarImagenDeProductoToolStripMenuItem})
        Me.OtrosToolStripMenuItem.Name = "OtrosToolStripMenuItem"
        Me.OtrosToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.OtrosToolStripMenuItem.Text = "Otros"
        '
        'AgregarSerialesToolStripMenuItem
        '
        Me.AgregarSerialesToolStripMenuItem.Name = "AgregarSerialesToolStripMenuItem"
        Me.AgregarSerialesToolStripMenuItem.Size = New System.Drawing.Size(283, 22)
        Me.AgregarSerialesToolStripMenuItem.Text = "Agregar / Editar Seriales"
        '
        'InsertarImagenDeProductoToolStripMenuItem1
        '
        Me.InsertarImagenDeProductoToolStripMenuItem1.Name = "InsertarImagenDeProductoToolStripMenuItem1"
        Me.InsertarImagenDeProductoToolStripMenuItem1.Size = New System.Drawing.Size(283, 22)
        Me.InsertarImagenDeProductoToolStripMenuItem1.Text = "Agregar / Cambiar Imagen de producto"
        '
        'DesaspciarImagenDeProductoToolStripMenuItem
        '
        Me.DesaspciarImagenDeProductoToolStripMenuItem.Name = "DesaspciarImagenDeProductoToolStripMenuItem"
        Me.DesaspciarImagenDeProductoToolStripMenuItem.Size = New System.Drawing.Size(283, 22)
        Me.DesaspciarImagenDeProductoToolStripMenuItem.Text = "Eliminar Imagen Asociada al producto"
        '
        'ModificarCódigoDeProductoToolStripMenuItem
        '
        Me.ModificarCódigoDeProductoToolStripMenuItem.Name = "ModificarCódigoDeProductoToolStripMenuItem"
        Me.ModificarCódigoDeProductoToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.ModificarCódigoDeProductoToolStripMenuItem.Text = "&Cambiar Código de producto"
        '
        'EntradaDeProToolStripMenuItem
        '
        Me.EntradaDeProToolStripMenuItem.Name = "EntradaDeProToolStripMenuItem"
        Me.EntradaDeProToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.EntradaDeProToolStripMenuItem.Text = "Entrada Manual de Existencias"
        '
        'DescomprometerExistenciasDeEsteCodiToolStripMenuItem
        '
        Me.DescomprometerExistenciasDeEsteCodiToolStripMenuItem.Name = "DescomprometerExistenciasDeEsteCodiToolStripMenuItem"
        Me.DescomprometerExistenciasDeEsteCodiToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.DescomprometerExistenciasDeEsteCodiToolStripMenuItem.Text = "&Descomprometer Existencias"
        '
        'DuplicarImagenDeProductoToolStripMenuItem
        '
        Me.DuplicarImagenDeProductoToolStripMenuItem.Name = "DuplicarImagenDeProductoToolStripMenuItem"
        Me.DuplicarImagenDeProductoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.DuplicarImagenDeProductoToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.DuplicarImagenDeProductoToolStripMenuItem.Text = "Duplicar Datos de Producto Anterior"
        '
        'DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem
        '
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Enabled = False
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Name = "DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem"
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear campo de Porcentaje de Ganancia"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(342, 22)
        Me.ToolStripMenuItem2.Text = "Editar Composición de Producto Compuesto"
        '
        'EditarInformaciónDeLotesDeInventarioToolStripMenuItem
        '
        Me.EditarInformaciónDeLotesDeInventarioToolStripMenuItem.Name = "EditarInformaciónDeLotesDeInventarioToolStripMenuItem"
        Me.EditarInformaciónDeLotesDeInventarioToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.EditarInformaciónDeLotesDeInventarioToolStripMenuItem.Text = "Editar Información de Lotes de Inventario"
        '
        'editarcoloresMenu
        '
        Me.editarcoloresMenu.Image = My.Resources.Resources.tallasyc
        Me.editarcoloresMenu.Name = "editarcoloresMenu"
        Me.editarcoloresMenu.Size = New System.Drawing.Size(342, 22)
        Me.editarcoloresMenu.Text = "Editar Información de Tallas y/o Colores"
        '
        'TrasladoEntreClientesToolStripMenuItem
        '
        Me.TrasladoEntreClientesToolStripMenuItem.Name = "TrasladoEntreClientesToolStripMenuItem"
        Me.TrasladoEntreClientesToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.TrasladoEntreClientesToolStripMenuItem.Text = "Traslado Local rápido entre depositos"
        '
        'AvanzadosToolStripMenuItem
        '
        Me.AvanzadosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AfectanATodoElInventarioToolStripMenuItem, Me.InformeDeCostoDeInventarioToolStripMenuItem, Me.InformeGerencialValorizadoDeInventarioToolStripMenuItem, Me.VerEsteProductoEnTodosLosCompuestosToolStripMenuItem})
        Me.AvanzadosToolStripMenuItem.Name = "AvanzadosToolStripMenuItem"
        Me.AvanzadosToolStripMenuItem.Size = New System.Drawing.Size(100, 20)
        Me.AvanzadosToolStripMenuItem.Text = "Otras Opciones"
        '
        'AfectanATodoElInventarioToolStripMenuItem
        '
        Me.AfectanATodoElInventarioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem, Me.ImprimirToolStripMenuItem, Me.ActualizaciónDeProductosEnBalanzasToolStripMenuItem, Me.ToolStripSeparator9, Me.PrepararInformeDeAuditoríaToolStripMenuItem, Me.ObtenerListadoDeLotesToolStripMenuItem, Me.RecopilarListadoDeProductosConTallasYColoresToolStripMenuItem, Me.mnulisprodcomp, Me.DescomprometerTodosLosPToolStripMenuItem})
        Me.AfectanATodoElInventarioToolStripMenuItem.Name = "AfectanATodoElInventarioToolStripMenuItem"
        Me.AfectanATodoElInventarioToolStripMenuItem.Size = New System.Drawing.Size(301, 22)
        Me.AfectanATodoElInventarioToolStripMenuItem.Text = "Afectan a todo el Inventario"
        '
        'AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem
        '
        Me.AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem.Name = "AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem"
        Me.AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem.Size = New System.Drawing.Size(386, 22)
        Me.AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem.Text = "Edición avanzada de productos"
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Size = New System.Drawing.Size(386, 22)
        Me.ImprimirToolStripMenuItem.Text = "Imprimir o Exportar Inventario"
        '
        'ActualizaciónDeProductosEnBalanzasToolStripMenuItem
        '
        Me.ActualizaciónDeProductosEnBalanzasToolStripMenuItem.Name = "ActualizaciónDeProductosEnBalanzasToolStripMenuItem"
        Me.ActualizaciónDeProductosEnBalanzasToolStripMenuItem.Size = New System.Drawing.Size(386, 22)
        Me.ActualizaciónDeProductosEnBalanzasToolStripMenuItem.Text = "Actualización de Productos en Balanzas Digitales"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(383, 6)
        '
        'PrepararInformeDeAuditoríaToolStripMenuItem
        '
        Me.PrepararInformeDeAuditoríaToolStripMenuItem.Name = "PrepararInformeDeAuditoríaToolStripMenuItem"
        Me.PrepararInformeDeAuditoríaToolStripMenuItem.Size = New System.Drawing.Size(386, 22)
        Me.PrepararInformeDeAuditoríaToolStripMenuItem.Text = "Preparar informe de Auditoría de Existencias"
        '
        'ObtenerListadoDeLotesToolStripMenuItem
        '
        Me.ObtenerListadoDeLotesToolStripMenuItem.Name = "ObtenerListadoDeLotesToolStripMenuItem"
        Me.ObtenerListadoDeLotesToolStripMenuItem.Size = New System.Drawing.Size(386, 22)
        Me.ObtenerListadoDeLotesToolStripMenuItem.Text = "Recopilar Listado de Lotes"
        '
        'RecopilarListadoDeProductosConTallasYColoresToolStripMenuItem
        '
        Me.RecopilarListadoDeProductosConTallasYColoresToolStripMenuItem.Name = "RecopilarListadoDeProductosConTallasYColoresToolStripMenuItem"
        Me.RecopilarListadoDeProductosConTallasYColoresToolStripMenuItem.Size = New System.Drawing.Size(386, 22)
        Me.RecopilarListadoDeProductosConTallasYColoresToolStripMenuItem.Text = "Recopilar Listado de Productos con tallas y colores"
        '
        'mnulisprodcomp
        '
        Me.mnulisprodcomp.Name = "mnulisprodcomp"
        Me.mnulisprodcomp.Size = New System.Drawing.Size(386, 22)
        Me.mnulisprodcomp.Text = "Recopilar Listado de Productos compuestos y su contenido"
        '
        'DescomprometerTodosLosPToolStripMenuItem
        '
        Me.DescomprometerTodosLosPToolStripMenuItem.Name = "DescomprometerTodosLosPToolStripMenuItem"
        Me.DescomprometerTodosLosPToolStripMenuItem.Size = New System.Drawing.Size(386, 22)
        Me.DescomprometerTodosLosPToolStripMenuItem.Text = "Descomprometer todas las existencias"
        '
        'InformeDeCostoDeInventarioToolStripMenuItem
        '
        Me.InformeDeCostoDeInventarioToolStripMenuItem.Name = "InformeDeCostoDeInventarioToolStripMenuItem"
        Me.InformeDeCostoDeInventarioToolStripMenuItem.Size = New System.Drawing.Size(301, 22)
        Me.InformeDeCostoDeInventarioToolStripMenuItem.Text = "&Informe Gerencial de costo de Inventario"
        '
        'InformeGerencialValorizadoDeInventarioToolStripMenuItem
        '
        Me.InformeGerencialValorizadoDeInventarioToolStripMenuItem.Name = "InformeGerencialValorizadoDeInventarioToolStripMenuItem"
        Me.InformeGerencialValorizadoDeInventarioToolStripMenuItem.Size = New System.Drawing.Size(301, 22)
        Me.InformeGerencialValorizadoDeInventarioToolStripMenuItem.Text = "Informe Gerencial Valorizado de Inventario"
        '
        'VerEsteProductoEnTodosLosCompuestosToolStripMenuItem
        '
        Me.VerEsteProductoEnTodosLosCompuestosToolStripMenuItem.Name = "VerEsteProductoEnTodosLosCompuestosToolStripMenuItem"
        Me.VerEsteProductoEnTodosLosCompuestosToolStripMenuItem.Size = New System.Drawing.Size(301, 22)
        Me.VerEsteProductoEnTodosLosCompuestosToolStripMenuItem.Text = "Ver este producto en todos los compuestos"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 78)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(787, 631)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage1.Controls.Add(Me.ChkVendeNegativo)
        Me.TabPage1.Controls.Add(Me.lblvtasalocal)
        Me.TabPage1.Controls.Add(Me.Label139)
        Me.TabPage1.Controls.Add(Me.Label138)
        Me.TabPage1.Controls.Add(Me.txtubicaplace)
        Me.TabPage1.Controls.Add(Me.txtidsublineaA)
        Me.TabPage1.Controls.Add(Me.lblmaxexisteavailable)
        Me.TabPage1.Controls.Add(Me.Label137)
        Me.TabPage1.Controls.Add(Me.Label136)
        Me.TabPage1.Controls.Add(Me.txtclasificacion)
        Me.TabPage1.Controls.Add(Me.cmdsublineaa)
        Me.TabPage1.Controls.Add(Me.Label135)
        Me.TabPage1.Controls.Add(Me.Label134)
        Me.TabPage1.Controls.Add(Me.chklock)
        Me.TabPage1.Controls.Add(Me.Label129)
        Me.TabPage1.Controls.Add(Me.txtdeposito10)
        Me.TabPage1.Controls.Add(Me.Label130)
        Me.TabPage1.Controls.Add(Me.txtdeposito9)
        Me.TabPage1.Controls.Add(Me.Label131)
        Me.TabPage1.Controls.Add(Me.Label132)
        Me.TabPage1.Controls.Add(Me.txtdeposito6)
        Me.TabPage1.Controls.Add(Me.Label133)
        Me.TabPage1.Controls.Add(Me.txtdeposito7)
        Me.TabPage1.Controls.Add(Me.txtdeposito8)
        Me.TabPage1.Controls.Add(Me.Label128)
        Me.TabPage1.Controls.Add(Me.txtdeposito5)
        Me.TabPage1.Controls.Add(Me.Label58)
        Me.TabPage1.Controls.Add(Me.txtdeposito4)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.txtespecie)
        Me.TabPage1.Controls.Add(Me.txtlitros)
        Me.TabPage1.Controls.Add(Me.Label125)
        Me.TabPage1.Controls.Add(Me.txtgrado)
        Me.TabPage1.Controls.Add(Me.Label126)
        Me.TabPage1.Controls.Add(Me.Label127)
        Me.TabPage1.Controls.Add(Me.Label93)
        Me.TabPage1.Controls.Add(Me.Label124)
        Me.TabPage1.Controls.Add(Me.Label115)
        Me.TabPage1.Controls.Add(Me.Label114)
        Me.TabPage1.Controls.Add(Me.Label88)
        Me.TabPage1.Controls.Add(Me.Label68)
        Me.TabPage1.Controls.Add(Me.Label55)
        Me.TabPage1.Controls.Add(Me.Label54)
        Me.TabPage1.Controls.Add(Me.PictureBox3)
        Me.TabPage1.Controls.Add(Me.datfechavence)
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.TabPage1.Controls.Add(Me.chkvencimeinto)
        Me.TabPage1.Controls.Add(Me.Label150)
        Me.TabPage1.Controls.Add(Me.lblcostohistoric)
        Me.TabPage1.Controls.Add(Me.Label118)
        Me.TabPage1.Controls.Add(Me.lblcostofullMain)
        Me.TabPage1.Controls.Add(Me.Label116)
        Me.TabPage1.Controls.Add(Me.Label91)
        Me.TabPage1.Controls.Add(Me.lblbcambio)
        Me.TabPage1.Controls.Add(Me.Label112)
        Me.TabPage1.Controls.Add(Me.lblCostoOtrMoney)
        Me.TabPage1.Controls.Add(Me.Label94)
        Me.TabPage1.Controls.Add(Me.lblpcosto1)
        Me.TabPage1.Controls.Add(Me.lblcfor)
        Me.TabPage1.Controls.Add(Me.Label92)
        Me.TabPage1.Controls.Add(Me.lblpciva)
        Me.TabPage1.Controls.Add(Me.Label57)
        Me.TabPage1.Controls.Add(Me.lblenfact)
        Me.TabPage1.Controls.Add(Me.Label90)
        Me.TabPage1.Controls.Add(Me.txtprcosto2)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.lblprcosto2)
        Me.TabPage1.Controls.Add(Me.Label121)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.lnldicelo)
        Me.TabPage1.Controls.Add(Me.txtprcosto1)
        Me.TabPage1.Controls.Add(Me.lblcrearaqui)
        Me.TabPage1.Controls.Add(Me.Label120)
        Me.TabPage1.Controls.Add(Me.lblprcosto1)
        Me.TabPage1.Controls.Add(Me.txt2mas)
        Me.TabPage1.Controls.Add(Me.txtcostfact)
        Me.TabPage1.Controls.Add(Me.Label119)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.txtexistencia)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label117)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label113)
        Me.TabPage1.Controls.Add(Me.Label111)
        Me.TabPage1.Controls.Add(Me.cmbuni)
        Me.TabPage1.Controls.Add(Me.Chkcolores)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.txtgarantia)
        Me.TabPage1.Controls.Add(Me.chktallas)
        Me.TabPage1.Controls.Add(Me.txtref)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.chklotes)
        Me.TabPage1.Controls.Add(Me.txtdescribe)
        Me.TabPage1.Controls.Add(Me.Label51)
        Me.TabPage1.Controls.Add(Me.cmdgarantia)
        Me.TabPage1.Controls.Add(Me.Label59)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txtdeposito1)
        Me.TabPage1.Controls.Add(Me.cmbiva)
        Me.TabPage1.Controls.Add(Me.txtmaxcomis)
        Me.TabPage1.Controls.Add(Me.txtdepartamento)
        Me.TabPage1.Controls.Add(Me.Label64)
        Me.TabPage1.Controls.Add(Me.txtagotado)
        Me.TabPage1.Controls.Add(Me.txtmaxdesc)
        Me.TabPage1.Controls.Add(Me.Label62)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.txtidsublinea)
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label66)
        Me.TabPage1.Controls.Add(Me.TxtsubDepartamento)
        Me.TabPage1.Controls.Add(Me.txtpzmax)
        Me.TabPage1.Controls.Add(Me.cmbqtyempaque)
        Me.TabPage1.Controls.Add(Me.txtdeposito2)
        Me.TabPage1.Controls.Add(Me.cmbtipoA)
        Me.TabPage1.Controls.Add(Me.chkrestringe)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.cmdmarca)
        Me.TabPage1.Controls.Add(Me.Label61)
        Me.TabPage1.Controls.Add(Me.Label87)
        Me.TabPage1.Controls.Add(Me.txtdeposito3)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.txtenproduce)
        Me.TabPage1.Controls.Add(Me.txtidmarca)
        Me.TabPage1.Controls.Add(Me.Label60)
        Me.TabPage1.Controls.Add(Me.txtapartadoe)
        Me.TabPage1.Controls.Add(Me.txtprecio1)
        Me.TabPage1.Controls.Add(Me.txtprovee)
        Me.TabPage1.Controls.Add(Me.txtcomprometido)
        Me.TabPage1.Controls.Add(Me.txtmarca)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.cmbempaque)
        Me.TabPage1.Controls.Add(Me.txtsucursal)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.txtprecio2)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label110)
        Me.TabPage1.Controls.Add(Me.cmdsublinea)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.txtextras)
        Me.TabPage1.Controls.Add(Me.Label109)
        Me.TabPage1.Controls.Add(Me.txtiddep)
        Me.TabPage1.Controls.Add(Me.txtprecio3)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label108)
        Me.TabPage1.Controls.Add(Me.cmddepart)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.Label107)
        Me.TabPage1.Controls.Add(Me.txtidprovee)
        Me.TabPage1.Controls.Add(Me.txtprecio4)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label106)
        Me.TabPage1.Controls.Add(Me.Label71)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.cmbmonedappal)
        Me.TabPage1.Controls.Add(Me.Label105)
        Me.TabPage1.Controls.Add(Me.Label67)
        Me.TabPage1.Controls.Add(Me.txtpr1)
        Me.TabPage1.Controls.Add(Me.Label73)
        Me.TabPage1.Controls.Add(Me.Label104)
        Me.TabPage1.Controls.Add(Me.txtpr2)
        Me.TabPage1.Controls.Add(Me.Label75)
        Me.TabPage1.Controls.Add(Me.Label103)
        Me.TabPage1.Controls.Add(Me.Label46)
        Me.TabPage1.Controls.Add(Me.txtpr3)
        Me.TabPage1.Controls.Add(Me.Label76)
        Me.TabPage1.Controls.Add(Me.Label102)
        Me.TabPage1.Controls.Add(Me.txtintercode)
        Me.TabPage1.Controls.Add(Me.txtpr4)
        Me.TabPage1.Controls.Add(Me.Label83)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label63)
        Me.TabPage1.Controls.Add(Me.txt3mas)
        Me.TabPage1.Controls.Add(Me.Label86)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.txtpr5)
        Me.TabPage1.Controls.Add(Me.Chkserial)
        Me.TabPage1.Controls.Add(Me.lblpreciop1)
        Me.TabPage1.Controls.Add(Me.Label101)
        Me.TabPage1.Controls.Add(Me.Label52)
        Me.TabPage1.Controls.Add(Me.Label50)
        Me.TabPage1.Controls.Add(Me.lblpreciop2)
        Me.TabPage1.Controls.Add(Me.txteiva1)
        Me.TabPage1.Controls.Add(Me.txtprecio5)
        Me.TabPage1.Controls.Add(Me.txtalerta)
        Me.TabPage1.Controls.Add(Me.lblpreciop3)
        Me.TabPage1.Controls.Add(Me.Label95)
        Me.TabPage1.Controls.Add(Me.Label56)
        Me.TabPage1.Controls.Add(Me.Label35)
        Me.TabPage1.Controls.Add(Me.lblpreciop4)
        Me.TabPage1.Controls.Add(Me.Label97)
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.TabPage1.Controls.Add(Me.Label96)
        Me.TabPage1.Controls.Add(Me.lblpreciop5)
        Me.TabPage1.Controls.Add(Me.Label98)
        Me.TabPage1.Controls.Add(Me.Label100)
        Me.TabPage1.Controls.Add(Me.Label99)
        Me.TabPage1.Controls.Add(Me.Label122)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(779, 601)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Producto"
        '
        'ChkVendeNegativo
        '
        Me.ChkVendeNegativo.AutoSize = True
        Me.ChkVendeNegativo.BackColor = System.Drawing.Color.Transparent
        Me.ChkVendeNegativo.Enabled = False
        Me.ChkVendeNegativo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkVendeNegativo.Location = New System.Drawing.Point(469, 1002)
        Me.ChkVendeNegativo.Name = "ChkVendeNegativo"
        Me.ChkVendeNegativo.Size = New System.Drawing.Size(148, 21)
        Me.ChkVendeNegativo.TabIndex = 668
        Me.ChkVendeNegativo.Text = "Vender sin Existencia"
        Me.ChkVendeNegativo.UseVisualStyleBackColor = False
        '
        'lblvtasalocal
        '
        Me.lblvtasalocal.BackColor = System.Drawing.Color.Gainsboro
        Me.lblvtasalocal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvtasalocal.ForeColor = System.Drawing.Color.Red
        Me.lblvtasalocal.Location = New System.Drawing.Point(610, 227)
        Me.lblvtasalocal.Name = "lblvtasalocal"
        Me.lblvtasalocal.Size = New System.Drawing.Size(126, 20)
        Me.lblvtasalocal.TabIndex = 528
        Me.lblvtasalocal.Text = "0"
        Me.lblvtasalocal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblvtasalocal.Visible = False
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.BackColor = System.Drawing.Color.Transparent
        Me.Label139.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label139.ForeColor = System.Drawing.Color.DarkCyan
        Me.Label139.Location = New System.Drawing.Point(466, 874)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(222, 13)
        Me.Label139.TabIndex = 527
        Me.Label139.Text = "Especifica un lugar o nivel en los estantes"
        '
        'Label138
        '
        Me.Label138.BackColor = System.Drawing.Color.Transparent
        Me.Label138.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.ForeColor = System.Drawing.Color.Black
        Me.Label138.Location = New System.Drawing.Point(49, 867)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(165, 25)
        Me.Label138.TabIndex = 526
        Me.Label138.Text = "Ubicaciones en Estanterías"
        Me.Label138.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtubicaplace
        '
        Me.txtubicaplace.Enabled = False
        Me.txtubicaplace.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtubicaplace.FormattingEnabled = True
        Me.txtubicaplace.Location = New System.Drawing.Point(224, 867)
        Me.txtubicaplace.MaxLength = 20
        Me.txtubicaplace.Name = "txtubicaplace"
        Me.txtubicaplace.Size = New System.Drawing.Size(230, 25)
        Me.txtubicaplace.TabIndex = 525
        '
        'txtidsublineaA
        '
        Me.txtidsublineaA.Enabled = False
        Me.txtidsublineaA.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidsublineaA.Location = New System.Drawing.Point(137, 107)
        Me.txtidsublineaA.MaxLength = 4
        Me.txtidsublineaA.Name = "txtidsublineaA"
        Me.txtidsublineaA.ReadOnly = True
        Me.txtidsublineaA.Size = New System.Drawing.Size(28, 25)
        Me.txtidsublineaA.TabIndex = 298
        Me.txtidsublineaA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblmaxexisteavailable
        '
        Me.lblmaxexisteavailable.BackColor = System.Drawing.Color.DimGray
        Me.lblmaxexisteavailable.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblmaxexisteavailable.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmaxexisteavailable.ForeColor = System.Drawing.Color.Gold
        Me.lblmaxexisteavailable.Location = New System.Drawing.Point(635, 672)
        Me.lblmaxexisteavailable.Name = "lblmaxexisteavailable"
        Me.lblmaxexisteavailable.Size = New System.Drawing.Size(100, 25)
        Me.lblmaxexisteavailable.TabIndex = 523
        Me.lblmaxexisteavailable.Text = "0"
        Me.lblmaxexisteavailable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label137
        '
        Me.Label137.BackColor = System.Drawing.Color.Transparent
        Me.Label137.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label137.ForeColor = System.Drawing.Color.Black
        Me.Label137.Location = New System.Drawing.Point(19, 106)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(116, 25)
        Me.Label137.TabIndex = 297
        Me.Label137.Text = "Clasificación"
        Me.Label137.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label136
        '
        Me.Label136.BackColor = System.Drawing.Color.DimGray
        Me.Label136.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label136.ForeColor = System.Drawing.Color.Gold
        Me.Label136.Location = New System.Drawing.Point(451, 672)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(184, 25)
        Me.Label136.TabIndex = 522
        Me.Label136.Text = "Total Existencias disponibles"
        Me.Label136.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtclasificacion
        '
        Me.txtclasificacion.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtclasificacion.Location = New System.Drawing.Point(166, 107)
        Me.txtclasificacion.MaxLength = 70
        Me.txtclasificacion.Name = "txtclasificacion"
        Me.txtclasificacion.ReadOnly = True
        Me.txtclasificacion.Size = New System.Drawing.Size(249, 25)
        Me.txtclasificacion.TabIndex = 296
        '
        'cmdsublineaa
        '
        Me.cmdsublineaa.Enabled = False
        Me.cmdsublineaa.Location = New System.Drawing.Point(418, 106)
        Me.cmdsublineaa.Name = "cmdsublineaa"
        Me.cmdsublineaa.Size = New System.Drawing.Size(38, 26)
        Me.cmdsublineaa.TabIndex = 295
        Me.cmdsublineaa.Text = "..."
        Me.cmdsublineaa.UseVisualStyleBackColor = True
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.BackColor = System.Drawing.Color.Transparent
        Me.Label135.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label135.ForeColor = System.Drawing.Color.DarkCyan
        Me.Label135.Location = New System.Drawing.Point(392, 813)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(316, 13)
        Me.Label135.TabIndex = 521
        Me.Label135.Text = "Determina si el producto esta bloqueado o no para la venta"
        '
        'Label134
        '
        Me.Label134.BackColor = System.Drawing.Color.Transparent
        Me.Label134.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.ForeColor = System.Drawing.Color.Black
        Me.Label134.Location = New System.Drawing.Point(352, 786)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(135, 25)
        Me.Label134.TabIndex = 520
        Me.Label134.Text = "Status de Producto"
        Me.Label134.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chklock
        '
        Me.chklock.AutoSize = True
        Me.chklock.BackColor = System.Drawing.Color.Transparent
        Me.chklock.Enabled = False
        Me.chklock.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.chklock.Location = New System.Drawing.Point(493, 789)
        Me.chklock.Name = "chklock"
        Me.chklock.Size = New System.Drawing.Size(171, 24)
        Me.chklock.TabIndex = 519
        Me.chklock.Text = "Producto Bloqueado"
        Me.chklock.UseVisualStyleBackColor = False
        '
        'Label129
        '
        Me.Label129.BackColor = System.Drawing.Color.Transparent
        Me.Label129.Font = New System.Drawing.Font("Segoe UI", 6.0!)
        Me.Label129.ForeColor = System.Drawing.Color.Black
        Me.Label129.Location = New System.Drawing.Point(635, 645)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(23, 25)
        Me.Label129.TabIndex = 518
        Me.Label129.Text = "d10"
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito10
        '
        Me.txtdeposito10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito10.Location = New System.Drawing.Point(660, 645)
        Me.txtdeposito10.MaxLength = 10
        Me.txtdeposito10.Name = "txtdeposito10"
        Me.txtdeposito10.ReadOnly = True
        Me.txtdeposito10.Size = New System.Drawing.Size(75, 25)
        Me.txtdeposito10.TabIndex = 517
        Me.txtdeposito10.Tag = "."
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
