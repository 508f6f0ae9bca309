Partial Class Clientes
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.dbg1 = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lf4 = New System.Windows.Forms.Label()
        Me.lf1 = New System.Windows.Forms.Label()
        Me.lf2 = New System.Windows.Forms.Label()
        Me.lf3 = New System.Windows.Forms.Label()
        Me.lg1 = New System.Windows.Forms.Label()
        Me.lg3 = New System.Windows.Forms.Label()
        Me.lg2 = New System.Windows.Forms.Label()
        Me.lg5 = New System.Windows.Forms.Label()
        Me.lg4 = New System.Windows.Forms.Label()
        Me.lf5 = New System.Windows.Forms.Label()
        Me.tlupdate = New System.Windows.Forms.ToolStripButton()
        Me.ActualizarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.dbcontrolintegral = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdcancel = New System.Windows.Forms.ToolStripButton()
        Me.chkagente = New System.Windows.Forms.CheckBox()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdsalvar = New System.Windows.Forms.ToolStripButton()
        Me.txtdesdef = New System.Windows.Forms.Label()
        Me.txtcompraf = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtultimabs = New System.Windows.Forms.Label()
        Me.txtrecordbs = New System.Windows.Forms.Label()
        Me.txtfcredito = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblpagadoaparta = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblabonoaparta = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblfechaaparta = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.Tlpagar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tlabonarAparte = New System.Windows.Forms.ToolStripButton()
        Me.tlremoverItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.Db2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TlNuevoApartado = New System.Windows.Forms.ToolStripButton()
        Me.TlDesabonar = New System.Windows.Forms.ToolStripButton()
        Me.tlprintaqui = New System.Windows.Forms.ToolStripButton()
        Me.lblhidemone = New System.Windows.Forms.Label()
        Me.lbltotalCtaApartados = New System.Windows.Forms.Label()
        Me.lbli1 = New System.Windows.Forms.Label()
        Me.lblex = New System.Windows.Forms.Label()
        Me.lblb3 = New System.Windows.Forms.Label()
        Me.lblb2 = New System.Windows.Forms.Label()
        Me.lblb1 = New System.Windows.Forms.Label()
        Me.lbliva = New System.Windows.Forms.Label()
        Me.lbldpor = New System.Windows.Forms.Label()
        Me.lblprr = New System.Windows.Forms.Label()
        Me.LBLSUBtotal = New System.Windows.Forms.Label()
        Me.lblrecarga = New System.Windows.Forms.Label()
        Me.lbltotcosto = New System.Windows.Forms.Label()
        Me.lblrenglon = New System.Windows.Forms.Label()
        Me.Lbldesc = New System.Windows.Forms.Label()
        Me.lblimpuestos = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblrefaparta = New System.Windows.Forms.Label()
        Me.lblfechaparatainicial = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lblidvende = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lblvende1 = New System.Windows.Forms.Label()
        Me.lbldespro = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblcomprabloq = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lbldespachos = New System.Windows.Forms.Label()
        Me.linksucur = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Dbpagohis = New System.Windows.Forms.DataGridView()
        Me.TlExporthis = New System.Windows.Forms.ToolStripButton()
        Me.cmbpriceaplica = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.txtddn = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtestado = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtcity = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Cmbclass = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtgrupo = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.lbldateinactive = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.lblb4 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.lblfechaconsigna = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbjuridica = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.lblidcl = New System.Windows.Forms.Label()
        Me.cmbidentifica = New System.Windows.Forms.ComboBox()
        Me.txtrif = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.cmbcontribuye = New System.Windows.Forms.ComboBox()
        Me.lblsaldoinf = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lblpagadoinf = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.lbldocstotal = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.chkvencidas = New System.Windows.Forms.CheckBox()
        Me.btnmoredata = New System.Windows.Forms.Button()
        Me.lblextradatos = New System.Windows.Forms.Label()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblsele = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblafavor = New System.Windows.Forms.Label()
        Me.lblafavor2 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.lblafavor1 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.tlaumentarsaldo = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tlincluirSaldoEnmoneda = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlincluirSaldoEnmoneda1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlincluirSaldoEnmoneda2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tldisminuyesaldo = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tldisminuirSaldoEnmoneda = New System.Windows.Forms.ToolStripMenuItem()
        Me.tldisminuirSaldoEnmoneda1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tldisminuirSaldoEnmoneda2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbladonde = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TodosLosPagosVinculadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlanularpago = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DatosDelClienteActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AvisoDeCobroParaClienteActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirDatosParaEnvioYoDespachoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReferenciaComercialToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnucusall = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucuscondeudas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucusconsaldoa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucusdeudaysaldoa = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.TxtMenbresia = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.BuscarPorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RifToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MembresiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblSecretKey = New System.Windows.Forms.Label()
        Me.TxtConsignaciones = New System.Windows.Forms.Label()
        Me.LblDeudaTotalApartados = New System.Windows.Forms.Label()
        Me.LblTotalDeuda = New System.Windows.Forms.Label()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.Lblopcione = New System.Windows.Forms.ToolStripLabel()
        Me.CmdConsult = New System.Windows.Forms.ToolStripButton()
        Me.Tlmonsel = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tlmonea = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmoneb = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmonec = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblMoneda = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuStrip1 = New MenuStrip()
        Me.ArchivoToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolStripSeparator1 = New ToolStripSeparator()
        Me.SalirToolStripMenuItem = New ToolStripMenuItem()
        Me.txtnombre = New TextBox()
        Me.Txtsearch = New TextBox()
        Me.Label3 = New Label()
        Me.Label18 = New Label()
        Me.txtdir = New TextBox()
        Me.Label2 = New Label()
        Me.txttel = New TextBox()
        Me.Label4 = New Label()
        Me.txtemail = New TextBox()
        Me.Label5 = New Label()
        Me.txtobserva = New TextBox()
        Me.Label6 = New Label()
        Me.chkvendei = New CheckBox()
        Me.Label8 = New Label()
        Me.txtidvende = New TextBox()
        Me.txtlimite = New TextBox()
        Me.Label7 = New Label()
        Me.chkstatus = New CheckBox()
        Me.Label10 = New Label()
        Me.Label14 = New Label()
        Me.Label13 = New Label()
        Me.StatusStrip1 = New StatusStrip()
        Me.ToolStripProgressBar1 = New ToolStripProgressBar()
        Me.txtvenden = New TextBox()
        Me.btnvende = New Button()
        Me.lblinforma = New Label()
        Me.DbFact = New DataGridView()
        Me.btngrupo = New Button()
        Me.Label16 = New Label()
        Me.txtidgrupo = New TextBox()
        Me.ToolTip1 = New ToolTip(Me.components)
        Me.BuscarPorListadosToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolStrip1 = New ToolStrip()
        Me.ToolStripButton1 = New ToolStripButton()
        Me.ToolStripButton2 = New ToolStripButton()
        Me.ToolStripButton3 = New ToolStripButton()
        Me.ToolStripButton4 = New ToolStripButton()
        Me.TableLayoutPanel2 = New TableLayoutPanel()
        Me.ToolStripButton7 = New ToolStripButton()
        Me.tlndb = New ToolStripButton()
        Me.ToolStripSeparator2 = New ToolStripSeparator()
        Me.ToolStripSeparator3 = New ToolStripSeparator()
        Me.Label15 = New Label()
        Me.tab2 = New TabControl()
        Me.TabPage3 = New TabPage()
        Me.TabPage4 = New TabPage()
        Me.TableLayoutPanel1 = New TableLayoutPanel()
        Me.Panel1 = New Panel()
        Me.Panel2 = New Panel()
        Me.Label17 = New Label()
        Me.TableLayoutPanel3 = New TableLayoutPanel()
        Me.Panel3 = New Panel()
        Me.cmbmoving = New ComboBox()
        Me.RadioButton2 = New RadioButton()
        Me.RadioButton1 = New RadioButton()
        Me.Label20 = New Label()
        Me.Label19 = New Label()
        Me.date2 = New DateTimePicker()
        Me.ToolStripSeparator23 = New ToolStripSeparator()
        Me.CmdExport = New ToolStripButton()
        Me.TLImprimir = New ToolStripButton()
        Me.ToolStripSeparator21 = New ToolStripSeparator()
        Me.Lblmonedafct = New Label()
        Me.MesActualToolStripMenuItem = New ToolStripMenuItem()
        Me.MesAnteriorToolStripMenuItem = New ToolStripMenuItem()
        Me.SemestreActualToolStripMenuItem = New ToolStripMenuItem()
        Me.AñoActualToolStripMenuItem = New ToolStripMenuItem()
        Me.tlseepayway = New ToolStripButton()
        Me.HoyToolStripMenuItem = New ToolStripMenuItem()
        Me.EstaSemanaToolStripMenuItem = New ToolStripMenuItem()
        Me.Label21 = New Label()
        Me.lblMOnedaApartado = New Label()
        Me.FuncionesAvanzadasToolStripMenuItem = New ToolStripMenuItem()
        Me.AjustarCuentasPorCobrarSegúnMonedaDefinidaToolStripMenuItem = New ToolStripMenuItem()
        Me.PermitirEditarDeudasManualmenteToolStripMenuItem = New ToolStripMenuItem()
        Me.TlAjustDeuda = New ToolStripButton()
        Me.TlSeeDocumentos = New ToolStripButton()
        Me.TableLayoutPanel11 = New TableLayoutPanel()
        Me.TableLayoutPanel5 = New TableLayoutPanel()
        Me.TabPage2 = New TabPage()
        Me.Panel9 = New Panel()
        Me.TableLayoutPanel12 = New TableLayoutPanel()
        Me.Label50 = New Label()
        Me.Label55 = New Label()
        Me.LblTotalDeudaApartN = New Label()
        Me.LblTsaldoApartadoN = New Label()
        Me.Label62 = New Label()
        Me.LblPagadoApartN = New Label()
        Me.TableLayoutPanel13 = New TableLayoutPanel()
        Me.LblI3 = New Label()
        Me.Lbli2 = New Label()
        Me.lblTotalarticulos = New Label()
        Me.lbldocstotalClon = New Label()
        Me.lblpagadoinfClon = New Label()
        Me.lblsaldoinfClon = New Label()
        Me.LblTotalDeudaApartNClon = New Label()
        Me.LblPagadoApartNClon = New Label()
        Me.LblTsaldoApartadoNClon = New Label()
        Me.TlFiniquitar = New ToolStripDropDownButton()
        Me.FacturarToolStripMenuItem = New ToolStripMenuItem()
        Me.NotaDeEntregaToolStripMenuItem = New ToolStripMenuItem()
        Me.TlRedefineApartado = New ToolStripButton()
        Me.lblmonedaNTE = New Label()
        Me.TlCambirTasaDivisa = New ToolStripButton()
        Me.LblTasaCambioDeuda = New ToolStripLabel()
        Me.TlPrintHis = New ToolStripButton()
        Me.ToolStripSeparator13 = New ToolStripSeparator()
        Me.RestaurarLasCuentasPorCobrarAlOriginalDeLosDocumentosToolStripMenuItem = New ToolStripMenuItem()
        Me.lblClonCliente = New Label()
        Me.ToolStripDropDownButton2 = New ToolStripDropDownButton()
        Me.PorCobrarToolStripMenuItem = New ToolStripMenuItem()
        Me.CobradosToolStripMenuItem = New ToolStripMenuItem()
        Me.lblTitulDoc = New Label()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.BuscarPorToolStripMenuItem, Me.FuncionesAvanzadasToolStripMenuItem})
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActualizarToolStripMenuItem, Me.ToolStripSeparator10, Me.BuscarPorListadosToolStripMenuItem, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'ActualizarToolStripMenuItem
        '
        Me.ActualizarToolStripMenuItem.Name = "ActualizarToolStripMenuItem"
        Me.ActualizarToolStripMenuItem.Text = "Actualizar"
        '
        'BuscarPorListadosToolStripMenuItem
        '
        Me.BuscarPorListadosToolStripMenuItem.Name = "BuscarPorListadosToolStripMenuItem"
        Me.BuscarPorListadosToolStripMenuItem.Text = "Buscar por listados"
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
        'BuscarPorToolStripMenuItem
        '
        Me.BuscarPorToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RifToolStripMenuItem, Me.IDToolStripMenuItem, Me.MembresiaToolStripMenuItem})
        Me.BuscarPorToolStripMenuItem.Name = "BuscarPorToolStripMenuItem"
        Me.BuscarPorToolStripMenuItem.Text = "Buscar por"
        '
        'RifToolStripMenuItem
        '
        Me.RifToolStripMenuItem.Name = "RifToolStripMenuItem"
        Me.RifToolStripMenuItem.Text = "RIF"
        '
        'IDToolStripMenuItem
        '
        Me.IDToolStripMenuItem.Name = "IDToolStripMenuItem"
        Me.IDToolStripMenuItem.Text = "ID"
        '
        'MembresiaToolStripMenuItem
        '
        Me.MembresiaToolStripMenuItem.Name = "MembresiaToolStripMenuItem"
        Me.MembresiaToolStripMenuItem.Text = "Membresía"
        '
        'FuncionesAvanzadasToolStripMenuItem
        '
        Me.FuncionesAvanzadasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AjustarCuentasPorCobrarSegúnMonedaDefinidaToolStripMenuItem, Me.PermitirEditarDeudasManualmenteToolStripMenuItem, Me.ToolStripSeparator13, Me.RestaurarLasCuentasPorCobrarAlOriginalDeLosDocumentosToolStripMenuItem})
        Me.FuncionesAvanzadasToolStripMenuItem.Name = "FuncionesAvanzadasToolStripMenuItem"
        Me.FuncionesAvanzadasToolStripMenuItem.Text = "Funciones avanzadas"
        '
        'AjustarCuentasPorCobrarSegúnMonedaDefinidaToolStripMenuItem
        '
        Me.AjustarCuentasPorCobrarSegúnMonedaDefinidaToolStripMenuItem.Name = "AjustarCuentasPorCobrarSegúnMonedaDefinidaToolStripMenuItem"
        Me.AjustarCuentasPorCobrarSegúnMonedaDefinidaToolStripMenuItem.Text = "Ajustar cuentas por cobrar según moneda definida"
        '
        'PermitirEditarDeudasManualmenteToolStripMenuItem
        '
        Me.PermitirEditarDeudasManualmenteToolStripMenuItem.Name = "PermitirEditarDeudasManualmenteToolStripMenuItem"
        Me.PermitirEditarDeudasManualmenteToolStripMenuItem.Text = "Permitir editar deudas manualmente"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'RestaurarLasCuentasPorCobrarAlOriginalDeLosDocumentosToolStripMenuItem
        '
        Me.RestaurarLasCuentasPorCobrarAlOriginalDeLosDocumentosToolStripMenuItem.Name = "RestaurarLasCuentasPorCobrarAlOriginalDeLosDocumentosToolStripMenuItem"
        Me.RestaurarLasCuentasPorCobrarAlOriginalDeLosDocumentosToolStripMenuItem.Text = "Restaurar las cuentas por cobrar al original de los documentos"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripSeparator2, Me.ToolStripButton4, Me.ToolStripButton7, Me.tlndb, Me.ToolStripSeparator3, Me.ToolStripButton6, Me.ToolStripDropDownButton1, Me.ToolStripSeparator21, Me.ToolStripButton12})
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Nuevo"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "Modificar"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Text = "Eliminar"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "Buscar"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Text = "Correo"
        '
        'tlndb
        '
        Me.tlndb.Name = "tlndb"
        Me.tlndb.Text = "Nota de débito"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatosDelClienteActualToolStripMenuItem, Me.AvisoDeCobroParaClienteActualToolStripMenuItem, Me.ToolStripSeparator18, Me.ImprimirDatosParaEnvioYoDespachoToolStripMenuItem, Me.ReferenciaComercialToolStripMenuItem1})
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Text = "Imprimir"
        '
        'DatosDelClienteActualToolStripMenuItem
        '
        Me.DatosDelClienteActualToolStripMenuItem.Name = "DatosDelClienteActualToolStripMenuItem"
        Me.DatosDelClienteActualToolStripMenuItem.Text = "Datos del cliente actual"
        '
        'AvisoDeCobroParaClienteActualToolStripMenuItem
        '
        Me.AvisoDeCobroParaClienteActualToolStripMenuItem.Name = "AvisoDeCobroParaClienteActualToolStripMenuItem"
        Me.AvisoDeCobroParaClienteActualToolStripMenuItem.Text = "Aviso de cobro para el cliente actual"
        '
        'ImprimirDatosParaEnvioYoDespachoToolStripMenuItem
        '
        Me.ImprimirDatosParaEnvioYoDespachoToolStripMenuItem.Name = "ImprimirDatosParaEnvioYoDespachoToolStripMenuItem"
        Me.ImprimirDatosParaEnvioYoDespachoToolStripMenuItem.Text = "Datos para envío y/o despacho"
        '
        'ReferenciaComercialToolStripMenuItem1
        '
        Me.ReferenciaComercialToolStripMenuItem1.Name = "ReferenciaComercialToolStripMenuItem1"
        Me.ReferenciaComercialToolStripMenuItem1.Text = "Referencia comercial"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucusall, Me.ToolStripSeparator20, Me.mnucuscondeudas, Me.mnucusconsaldoa, Me.mnucusdeudaysaldoa})
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Text = "Listados"
        '
        'mnucusall
        '
        Me.mnucusall.Name = "mnucusall"
        Me.mnucusall.Text = "Todos los clientes"
        '
        'mnucuscondeudas
        '
        Me.mnucuscondeudas.Name = "mnucuscondeudas"
        Me.mnucuscondeudas.Text = "Clientes con deuda"
        '
        'mnucusconsaldoa
        '
        Me.mnucusconsaldoa.Name = "mnucusconsaldoa"
        Me.mnucusconsaldoa.Text = "Clientes con saldo a favor"
        '
        'mnucusdeudaysaldoa
        '
        Me.mnucusdeudaysaldoa.Name = "mnucusdeudaysaldoa"
        Me.mnucusdeudaysaldoa.Text = "Clientes con deuda y saldo a favor"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Text = "Salir"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlupdate, Me.ToolStripSeparator4, Me.cmdcancel, Me.cmdsalvar, Me.ToolStripSeparator9, Me.Tlpagar, Me.ToolStripSeparator8, Me.tlaumentarsaldo, Me.tldisminuyesaldo})
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'tlupdate
        '
        Me.tlupdate.Name = "tlupdate"
        Me.tlupdate.Text = "Actualizar"
        '
        'cmdcancel
        '
        Me.cmdcancel.Enabled = False
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Text = "Cancelar"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'cmdsalvar
        '
        Me.cmdsalvar.Enabled = False
        Me.cmdsalvar.Name = "cmdsalvar"
        Me.cmdsalvar.Text = "Guardar"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'Tlpagar
        '
        Me.Tlpagar.Name = "Tlpagar"
        Me.Tlpagar.Text = "Pagar"
        '
        'tlaumentarsaldo
        '
        Me.tlaumentarsaldo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlincluirSaldoEnmoneda, Me.tlincluirSaldoEnmoneda1, Me.tlincluirSaldoEnmoneda2})
        Me.tlaumentarsaldo.Name = "tlaumentarsaldo"
        Me.tlaumentarsaldo.Text = "Aumentar saldo a favor"
        '
        'tlincluirSaldoEnmoneda
        '
        Me.tlincluirSaldoEnmoneda.Name = "tlincluirSaldoEnmoneda"
        Me.tlincluirSaldoEnmoneda.Text = "En moneda principal"
        '
        'tlincluirSaldoEnmoneda1
        '
        Me.tlincluirSaldoEnmoneda1.Name = "tlincluirSaldoEnmoneda1"
        Me.tlincluirSaldoEnmoneda1.Text = "En primera moneda alterna"
        '
        'tlincluirSaldoEnmoneda2
        '
        Me.tlincluirSaldoEnmoneda2.Name = "tlincluirSaldoEnmoneda2"
        Me.tlincluirSaldoEnmoneda2.Text = "En segunda moneda alterna"
        '
        'tldisminuyesaldo
        '
        Me.tldisminuyesaldo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tldisminuirSaldoEnmoneda, Me.tldisminuirSaldoEnmoneda1, Me.tldisminuirSaldoEnmoneda2})
        Me.tldisminuyesaldo.Name = "tldisminuyesaldo"
        Me.tldisminuyesaldo.Text = "Disminuir saldo a favor"
        '
        'tldisminuirSaldoEnmoneda
        '
        Me.tldisminuirSaldoEnmoneda.Name = "tldisminuirSaldoEnmoneda"
        Me.tldisminuirSaldoEnmoneda.Text = "En moneda principal"
        '
        'tldisminuirSaldoEnmoneda1
        '
        Me.tldisminuirSaldoEnmoneda1.Name = "tldisminuirSaldoEnmoneda1"
        Me.tldisminuirSaldoEnmoneda1.Text = "En primera moneda alterna"
        '
        'tldisminuirSaldoEnmoneda2
        '
        Me.tldisminuirSaldoEnmoneda2.Name = "tldisminuirSaldoEnmoneda2"
        Me.tldisminuirSaldoEnmoneda2.Text = "En segunda moneda alterna"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1})
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        '
        'tab2
        '
        Me.tab2.Controls.Add(Me.TabPage6)
        Me.tab2.Controls.Add(Me.TabPage2)
        Me.tab2.Controls.Add(Me.TabPage3)
        Me.tab2.Controls.Add(Me.TabPage4)
        Me.tab2.Controls.Add(Me.TabPage5)
        Me.tab2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab2.Name = "tab2"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Label113)
        Me.TabPage6.Controls.Add(Me.TableLayoutPanel10)
        Me.TabPage6.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Text = "Datos del Cliente"
        '
        'Label113
        '
        Me.Label113.Location = New System.Drawing.Point(6, 6)
        Me.Label113.Size = New System.Drawing.Size(1176, 20)
        Me.Label113.Name = "Label113"
        Me.Label113.Text = "Datos del Cliente"
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 4
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 168.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 420.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 168.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 420.0!))
        Me.TableLayoutPanel10.RowCount = 18
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.txtrif, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label3, 2, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Txtsearch, 3, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label18, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.txtnombre, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Label58, 2, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblidcl, 3, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.txtdir, 1, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.Label4, 2, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.txttel, 3, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.Label5, 0, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.txtemail, 1, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.Label6, 2, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.txtobserva, 3, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.Label42, 0, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.txtcity, 1, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.Label43, 2, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.txtestado, 3, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.Label44, 0, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.txtddn, 1, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.Label60, 2, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbjuridica, 3, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.Label49, 0, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbidentifica, 1, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.Label52, 2, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbcontribuye, 3, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.Label41, 0, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbpriceaplica, 1, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.Label45, 2, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.Cmbclass, 3, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.Label7, 0, 8)
        Me.TableLayoutPanel10.Controls.Add(Me.txtlimite, 1, 8)
        Me.TableLayoutPanel10.Controls.Add(Me.Label46, 2, 8)
        Me.TableLayoutPanel10.Controls.Add(Me.TxtMenbresia, 3, 8)
        Me.TableLayoutPanel10.Controls.Add(Me.Label47, 0, 9)
        Me.TableLayoutPanel10.Controls.Add(Me.txtgrupo, 1, 9)
        Me.TableLayoutPanel10.Controls.Add(Me.Label16, 2, 9)
        Me.TableLayoutPanel10.Controls.Add(Me.txtidgrupo, 3, 9)
        Me.TableLayoutPanel10.Controls.Add(Me.Label10, 0, 10)
        Me.TableLayoutPanel10.Controls.Add(Me.txtvenden, 1, 10)
        Me.TableLayoutPanel10.Controls.Add(Me.Label9, 2, 10)
        Me.TableLayoutPanel10.Controls.Add(Me.txtidvende, 3, 10)
        Me.TableLayoutPanel10.Controls.Add(Me.btngrupo, 0, 11)
        Me.TableLayoutPanel10.Controls.Add(Me.btnvende, 1, 11)
        Me.TableLayoutPanel10.Controls.Add(Me.chkvendei, 2, 11)
        Me.TableLayoutPanel10.Controls.Add(Me.chkvencidas, 3, 11)
        Me.TableLayoutPanel10.Controls.Add(Me.chkstatus, 0, 12)
        Me.TableLayoutPanel10.Controls.Add(Me.lbldateinactive, 1, 12)
        Me.TableLayoutPanel10.Controls.Add(Me.chkagente, 2, 12)
        Me.TableLayoutPanel10.Controls.Add(Me.linksucur, 0, 13)
        Me.TableLayoutPanel10.Controls.Add(Me.lbldespachos, 1, 13)
        Me.TableLayoutPanel10.Controls.Add(Me.Label17, 2, 13)
        Me.TableLayoutPanel10.Controls.Add(Me.lblcomprabloq, 3, 13)
        Me.TableLayoutPanel10.Controls.Add(Me.Label8, 0, 14)
        Me.TableLayoutPanel10.Controls.Add(Me.LblTotalDeuda, 1, 14)
        Me.TableLayoutPanel10.Controls.Add(Me.Label57, 2, 14)
        Me.TableLayoutPanel10.Controls.Add(Me.TxtConsignaciones, 3, 14)
        Me.TableLayoutPanel10.Controls.Add(Me.Label59, 0, 15)
        Me.TableLayoutPanel10.Controls.Add(Me.lblfechaconsigna, 1, 15)
        Me.TableLayoutPanel10.Controls.Add(Me.Label23, 2, 15)
        Me.TableLayoutPanel10.Controls.Add(Me.LblDeudaTotalApartados, 3, 15)
        Me.TableLayoutPanel10.Controls.Add(Me.Label15, 0, 16)
        Me.TableLayoutPanel10.Controls.Add(Me.lblafavor, 1, 16)
        Me.TableLayoutPanel10.Controls.Add(Me.Label63, 2, 16)
        Me.TableLayoutPanel10.Controls.Add(Me.lblafavor1, 3, 16)
        Me.TableLayoutPanel10.Controls.Add(Me.Label65, 0, 17)
        Me.TableLayoutPanel10.Controls.Add(Me.lblafavor2, 1, 17)
        Me.TableLayoutPanel10.Controls.Add(Me.btnmoredata, 2, 17)
        Me.TableLayoutPanel10.Controls.Add(Me.lblextradatos, 3, 17)
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(6, 30)
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(1176, 480)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'Label1
        '
        Me.Label1.Size = New System.Drawing.Size(164, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "RIF:"
        '
        'txtrif
        '
        Me.txtrif.Size = New System.Drawing.Size(410, 20)
        Me.txtrif.Name = "txtrif"
        '
        'Label3
        '
        Me.Label3.Size = New System.Drawing.Size(164, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Buscar:"
        '
        'Txtsearch
        '
        Me.Txtsearch.Size = New System.Drawing.Size(410, 20)
        Me.Txtsearch.Name = "Txtsearch"
        '
        'Label18
        '
        Me.Label18.Size = New System.Drawing.Size(164, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Nombre:"
        '
        'txtnombre
        '
        Me.txtnombre.Size = New System.Drawing.Size(410, 20)
        Me.txtnombre.Name = "txtnombre"
        '
        'Label58
        '
        Me.Label58.Size = New System.Drawing.Size(164, 20)
        Me.Label58.Name = "Label58"
        Me.Label58.Text = "ID Cliente:"
        '
        'lblidcl
        '
        Me.lblidcl.Size = New System.Drawing.Size(410, 20)
        Me.lblidcl.Name = "lblidcl"
        '
        'Label2
        '
        Me.Label2.Size = New System.Drawing.Size(164, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Dirección:"
        '
        'txtdir
        '
        Me.txtdir.Size = New System.Drawing.Size(410, 20)
        Me.txtdir.Name = "txtdir"
        '
        'Label4
        '
        Me.Label4.Size = New System.Drawing.Size(164, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Teléfono:"
        '
        'txttel
        '
        Me.txttel.Size = New System.Drawing.Size(410, 20)
        Me.txttel.Name = "txttel"
        '
        'Label5
        '
        Me.Label5.Size = New System.Drawing.Size(164, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Correo:"
        '
        'txtemail
        '
        Me.txtemail.Size = New System.Drawing.Size(410, 20)
        Me.txtemail.Name = "txtemail"
        '
        'Label6
        '
        Me.Label6.Size = New System.Drawing.Size(164, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Observaciones:"
        '
        'txtobserva
        '
        Me.txtobserva.Size = New System.Drawing.Size(410, 20)
        Me.txtobserva.Name = "txtobserva"
        '
        'Label42
        '
        Me.Label42.Size = New System.Drawing.Size(164, 20)
        Me.Label42.Name = "Label42"
        Me.Label42.Text = "Ciudad:"
        '
        'txtcity
        '
        Me.txtcity.Size = New System.Drawing.Size(410, 20)
        Me.txtcity.Name = "txtcity"
        '
        'Label43
        '
        Me.Label43.Size = New System.Drawing.Size(164, 20)
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "Estado:"
        '
        'txtestado
        '
        Me.txtestado.Size = New System.Drawing.Size(410, 20)
        Me.txtestado.Name = "txtestado"
        '
        'Label44
        '
        Me.Label44.Size = New System.Drawing.Size(164, 20)
        Me.Label44.Name = "Label44"
        Me.Label44.Text = "Código de área:"
        '
        'txtddn
        '
        Me.txtddn.Size = New System.Drawing.Size(410, 20)
        Me.txtddn.Name = "txtddn"
        '
        'Label60
        '
        Me.Label60.Size = New System.Drawing.Size(164, 20)
        Me.Label60.Name = "Label60"
        Me.Label60.Text = "Persona:"
        '
        'cmbjuridica
        '
        Me.cmbjuridica.Size = New System.Drawing.Size(410, 21)
        Me.cmbjuridica.Name = "cmbjuridica"
        '
        'Label49
        '
        Me.Label49.Size = New System.Drawing.Size(164, 20)
        Me.Label49.Name = "Label49"
        Me.Label49.Text = "Identificación:"
        '
        'cmbidentifica
        '
        Me.cmbidentifica.Size = New System.Drawing.Size(410, 21)
        Me.cmbidentifica.Name = "cmbidentifica"
        '
        'Label52
        '
        Me.Label52.Size = New System.Drawing.Size(164, 20)
        Me.Label52.Name = "Label52"
        Me.Label52.Text = "Contribuyente:"
        '
        'cmbcontribuye
        '
        Me.cmbcontribuye.Size = New System.Drawing.Size(410, 21)
        Me.cmbcontribuye.Name = "cmbcontribuye"
        '
        'Label41
        '
        Me.Label41.Size = New System.Drawing.Size(164, 20)
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "Precio que aplica:"
        '
        'cmbpriceaplica
        '
        Me.cmbpriceaplica.Size = New System.Drawing.Size(410, 21)
        Me.cmbpriceaplica.Name = "cmbpriceaplica"
        '
        'Label45
        '
        Me.Label45.Size = New System.Drawing.Size(164, 20)
        Me.Label45.Name = "Label45"
        Me.Label45.Text = "Clase:"
        '
        'Cmbclass
        '
        Me.Cmbclass.Size = New System.Drawing.Size(410, 21)
        Me.Cmbclass.Name = "Cmbclass"
        '
        'Label7
        '
        Me.Label7.Size = New System.Drawing.Size(164, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Límite de crédito:"
        '
        'txtlimite
        '
        Me.txtlimite.Size = New System.Drawing.Size(410, 20)
        Me.txtlimite.Name = "txtlimite"
        Me.txtlimite.Text = "0"
        '
        'Label46
        '
        Me.Label46.Size = New System.Drawing.Size(164, 20)
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "Membresía:"
        '
        'TxtMenbresia
        '
        Me.TxtMenbresia.Size = New System.Drawing.Size(410, 20)
        Me.TxtMenbresia.Name = "TxtMenbresia"
        Me.TxtMenbresia.Text = "0"
        '
        'Label47
        '
        Me.Label47.Size = New System.Drawing.Size(164, 20)
        Me.Label47.Name = "Label47"
        Me.Label47.Text = "Grupo o zona:"
        '
        'txtgrupo
        '
        Me.txtgrupo.Size = New System.Drawing.Size(410, 20)
        Me.txtgrupo.Name = "txtgrupo"
        '
        'Label16
        '
        Me.Label16.Size = New System.Drawing.Size(164, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "ID del grupo:"
        '
        'txtidgrupo
        '
        Me.txtidgrupo.Size = New System.Drawing.Size(410, 20)
        Me.txtidgrupo.Name = "txtidgrupo"
        '
        'Label10
        '
        Me.Label10.Size = New System.Drawing.Size(164, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Vendedor:"
        '
        'txtvenden
        '
        Me.txtvenden.Size = New System.Drawing.Size(410, 20)
        Me.txtvenden.Name = "txtvenden"
        '
        'Label9
        '
        Me.Label9.Size = New System.Drawing.Size(164, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "ID del vendedor:"
        '
        'txtidvende
        '
        Me.txtidvende.Size = New System.Drawing.Size(410, 20)
        Me.txtidvende.Name = "txtidvende"
        '
        'btngrupo
        '
        Me.btngrupo.Size = New System.Drawing.Size(164, 24)
        Me.btngrupo.Name = "btngrupo"
        Me.btngrupo.Text = "Grupo..."
        '
        'btnvende
        '
        Me.btnvende.Size = New System.Drawing.Size(164, 24)
        Me.btnvende.Name = "btnvende"
        Me.btnvende.Text = "Vendedor..."
        '
        'chkvendei
        '
        Me.chkvendei.Size = New System.Drawing.Size(164, 20)
        Me.chkvendei.Name = "chkvendei"
        Me.chkvendei.Text = "Vendedor fijo"
        '
        'chkvencidas
        '
        Me.chkvencidas.Size = New System.Drawing.Size(410, 20)
        Me.chkvencidas.Name = "chkvencidas"
        Me.chkvencidas.Text = "Vencidas"
        '
        'chkstatus
        '
        Me.chkstatus.Size = New System.Drawing.Size(164, 20)
        Me.chkstatus.Name = "chkstatus"
        Me.chkstatus.Text = "Activo"
        '
        'lbldateinactive
        '
        Me.lbldateinactive.Size = New System.Drawing.Size(410, 20)
        Me.lbldateinactive.Name = "lbldateinactive"
        '
        'chkagente
        '
        Me.chkagente.Size = New System.Drawing.Size(164, 20)
        Me.chkagente.Name = "chkagente"
        Me.chkagente.Text = "Agente de retención"
        '
        'linksucur
        '
        Me.linksucur.Size = New System.Drawing.Size(164, 20)
        Me.linksucur.Name = "linksucur"
        Me.linksucur.Text = "Direcciones de despacho"
        '
        'lbldespachos
        '
        Me.lbldespachos.Size = New System.Drawing.Size(410, 20)
        Me.lbldespachos.Name = "lbldespachos"
        '
        'Label17
        '
        Me.Label17.Size = New System.Drawing.Size(164, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Fecha de bloqueo:"
        '
        'lblcomprabloq
        '
        Me.lblcomprabloq.Size = New System.Drawing.Size(410, 20)
        Me.lblcomprabloq.Name = "lblcomprabloq"
        '
        'Label8
        '
        Me.Label8.Size = New System.Drawing.Size(164, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Deuda créditos:"
        '
        'LblTotalDeuda
        '
        Me.LblTotalDeuda.Size = New System.Drawing.Size(410, 20)
        Me.LblTotalDeuda.Name = "LblTotalDeuda"
        Me.LblTotalDeuda.Text = "0"
        '
        'Label57
        '
        Me.Label57.Size = New System.Drawing.Size(164, 20)
        Me.Label57.Name = "Label57"
        Me.Label57.Text = "Deuda consignaciones:"
        '
        'TxtConsignaciones
        '
        Me.TxtConsignaciones.Size = New System.Drawing.Size(410, 20)
        Me.TxtConsignaciones.Name = "TxtConsignaciones"
        Me.TxtConsignaciones.Text = "0"
        '
        'Label59
        '
        Me.Label59.Size = New System.Drawing.Size(164, 20)
        Me.Label59.Name = "Label59"
        Me.Label59.Text = "Última consignación:"
        '
        'lblfechaconsigna
        '
        Me.lblfechaconsigna.Size = New System.Drawing.Size(410, 20)
        Me.lblfechaconsigna.Name = "lblfechaconsigna"
        '
        'Label23
        '
        Me.Label23.Size = New System.Drawing.Size(164, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Deuda apartados:"
        '
        'LblDeudaTotalApartados
        '
        Me.LblDeudaTotalApartados.Size = New System.Drawing.Size(410, 20)
        Me.LblDeudaTotalApartados.Name = "LblDeudaTotalApartados"
        Me.LblDeudaTotalApartados.Text = "0"
        '
        'Label15
        '
        Me.Label15.Size = New System.Drawing.Size(164, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Saldo a favor:"
        '
        'lblafavor
        '
        Me.lblafavor.Size = New System.Drawing.Size(410, 20)
        Me.lblafavor.Name = "lblafavor"
        Me.lblafavor.Text = "0"
        '
        'Label63
        '
        Me.Label63.Size = New System.Drawing.Size(164, 20)
        Me.Label63.Name = "Label63"
        Me.Label63.Text = "Saldo a favor:"
        '
        'lblafavor1
        '
        Me.lblafavor1.Size = New System.Drawing.Size(410, 20)
        Me.lblafavor1.Name = "lblafavor1"
        Me.lblafavor1.Text = "0"
        '
        'Label65
        '
        Me.Label65.Size = New System.Drawing.Size(164, 20)
        Me.Label65.Name = "Label65"
        Me.Label65.Text = "Saldo a favor:"
        '
        'lblafavor2
        '
        Me.lblafavor2.Size = New System.Drawing.Size(410, 20)
        Me.lblafavor2.Name = "lblafavor2"
        Me.lblafavor2.Text = "0"
        '
        'btnmoredata
        '
        Me.btnmoredata.Size = New System.Drawing.Size(164, 24)
        Me.btnmoredata.Name = "btnmoredata"
        Me.btnmoredata.Text = "Más datos..."
        '
        'lblextradatos
        '
        Me.lblextradatos.Size = New System.Drawing.Size(410, 20)
        Me.lblextradatos.Name = "lblextradatos"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 588.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 588.0!))
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblinforma, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LblSecretKey, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(6, 516)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1176, 24)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'lblinforma
        '
        Me.lblinforma.Size = New System.Drawing.Size(570, 20)
        Me.lblinforma.Name = "lblinforma"
        '
        'LblSecretKey
        '
        Me.LblSecretKey.Size = New System.Drawing.Size(570, 20)
        Me.LblSecretKey.Name = "LblSecretKey"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ToolStrip4)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel13)
        Me.TabPage2.Controls.Add(Me.DbFact)
        Me.TabPage2.Controls.Add(Me.Panel9)
        Me.TabPage2.Controls.Add(Me.Dbpagohis)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Cuentas por Cobrar"
        '
        'ToolStrip4
        '
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton2, Me.ToolStripSeparator7, Me.TlSeeDocumentos, Me.TlAjustDeuda, Me.TlCambirTasaDivisa, Me.LblTasaCambioDeuda, Me.ToolStripSeparator11, Me.ToolStripLabel1, Me.lblsele, Me.ToolStripSeparator12, Me.ToolStripButton10, Me.lbladonde, Me.ToolStripSeparator14, Me.tlseepayway, Me.tlanularpago, Me.ToolStripSeparator15, Me.TlExporthis, Me.TlPrintHis})
        Me.ToolStrip4.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip4.Name = "ToolStrip4"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PorCobrarToolStripMenuItem, Me.CobradosToolStripMenuItem})
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Text = "Documentos"
        '
        'PorCobrarToolStripMenuItem
        '
        Me.PorCobrarToolStripMenuItem.Name = "PorCobrarToolStripMenuItem"
        Me.PorCobrarToolStripMenuItem.Text = "Por cobrar"
        '
        'CobradosToolStripMenuItem
        '
        Me.CobradosToolStripMenuItem.Name = "CobradosToolStripMenuItem"
        Me.CobradosToolStripMenuItem.Text = "Cobrados"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'TlSeeDocumentos
        '
        Me.TlSeeDocumentos.Name = "TlSeeDocumentos"
        Me.TlSeeDocumentos.Text = "Ver documento"
        '
        'TlAjustDeuda
        '
        Me.TlAjustDeuda.Name = "TlAjustDeuda"
        Me.TlAjustDeuda.Text = "Ajustar deuda"
        '
        'TlCambirTasaDivisa
        '
        Me.TlCambirTasaDivisa.Name = "TlCambirTasaDivisa"
        Me.TlCambirTasaDivisa.Text = "Cambiar tasa"
        '
        'LblTasaCambioDeuda
        '
        Me.LblTasaCambioDeuda.Name = "LblTasaCambioDeuda"
        Me.LblTasaCambioDeuda.Text = "0"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Seleccionados:"
        '
        'lblsele
        '
        Me.lblsele.Name = "lblsele"
        Me.lblsele.Text = "0"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HoyToolStripMenuItem, Me.EstaSemanaToolStripMenuItem, Me.MesActualToolStripMenuItem, Me.ToolStripSeparator16, Me.MesAnteriorToolStripMenuItem, Me.SemestreActualToolStripMenuItem, Me.AñoActualToolStripMenuItem, Me.ToolStripSeparator17, Me.TodosLosPagosVinculadosToolStripMenuItem})
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Text = "Cobros"
        '
        'HoyToolStripMenuItem
        '
        Me.HoyToolStripMenuItem.Name = "HoyToolStripMenuItem"
        Me.HoyToolStripMenuItem.Text = "Hoy"
        '
        'EstaSemanaToolStripMenuItem
        '
        Me.EstaSemanaToolStripMenuItem.Name = "EstaSemanaToolStripMenuItem"
        Me.EstaSemanaToolStripMenuItem.Text = "Esta semana"
        '
        'MesActualToolStripMenuItem
        '
        Me.MesActualToolStripMenuItem.Name = "MesActualToolStripMenuItem"
        Me.MesActualToolStripMenuItem.Text = "Mes actual"
        '
        'MesAnteriorToolStripMenuItem
        '
        Me.MesAnteriorToolStripMenuItem.Name = "MesAnteriorToolStripMenuItem"
        Me.MesAnteriorToolStripMenuItem.Text = "Último trimestre"
        '
        'SemestreActualToolStripMenuItem
        '
        Me.SemestreActualToolStripMenuItem.Name = "SemestreActualToolStripMenuItem"
        Me.SemestreActualToolStripMenuItem.Text = "Último semestre"
        '
        'AñoActualToolStripMenuItem
        '
        Me.AñoActualToolStripMenuItem.Name = "AñoActualToolStripMenuItem"
        Me.AñoActualToolStripMenuItem.Text = "Año actual"
        '
        'TodosLosPagosVinculadosToolStripMenuItem
        '
        Me.TodosLosPagosVinculadosToolStripMenuItem.Name = "TodosLosPagosVinculadosToolStripMenuItem"
        Me.TodosLosPagosVinculadosToolStripMenuItem.Text = "Todos los pagos vinculados"
        '
        'lbladonde
        '
        Me.lbladonde.Name = "lbladonde"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        '
        'tlseepayway
        '
        Me.tlseepayway.Name = "tlseepayway"
        Me.tlseepayway.Text = "Ver recibo"
        '
        'tlanularpago
        '
        Me.tlanularpago.Name = "tlanularpago"
        Me.tlanularpago.Text = "Anular cobro"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        '
        'TlExporthis
        '
        Me.TlExporthis.Name = "TlExporthis"
        Me.TlExporthis.Text = "Exportar"
        '
        'TlPrintHis
        '
        Me.TlPrintHis.Name = "TlPrintHis"
        Me.TlPrintHis.Text = "Imprimir"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 2
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 400.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 776.0!))
        Me.TableLayoutPanel13.RowCount = 1
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.lblTitulDoc, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.lblClonCliente, 1, 0)
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(6, 30)
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(1176, 22)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        '
        'lblTitulDoc
        '
        Me.lblTitulDoc.Size = New System.Drawing.Size(394, 20)
        Me.lblTitulDoc.Name = "lblTitulDoc"
        Me.lblTitulDoc.Text = "Documentos por Cobrar"
        '
        'lblClonCliente
        '
        Me.lblClonCliente.Size = New System.Drawing.Size(770, 20)
        Me.lblClonCliente.Name = "lblClonCliente"
        '
        'DbFact
        '
        Me.DbFact.AllowUserToAddRows = False
        Me.DbFact.AllowUserToDeleteRows = False
        Me.DbFact.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbFact.Location = New System.Drawing.Point(6, 54)
        Me.DbFact.Size = New System.Drawing.Size(1176, 300)
        Me.DbFact.Name = "DbFact"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Label48)
        Me.Panel9.Controls.Add(Me.lbldocstotal)
        Me.Panel9.Controls.Add(Me.lbldocstotalClon)
        Me.Panel9.Controls.Add(Me.Label51)
        Me.Panel9.Controls.Add(Me.lblpagadoinf)
        Me.Panel9.Controls.Add(Me.lblpagadoinfClon)
        Me.Panel9.Controls.Add(Me.Label53)
        Me.Panel9.Controls.Add(Me.lblsaldoinf)
        Me.Panel9.Controls.Add(Me.lblsaldoinfClon)
        Me.Panel9.Location = New System.Drawing.Point(6, 358)
        Me.Panel9.Size = New System.Drawing.Size(1176, 24)
        Me.Panel9.Name = "Panel9"
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(0, 2)
        Me.Label48.Size = New System.Drawing.Size(126, 20)
        Me.Label48.Name = "Label48"
        Me.Label48.Text = "Total documentos:"
        '
        'lbldocstotal
        '
        Me.lbldocstotal.Location = New System.Drawing.Point(130, 2)
        Me.lbldocstotal.Size = New System.Drawing.Size(126, 20)
        Me.lbldocstotal.Name = "lbldocstotal"
        Me.lbldocstotal.Text = "0"
        '
        'lbldocstotalClon
        '
        Me.lbldocstotalClon.Location = New System.Drawing.Point(260, 2)
        Me.lbldocstotalClon.Size = New System.Drawing.Size(126, 20)
        Me.lbldocstotalClon.Name = "lbldocstotalClon"
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(390, 2)
        Me.Label51.Size = New System.Drawing.Size(126, 20)
        Me.Label51.Name = "Label51"
        Me.Label51.Text = "Total pagado:"
        '
        'lblpagadoinf
        '
        Me.lblpagadoinf.Location = New System.Drawing.Point(520, 2)
        Me.lblpagadoinf.Size = New System.Drawing.Size(126, 20)
        Me.lblpagadoinf.Name = "lblpagadoinf"
        Me.lblpagadoinf.Text = "0"
        '
        'lblpagadoinfClon
        '
        Me.lblpagadoinfClon.Location = New System.Drawing.Point(650, 2)
        Me.lblpagadoinfClon.Size = New System.Drawing.Size(126, 20)
        Me.lblpagadoinfClon.Name = "lblpagadoinfClon"
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(780, 2)
        Me.Label53.Size = New System.Drawing.Size(126, 20)
        Me.Label53.Name = "Label53"
        Me.Label53.Text = "Total por cobrar:"
        '
        'lblsaldoinf
        '
        Me.lblsaldoinf.Location = New System.Drawing.Point(910, 2)
        Me.lblsaldoinf.Size = New System.Drawing.Size(126, 20)
        Me.lblsaldoinf.Name = "lblsaldoinf"
        Me.lblsaldoinf.Text = "0"
        '
        'lblsaldoinfClon
        '
        Me.lblsaldoinfClon.Location = New System.Drawing.Point(1040, 2)
        Me.lblsaldoinfClon.Size = New System.Drawing.Size(126, 20)
        Me.lblsaldoinfClon.Name = "lblsaldoinfClon"
        '
        'Dbpagohis
        '
        Me.Dbpagohis.AllowUserToAddRows = False
        Me.Dbpagohis.AllowUserToDeleteRows = False
        Me.Dbpagohis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dbpagohis.Location = New System.Drawing.Point(6, 386)
        Me.Dbpagohis.Size = New System.Drawing.Size(1176, 228)
        Me.Dbpagohis.Name = "Dbpagohis"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ToolStrip3)
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel12)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Apartados"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlNuevoApartado, Me.tlabonarAparte, Me.TlDesabonar, Me.ToolStripSeparator6, Me.tlremoverItem, Me.TlRedefineApartado, Me.TlFiniquitar, Me.ToolStripSeparator19, Me.tlprintaqui})
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'TlNuevoApartado
        '
        Me.TlNuevoApartado.Name = "TlNuevoApartado"
        Me.TlNuevoApartado.Text = "Nuevo apartado"
        '
        'tlabonarAparte
        '
        Me.tlabonarAparte.Name = "tlabonarAparte"
        Me.tlabonarAparte.Text = "Abonar"
        '
        'TlDesabonar
        '
        Me.TlDesabonar.Name = "TlDesabonar"
        Me.TlDesabonar.Text = "Desabonar"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'tlremoverItem
        '
        Me.tlremoverItem.Name = "tlremoverItem"
        Me.tlremoverItem.Text = "Quitar artículo"
        '
        'TlRedefineApartado
        '
        Me.TlRedefineApartado.Name = "TlRedefineApartado"
        Me.TlRedefineApartado.Text = "Redefinir precio"
        '
        'TlFiniquitar
        '
        Me.TlFiniquitar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FacturarToolStripMenuItem, Me.NotaDeEntregaToolStripMenuItem})
        Me.TlFiniquitar.Name = "TlFiniquitar"
        Me.TlFiniquitar.Text = "Finiquitar"
        '
        'FacturarToolStripMenuItem
        '
        Me.FacturarToolStripMenuItem.Name = "FacturarToolStripMenuItem"
        Me.FacturarToolStripMenuItem.Text = "Facturar"
        '
        'NotaDeEntregaToolStripMenuItem
        '
        Me.NotaDeEntregaToolStripMenuItem.Name = "NotaDeEntregaToolStripMenuItem"
        Me.NotaDeEntregaToolStripMenuItem.Text = "Nota de entrega"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        '
        'tlprintaqui
        '
        Me.tlprintaqui.Name = "tlprintaqui"
        Me.tlprintaqui.Text = "Imprimir"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 6
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.TableLayoutPanel6.RowCount = 7
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 300.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Db2, 0, 0)
        Me.TableLayoutPanel6.SetColumnSpan(Me.Db2, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.Label36, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lblrefaparta, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label38, 2, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lblfechaparatainicial, 3, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label21, 4, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lblMOnedaApartado, 5, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label37, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblvende1, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblidvende, 2, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label12, 3, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTotalarticulos, 4, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblrenglon, 5, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label40, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.LBLSUBtotal, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.Label31, 2, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.lblimpuestos, 3, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.lbltotalCtaApartados, 4, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.lbltotcosto, 5, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.lblb1, 0, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.lbli1, 1, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.lblb2, 2, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.Lbli2, 3, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.lblb3, 4, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.LblI3, 5, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.lblb4, 0, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.lblex, 1, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.lbliva, 2, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.lbldpor, 3, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.lblprr, 4, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.lbldespro, 5, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.lblmonedaNTE, 0, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.lblhidemone, 1, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.lblrecarga, 2, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.Lbldesc, 3, 6)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(6, 30)
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(1176, 444)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'Db2
        '
        Me.Db2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.Db2.AllowUserToAddRows = False
        Me.Db2.AllowUserToDeleteRows = False
        Me.Db2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db2.Size = New System.Drawing.Size(1170, 294)
        Me.Db2.Name = "Db2"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Cantidad"
        '
        'Label36
        '
        Me.Label36.Size = New System.Drawing.Size(190, 20)
        Me.Label36.Name = "Label36"
        Me.Label36.Text = "Apartado Nro.:"
        '
        'lblrefaparta
        '
        Me.lblrefaparta.Size = New System.Drawing.Size(190, 20)
        Me.lblrefaparta.Name = "lblrefaparta"
        Me.lblrefaparta.Text = "0"
        '
        'Label38
        '
        Me.Label38.Size = New System.Drawing.Size(190, 20)
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "Fecha del apartado:"
        '
        'lblfechaparatainicial
        '
        Me.lblfechaparatainicial.Size = New System.Drawing.Size(190, 20)
        Me.lblfechaparatainicial.Name = "lblfechaparatainicial"
        '
        'Label21
        '
        Me.Label21.Size = New System.Drawing.Size(190, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Moneda:"
        '
        'lblMOnedaApartado
        '
        Me.lblMOnedaApartado.Size = New System.Drawing.Size(190, 20)
        Me.lblMOnedaApartado.Name = "lblMOnedaApartado"
        '
        'Label37
        '
        Me.Label37.Size = New System.Drawing.Size(190, 20)
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "Vendedor:"
        '
        'lblvende1
        '
        Me.lblvende1.Size = New System.Drawing.Size(190, 20)
        Me.lblvende1.Name = "lblvende1"
        '
        'lblidvende
        '
        Me.lblidvende.Size = New System.Drawing.Size(190, 20)
        Me.lblidvende.Name = "lblidvende"
        '
        'Label12
        '
        Me.Label12.Size = New System.Drawing.Size(190, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Artículos:"
        '
        'lblTotalarticulos
        '
        Me.lblTotalarticulos.Size = New System.Drawing.Size(190, 20)
        Me.lblTotalarticulos.Name = "lblTotalarticulos"
        '
        'lblrenglon
        '
        Me.lblrenglon.Size = New System.Drawing.Size(190, 20)
        Me.lblrenglon.Name = "lblrenglon"
        '
        'Label40
        '
        Me.Label40.Size = New System.Drawing.Size(190, 20)
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "Sub total:"
        '
        'LBLSUBtotal
        '
        Me.LBLSUBtotal.Size = New System.Drawing.Size(190, 20)
        Me.LBLSUBtotal.Name = "LBLSUBtotal"
        '
        'Label31
        '
        Me.Label31.Size = New System.Drawing.Size(190, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "Impuestos:"
        '
        'lblimpuestos
        '
        Me.lblimpuestos.Size = New System.Drawing.Size(190, 20)
        Me.lblimpuestos.Name = "lblimpuestos"
        '
        'lbltotalCtaApartados
        '
        Me.lbltotalCtaApartados.Size = New System.Drawing.Size(190, 20)
        Me.lbltotalCtaApartados.Name = "lbltotalCtaApartados"
        '
        'lbltotcosto
        '
        Me.lbltotcosto.Size = New System.Drawing.Size(190, 20)
        Me.lbltotcosto.Name = "lbltotcosto"
        '
        'lblb1
        '
        Me.lblb1.Size = New System.Drawing.Size(190, 20)
        Me.lblb1.Name = "lblb1"
        Me.lblb1.Text = "0"
        '
        'lbli1
        '
        Me.lbli1.Size = New System.Drawing.Size(190, 20)
        Me.lbli1.Name = "lbli1"
        Me.lbli1.Text = "0"
        '
        'lblb2
        '
        Me.lblb2.Size = New System.Drawing.Size(190, 20)
        Me.lblb2.Name = "lblb2"
        Me.lblb2.Text = "0"
        '
        'Lbli2
        '
        Me.Lbli2.Size = New System.Drawing.Size(190, 20)
        Me.Lbli2.Name = "Lbli2"
        Me.Lbli2.Text = "0"
        '
        'lblb3
        '
        Me.lblb3.Size = New System.Drawing.Size(190, 20)
        Me.lblb3.Name = "lblb3"
        Me.lblb3.Text = "0"
        '
        'LblI3
        '
        Me.LblI3.Size = New System.Drawing.Size(190, 20)
        Me.LblI3.Name = "LblI3"
        Me.LblI3.Text = "0"
        '
        'lblb4
        '
        Me.lblb4.Size = New System.Drawing.Size(190, 20)
        Me.lblb4.Name = "lblb4"
        Me.lblb4.Text = "0"
        '
        'lblex
        '
        Me.lblex.Size = New System.Drawing.Size(190, 20)
        Me.lblex.Name = "lblex"
        Me.lblex.Text = "0"
        '
        'lbliva
        '
        Me.lbliva.Size = New System.Drawing.Size(190, 20)
        Me.lbliva.Name = "lbliva"
        '
        'lbldpor
        '
        Me.lbldpor.Size = New System.Drawing.Size(190, 20)
        Me.lbldpor.Name = "lbldpor"
        Me.lbldpor.Text = "0"
        '
        'lblprr
        '
        Me.lblprr.Size = New System.Drawing.Size(190, 20)
        Me.lblprr.Name = "lblprr"
        Me.lblprr.Text = "0"
        '
        'lbldespro
        '
        Me.lbldespro.Size = New System.Drawing.Size(190, 20)
        Me.lbldespro.Name = "lbldespro"
        '
        'lblmonedaNTE
        '
        Me.lblmonedaNTE.Size = New System.Drawing.Size(190, 20)
        Me.lblmonedaNTE.Name = "lblmonedaNTE"
        '
        'lblhidemone
        '
        Me.lblhidemone.Size = New System.Drawing.Size(190, 20)
        Me.lblhidemone.Name = "lblhidemone"
        '
        'lblrecarga
        '
        Me.lblrecarga.Size = New System.Drawing.Size(190, 20)
        Me.lblrecarga.Name = "lblrecarga"
        '
        'Lbldesc
        '
        Me.Lbldesc.Size = New System.Drawing.Size(190, 20)
        Me.Lbldesc.Name = "Lbldesc"
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 6
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.TableLayoutPanel12.RowCount = 2
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.Label50, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.LblTotalDeudaApartN, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.LblTotalDeudaApartNClon, 2, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Label62, 3, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.LblPagadoApartN, 4, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.LblPagadoApartNClon, 5, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Label55, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.LblTsaldoApartadoN, 1, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.LblTsaldoApartadoNClon, 2, 1)
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(6, 480)
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(1176, 48)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'Label50
        '
        Me.Label50.Size = New System.Drawing.Size(190, 20)
        Me.Label50.Name = "Label50"
        '
        'LblTotalDeudaApartN
        '
        Me.LblTotalDeudaApartN.Size = New System.Drawing.Size(190, 20)
        Me.LblTotalDeudaApartN.Name = "LblTotalDeudaApartN"
        '
        'LblTotalDeudaApartNClon
        '
        Me.LblTotalDeudaApartNClon.Size = New System.Drawing.Size(190, 20)
        Me.LblTotalDeudaApartNClon.Name = "LblTotalDeudaApartNClon"
        '
        'Label62
        '
        Me.Label62.Size = New System.Drawing.Size(190, 20)
        Me.Label62.Name = "Label62"
        '
        'LblPagadoApartN
        '
        Me.LblPagadoApartN.Size = New System.Drawing.Size(190, 20)
        Me.LblPagadoApartN.Name = "LblPagadoApartN"
        '
        'LblPagadoApartNClon
        '
        Me.LblPagadoApartNClon.Size = New System.Drawing.Size(190, 20)
        Me.LblPagadoApartNClon.Name = "LblPagadoApartNClon"
        '
        'Label55
        '
        Me.Label55.Size = New System.Drawing.Size(190, 20)
        Me.Label55.Name = "Label55"
        '
        'LblTsaldoApartadoN
        '
        Me.LblTsaldoApartadoN.Size = New System.Drawing.Size(190, 20)
        Me.LblTsaldoApartadoN.Name = "LblTsaldoApartadoN"
        Me.LblTsaldoApartadoN.Text = "0"
        '
        'LblTsaldoApartadoNClon
        '
        Me.LblTsaldoApartadoNClon.Size = New System.Drawing.Size(190, 20)
        Me.LblTsaldoApartadoNClon.Name = "LblTsaldoApartadoNClon"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.ToolStrip5)
        Me.TabPage4.Controls.Add(Me.Panel3)
        Me.TabPage4.Controls.Add(Me.dbg1)
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage4.Controls.Add(Me.Panel1)
        Me.TabPage4.Controls.Add(Me.Panel2)
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel11)
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "Movimientos"
        '
        'ToolStrip5
        '
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Lblopcione, Me.CmdConsult, Me.ToolStripSeparator5, Me.Tlmonsel, Me.LblMoneda, Me.ToolStripSeparator23, Me.CmdExport, Me.TLImprimir})
        Me.ToolStrip5.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip5.Name = "ToolStrip5"
        '
        'Lblopcione
        '
        Me.Lblopcione.Name = "Lblopcione"
        '
        'CmdConsult
        '
        Me.CmdConsult.Name = "CmdConsult"
        Me.CmdConsult.Text = "Consultar"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'Tlmonsel
        '
        Me.Tlmonsel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlmonea, Me.tlmoneb, Me.tlmonec})
        Me.Tlmonsel.Name = "Tlmonsel"
        Me.Tlmonsel.Text = "Moneda"
        '
        'tlmonea
        '
        Me.tlmonea.Name = "tlmonea"
        Me.tlmonea.Text = "Moneda principal"
        '
        'tlmoneb
        '
        Me.tlmoneb.Name = "tlmoneb"
        Me.tlmoneb.Text = "Primera moneda alterna"
        '
        'tlmonec
        '
        Me.tlmonec.Name = "tlmonec"
        Me.tlmonec.Text = "Segunda moneda alterna"
        '
        'LblMoneda
        '
        Me.LblMoneda.Name = "LblMoneda"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        '
        'CmdExport
        '
        Me.CmdExport.Name = "CmdExport"
        Me.CmdExport.Text = "Exportar"
        '
        'TLImprimir
        '
        Me.TLImprimir.Name = "TLImprimir"
        Me.TLImprimir.Text = "Imprimir"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.RadioButton1)
        Me.Panel3.Controls.Add(Me.cmbmoving)
        Me.Panel3.Controls.Add(Me.RadioButton2)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.date1)
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.date2)
        Me.Panel3.Controls.Add(Me.Lblmonedafct)
        Me.Panel3.Location = New System.Drawing.Point(6, 30)
        Me.Panel3.Size = New System.Drawing.Size(1176, 28)
        Me.Panel3.Name = "Panel3"
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(0, 4)
        Me.RadioButton1.Size = New System.Drawing.Size(100, 20)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Text = "Por período"
        '
        'cmbmoving
        '
        Me.cmbmoving.Location = New System.Drawing.Point(104, 2)
        Me.cmbmoving.Size = New System.Drawing.Size(160, 21)
        Me.cmbmoving.Name = "cmbmoving"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(290, 4)
        Me.RadioButton2.Size = New System.Drawing.Size(100, 20)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Text = "Por rango"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(396, 6)
        Me.Label20.Size = New System.Drawing.Size(50, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Desde:"
        '
        'date1
        '
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date1.Location = New System.Drawing.Point(448, 2)
        Me.date1.Size = New System.Drawing.Size(120, 20)
        Me.date1.Name = "date1"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(584, 6)
        Me.Label19.Size = New System.Drawing.Size(50, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Hasta:"
        '
        'date2
        '
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date2.Location = New System.Drawing.Point(636, 2)
        Me.date2.Size = New System.Drawing.Size(120, 20)
        Me.date2.Name = "date2"
        '
        'Lblmonedafct
        '
        Me.Lblmonedafct.Location = New System.Drawing.Point(772, 6)
        Me.Lblmonedafct.Size = New System.Drawing.Size(200, 20)
        Me.Lblmonedafct.Name = "Lblmonedafct"
        '
        'dbg1
        '
        Me.dbg1.AllowUserToAddRows = False
        Me.dbg1.AllowUserToDeleteRows = False
        Me.dbg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbg1.Location = New System.Drawing.Point(6, 62)
        Me.dbg1.Size = New System.Drawing.Size(1176, 496)
        Me.dbg1.Name = "dbg1"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lf1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lg1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lf2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lg2, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lf3, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lg3, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lf4, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lg4, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lf5, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lg5, 3, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 564)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1176, 48)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'lf1
        '
        Me.lf1.Size = New System.Drawing.Size(190, 20)
        Me.lf1.Name = "lf1"
        '
        'lg1
        '
        Me.lg1.Size = New System.Drawing.Size(190, 20)
        Me.lg1.Name = "lg1"
        Me.lg1.Text = "0"
        '
        'lf2
        '
        Me.lf2.Size = New System.Drawing.Size(190, 20)
        Me.lf2.Name = "lf2"
        '
        'lg2
        '
        Me.lg2.Size = New System.Drawing.Size(190, 20)
        Me.lg2.Name = "lg2"
        Me.lg2.Text = "0"
        '
        'lf3
        '
        Me.lf3.Size = New System.Drawing.Size(190, 20)
        Me.lf3.Name = "lf3"
        '
        'lg3
        '
        Me.lg3.Size = New System.Drawing.Size(190, 20)
        Me.lg3.Name = "lg3"
        Me.lg3.Text = "0"
        '
        'lf4
        '
        Me.lf4.Size = New System.Drawing.Size(190, 20)
        Me.lf4.Name = "lf4"
        '
        'lg4
        '
        Me.lg4.Size = New System.Drawing.Size(190, 20)
        Me.lg4.Name = "lg4"
        Me.lg4.Text = "0"
        '
        'lf5
        '
        Me.lf5.Size = New System.Drawing.Size(190, 20)
        Me.lf5.Name = "lf5"
        '
        'lg5
        '
        Me.lg5.Size = New System.Drawing.Size(190, 20)
        Me.lg5.Name = "lg5"
        Me.lg5.Text = "0"
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(6, 614)
        Me.Panel1.Size = New System.Drawing.Size(0, 0)
        Me.Panel1.Name = "Panel1"
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(6, 614)
        Me.Panel2.Size = New System.Drawing.Size(0, 0)
        Me.Panel2.Name = "Panel2"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 0
        Me.TableLayoutPanel3.RowCount = 0
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(6, 614)
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 0
        Me.TableLayoutPanel11.RowCount = 0
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(6, 614)
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(0, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 0
        Me.TableLayoutPanel5.RowCount = 0
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(6, 614)
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "Control Integral"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 294.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 294.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 294.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 294.0!))
        Me.TableLayoutPanel4.RowCount = 5
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 400.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.dbcontrolintegral, 0, 0)
        Me.TableLayoutPanel4.SetColumnSpan(Me.dbcontrolintegral, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Label22, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtdesdef, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label11, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtcompraf, 3, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label13, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.txtultimabs, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label14, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.txtrecordbs, 3, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label26, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.txtfcredito, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label27, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblpagadoaparta, 3, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label25, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.lblabonoaparta, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.lblfechaaparta, 2, 4)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(6, 6)
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1176, 496)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'dbcontrolintegral
        '
        Me.dbcontrolintegral.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28})
        Me.dbcontrolintegral.AllowUserToAddRows = False
        Me.dbcontrolintegral.AllowUserToDeleteRows = False
        Me.dbcontrolintegral.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbcontrolintegral.Size = New System.Drawing.Size(1170, 394)
        Me.dbcontrolintegral.Name = "dbcontrolintegral"
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.HeaderText = "ID Cliente"
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.HeaderText = "N. Doc."
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.HeaderText = "F.Emite"
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.HeaderText = "F.Vence"
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.HeaderText = "Tipo"
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.HeaderText = "Total"
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.HeaderText = "A favor"
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.HeaderText = "Pagado"
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.HeaderText = "Actual"
        '
        'Label22
        '
        Me.Label22.Size = New System.Drawing.Size(288, 20)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Cliente desde:"
        '
        'txtdesdef
        '
        Me.txtdesdef.Size = New System.Drawing.Size(288, 20)
        Me.txtdesdef.Name = "txtdesdef"
        '
        'Label11
        '
        Me.Label11.Size = New System.Drawing.Size(288, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Fecha de última compra:"
        '
        'txtcompraf
        '
        Me.txtcompraf.Size = New System.Drawing.Size(288, 20)
        Me.txtcompraf.Name = "txtcompraf"
        '
        'Label13
        '
        Me.Label13.Size = New System.Drawing.Size(288, 20)
        Me.Label13.Name = "Label13"
        '
        'txtultimabs
        '
        Me.txtultimabs.Size = New System.Drawing.Size(288, 20)
        Me.txtultimabs.Name = "txtultimabs"
        Me.txtultimabs.Text = "0"
        '
        'Label14
        '
        Me.Label14.Size = New System.Drawing.Size(288, 20)
        Me.Label14.Name = "Label14"
        '
        'txtrecordbs
        '
        Me.txtrecordbs.Size = New System.Drawing.Size(288, 20)
        Me.txtrecordbs.Name = "txtrecordbs"
        Me.txtrecordbs.Text = "0"
        '
        'Label26
        '
        Me.Label26.Size = New System.Drawing.Size(288, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "Fecha de pago:"
        '
        'txtfcredito
        '
        Me.txtfcredito.Size = New System.Drawing.Size(288, 20)
        Me.txtfcredito.Name = "txtfcredito"
        '
        'Label27
        '
        Me.Label27.Size = New System.Drawing.Size(288, 20)
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "Total abonado a apartados:"
        '
        'lblpagadoaparta
        '
        Me.lblpagadoaparta.Size = New System.Drawing.Size(288, 20)
        Me.lblpagadoaparta.Name = "lblpagadoaparta"
        Me.lblpagadoaparta.Text = "0"
        '
        'Label25
        '
        Me.Label25.Size = New System.Drawing.Size(288, 20)
        Me.Label25.Name = "Label25"
        '
        'lblabonoaparta
        '
        Me.lblabonoaparta.Size = New System.Drawing.Size(288, 20)
        Me.lblabonoaparta.Name = "lblabonoaparta"
        Me.lblabonoaparta.Text = "0"
        '
        'lblfechaaparta
        '
        Me.lblfechaaparta.Size = New System.Drawing.Size(288, 20)
        Me.lblfechaaparta.Name = "lblfechaaparta"
        '
        'Clientes
        '
        Me.ClientSize = New System.Drawing.Size(1200, 740)
        Me.Controls.Add(Me.tab2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Clientes"
        Me.Text = "Ficha de Clientes"

    End Sub

End Class
