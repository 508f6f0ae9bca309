Partial Class ventas
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ventas))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgregarClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSealsee = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AbrirPedidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuardarPedidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.FacturaciónATercerosImplementarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoverItemsAUnNuevoPedidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.IncluirDatosDeImportaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirComoPedidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnMonedaActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnMonedaAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnMonedaBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarDatosDelPedidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProcesarVentaFacturarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarEstaPosibleVentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProcesarUnAutoconsumoPorLaTotalidadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpcionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EscogerCantidadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RepetirUltimoCódigoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnubuscardeparta = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelecionarPreciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarPrecioManualmenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpcionesDePreciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TodosLosPreciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoloPrecio1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoloPrecio2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoloPrecio3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoloPrecio4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.AgregarServicioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModoBalanzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgregarProductoGenericoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgregarProductoGenericoGravadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuticketdes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuticketsQR = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarDeProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoverElUltimoItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PredefinirBusquedaPorReferenciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.predefinirPrServicio = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnushowmsgothers = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuselubicacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExistenciaLocalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudep1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudep2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudep3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudep4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudep5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudep6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudep7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudep8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudep9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudep10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConsult1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuConsult2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuConsult3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EscogerMonedaParaFacturarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumoneda1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumoneda2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumoneda3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.PredefinirPagosMultiplesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AplicarDescuentoAProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModulosEspecialesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParkingControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IniciarPruebasDeRobotToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlopenpedido = New System.Windows.Forms.ToolStripButton()
        Me.tlsavepedido = New System.Windows.Forms.ToolStripButton()
        Me.tladdcustom = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdfacturar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlF2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.TlPaqueteCombo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlDevolAll = New System.Windows.Forms.ToolStripButton()
        Me.Tldevol1 = New System.Windows.Forms.ToolStripButton()
        Me.btnseriales = New System.Windows.Forms.ToolStripButton()
        Me.Tleditprod = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.TlQrctrlf6 = New System.Windows.Forms.ToolStripButton()
        Me.TlExpedientIMport = New System.Windows.Forms.ToolStripButton()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lbligtf = New System.Windows.Forms.Label()
        Me.lblretiroefec = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LBLSUBtotal = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lblpedido = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblrecarga = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblmoneda = New System.Windows.Forms.Label()
        Me.lblcard = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lblrenglon = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lbltotalarticulos = New System.Windows.Forms.Label()
        Me.lbldesc = New System.Windows.Forms.Label()
        Me.lblimpuestos = New System.Windows.Forms.Label()
        Me.lbldesproTot = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.LbltotalventaClon = New System.Windows.Forms.Label()
        Me.LbllaotraMoneda = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Lbltotalventa = New System.Windows.Forms.Label()
        Me.lbldespro = New System.Windows.Forms.Label()
        Me.lbliva = New System.Windows.Forms.Label()
        Me.lbldpor = New System.Windows.Forms.Label()
        Me.lblprr = New System.Windows.Forms.Label()
        Me.lbltotcosto = New System.Windows.Forms.Label()
        Me.lbli1 = New System.Windows.Forms.Label()
        Me.lblex = New System.Windows.Forms.Label()
        Me.lbli3 = New System.Windows.Forms.Label()
        Me.lblb3 = New System.Windows.Forms.Label()
        Me.lbli2 = New System.Windows.Forms.Label()
        Me.lblb2 = New System.Windows.Forms.Label()
        Me.lblb1 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.pbpicture = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.lbldcto_prod = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cmbempaque = New System.Windows.Forms.ComboBox()
        Me.txtcant = New System.Windows.Forms.TextBox()
        Me.txtprecio = New System.Windows.Forms.ComboBox()
        Me.label31 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblfind = New System.Windows.Forms.Label()
        Me.lbldepartament = New System.Windows.Forms.Label()
        Me.lblextrax = New System.Windows.Forms.Label()
        Me.lblexiste = New System.Windows.Forms.Label()
        Me.lblgarantia = New System.Windows.Forms.Label()
        Me.lbltipounidad = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblivatipo = New System.Windows.Forms.Label()
        Me.LBLCODE = New System.Windows.Forms.Label()
        Me.lblrestringir = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbltipe1 = New System.Windows.Forms.Label()
        Me.lblden = New System.Windows.Forms.Label()
        Me.lblfind9 = New System.Windows.Forms.Label()
        Me.lblfind8 = New System.Windows.Forms.Label()
        Me.lblcostos = New System.Windows.Forms.Label()
        Me.lblextradatos = New System.Windows.Forms.Label()
        Me.LblContribuyente = New System.Windows.Forms.Label()
        Me.LblIdentifica = New System.Windows.Forms.Label()
        Me.LblJuridico = New System.Windows.Forms.Label()
        Me.LblEmail = New System.Windows.Forms.Label()
        Me.LblSealsOne = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtTelV = New System.Windows.Forms.Label()
        Me.TxtDirv = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblvendId = New System.Windows.Forms.Label()
        Me.lbllimitarprecio = New System.Windows.Forms.Label()
        Me.lblagente = New System.Windows.Forms.Label()
        Me.lblsiniva = New System.Windows.Forms.Label()
        Me.lblultimafecha = New System.Windows.Forms.Label()
        Me.lbltr = New System.Windows.Forms.Label()
        Me.lblmensaje = New System.Windows.Forms.Label()
        Me.lblidcl = New System.Windows.Forms.Label()
        Me.TxtRif = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.mc1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditarSerialesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DevolverToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DevolverTodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerPrecioAlCambioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblNcliente = New System.Windows.Forms.TextBox()
        Me.lblrestinge = New System.Windows.Forms.Label()
        Me.lblmaxrestinge = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblExpedienteIMport = New System.Windows.Forms.Label()
        Me.lblQtyPiezas = New System.Windows.Forms.Label()
        Me.lblTotalTerceros = New System.Windows.Forms.Label()
        Me.lblb4T = New System.Windows.Forms.Label()
        Me.lbli3T = New System.Windows.Forms.Label()
        Me.lbli1T = New System.Windows.Forms.Label()
        Me.lbli2T = New System.Windows.Forms.Label()
        Me.lblexT = New System.Windows.Forms.Label()
        Me.lblb3T = New System.Windows.Forms.Label()
        Me.lblb2T = New System.Windows.Forms.Label()
        Me.lblB1T = New System.Windows.Forms.Label()
        Me.lblFacturacaTercerosPro = New System.Windows.Forms.Label()
        Me.lblidterceros = New System.Windows.Forms.Label()
        Me.LblRifTerceros = New System.Windows.Forms.Label()
        Me.LblVendeSinex = New System.Windows.Forms.Label()
        Me.lbllock = New System.Windows.Forms.Label()
        Me.lblespecie = New System.Windows.Forms.Label()
        Me.lblgrados = New System.Windows.Forms.Label()
        Me.lbllitros = New System.Windows.Forms.Label()
        Me.lblref = New System.Windows.Forms.Label()
        Me.lblsubdep = New System.Windows.Forms.Label()
        Me.lblb4 = New System.Windows.Forms.Label()
        Me.lblpedidoconsignaid = New System.Windows.Forms.Label()
        Me.lblconsinanro = New System.Windows.Forms.Label()
        Me.lblhidemone = New System.Windows.Forms.Label()
        Me.lblotracambia = New System.Windows.Forms.Label()
        Me.lblmsellerint = New System.Windows.Forms.Label()
        Me.lblmultiseller = New System.Windows.Forms.Label()
        Me.lblcupnro = New System.Windows.Forms.Label()
        Me.lblcolores = New System.Windows.Forms.Label()
        Me.lblutcode = New System.Windows.Forms.Label()
        Me.lblqtyempaque = New System.Windows.Forms.Label()
        Me.lblelcolor = New System.Windows.Forms.Label()
        Me.lbllatalla = New System.Windows.Forms.Label()
        Me.lblfechalote = New System.Windows.Forms.Label()
        Me.lblnlote = New System.Windows.Forms.Label()
        Me.lbltallas = New System.Windows.Forms.Label()
        Me.lbllote = New System.Windows.Forms.Label()
        Me.lblivaret = New System.Windows.Forms.Label()
        Me.lblislr = New System.Windows.Forms.Label()
        Me.lblubica = New System.Windows.Forms.Label()
        Me.lblcom_prod = New System.Windows.Forms.Label()
        Me.lblseriales = New System.Windows.Forms.Label()
        Me.lblNombreTerceros = New System.Windows.Forms.Label()
        Me.PnlTerceros = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblGastosReemb = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.pbpicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.mc1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PnlTerceros.SuspendLayout()
        Me.SuspendLayout()
        'MenuStrip1
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.OpcionesToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(855, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        'ArchivoToolStripMenuItem
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgregarClienteToolStripMenuItem, Me.MnuSealsee, Me.ToolStripSeparator3, Me.AbrirPedidoToolStripMenuItem, Me.GuardarPedidoToolStripMenuItem, Me.ToolStripSeparator9, Me.FacturaciónATercerosImplementarToolStripMenuItem, Me.MoverItemsAUnNuevoPedidoToolStripMenuItem, Me.ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem, Me.ToolStripSeparator10, Me.IncluirDatosDeImportaciónToolStripMenuItem, Me.ImprimirComoPedidoToolStripMenuItem, Me.ExportarDatosDelPedidoToolStripMenuItem, Me.ToolStripSeparator4, Me.ProcesarVentaFacturarToolStripMenuItem, Me.ToolStripSeparator1, Me.EliminarEstaPosibleVentaToolStripMenuItem, Me.ToolStripSeparator11, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        'AgregarClienteToolStripMenuItem
        Me.AgregarClienteToolStripMenuItem.Name = "AgregarClienteToolStripMenuItem"
        Me.AgregarClienteToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.AgregarClienteToolStripMenuItem.Size = New System.Drawing.Size(323, 22)
        Me.AgregarClienteToolStripMenuItem.Text = "&Agregar Cliente"
        'MnuSealsee
        Me.MnuSealsee.Name = "MnuSealsee"
        Me.MnuSealsee.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F10), System.Windows.Forms.Keys)
        Me.MnuSealsee.Size = New System.Drawing.Size(323, 22)
        Me.MnuSealsee.Text = "&Agregar Vendedor"
        Me.MnuSealsee.Visible = False
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(320, 6)
        'AbrirPedidoToolStripMenuItem
        Me.AbrirPedidoToolStripMenuItem.Name = "AbrirPedidoToolStripMenuItem"
        Me.AbrirPedidoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.AbrirPedidoToolStripMenuItem.Size = New System.Drawing.Size(323, 22)
        Me.AbrirPedidoToolStripMenuItem.Text = "&Abrir Pedido"
        'GuardarPedidoToolStripMenuItem
        Me.GuardarPedidoToolStripMenuItem.Name = "GuardarPedidoToolStripMenuItem"
        Me.GuardarPedidoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.GuardarPedidoToolStripMenuItem.Size = New System.Drawing.Size(323, 22)
        Me.GuardarPedidoToolStripMenuItem.Text = "Guardar Pedido"
        'ToolStripSeparator9
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(320, 6)
        'FacturaciónATercerosImplementarToolStripMenuItem
        Me.FacturaciónATercerosImplementarToolStripMenuItem.Name = "FacturaciónATercerosImplementarToolStripMenuItem"
        Me.FacturaciónATercerosImplementarToolStripMenuItem.Size = New System.Drawing.Size(323, 22)
        Me.FacturaciónATercerosImplementarToolStripMenuItem.Text = "Implementar Facturación a Terceros"
        'MoverItemsAUnNuevoPedidoToolStripMenuItem
        Me.MoverItemsAUnNuevoPedidoToolStripMenuItem.Name = "MoverItemsAUnNuevoPedidoToolStripMenuItem"
        Me.MoverItemsAUnNuevoPedidoToolStripMenuItem.Size = New System.Drawing.Size(323, 22)
        Me.MoverItemsAUnNuevoPedidoToolStripMenuItem.Text = "Mover Items a un nuevo Pedido"
        'ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem
        Me.ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem.Name = "ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem"
        Me.ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem.Size = New System.Drawing.Size(323, 22)
        Me.ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem.Text = "Actualizar todos los precios del Pedido / Tarjeta"
        'ToolStripSeparator10
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(320, 6)
        'IncluirDatosDeImportaciónToolStripMenuItem
        Me.IncluirDatosDeImportaciónToolStripMenuItem.Name = "IncluirDatosDeImportaciónToolStripMenuItem"
        Me.IncluirDatosDeImportaciónToolStripMenuItem.Size = New System.Drawing.Size(323, 22)
        Me.IncluirDatosDeImportaciónToolStripMenuItem.Text = "Incluir datos de Importación"
        'ImprimirComoPedidoToolStripMenuItem
        Me.ImprimirComoPedidoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnMonedaActualToolStripMenuItem, Me.EnMonedaAToolStripMenuItem, Me.EnMonedaBToolStripMenuItem, Me.ToolStripSeparator2, Me.ImprimirToolStripMenuItem})
        Me.ImprimirComoPedidoToolStripMenuItem.Name = "ImprimirComoPedidoToolStripMenuItem"
        Me.ImprimirComoPedidoToolStripMenuItem.Size = New System.Drawing.Size(323, 22)
        Me.ImprimirComoPedidoToolStripMenuItem.Text = "Impresión de Pedidos y Notas de Entrega"
        'EnMonedaActualToolStripMenuItem
        Me.EnMonedaActualToolStripMenuItem.Checked = True
        Me.EnMonedaActualToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnMonedaActualToolStripMenuItem.Name = "EnMonedaActualToolStripMenuItem"
        Me.EnMonedaActualToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.EnMonedaActualToolStripMenuItem.Text = "En Moneda Actual"
        'EnMonedaAToolStripMenuItem
        Me.EnMonedaAToolStripMenuItem.Name = "EnMonedaAToolStripMenuItem"
        Me.EnMonedaAToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.EnMonedaAToolStripMenuItem.Text = "En Moneda A"
        'EnMonedaBToolStripMenuItem
        Me.EnMonedaBToolStripMenuItem.Name = "EnMonedaBToolStripMenuItem"
        Me.EnMonedaBToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.EnMonedaBToolStripMenuItem.Text = "En Moneda B"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(168, 6)
        'ImprimirToolStripMenuItem
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.ImprimirToolStripMenuItem.Text = "Imprimir Pedido"
        'ExportarDatosDelPedidoToolStripMenuItem
        Me.ExportarDatosDelPedidoToolStripMenuItem.Name = "ExportarDatosDelPedidoToolStripMenuItem"
        Me.ExportarDatosDelPedidoToolStripMenuItem.Size = New System.Drawing.Size(323, 22)
        Me.ExportarDatosDelPedidoToolStripMenuItem.Text = "Exportar Datos del Pedido"
        'ToolStripSeparator4
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(320, 6)
        'ProcesarVentaFacturarToolStripMenuItem
        Me.ProcesarVentaFacturarToolStripMenuItem.Name = "ProcesarVentaFacturarToolStripMenuItem"
        Me.ProcesarVentaFacturarToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.ProcesarVentaFacturarToolStripMenuItem.Size = New System.Drawing.Size(323, 22)
        Me.ProcesarVentaFacturarToolStripMenuItem.Text = "Procesar venta (Facturar)"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(320, 6)
        'EliminarEstaPosibleVentaToolStripMenuItem
        Me.EliminarEstaPosibleVentaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProcesarUnAutoconsumoPorLaTotalidadToolStripMenuItem})
        Me.EliminarEstaPosibleVentaToolStripMenuItem.Name = "EliminarEstaPosibleVentaToolStripMenuItem"
        Me.EliminarEstaPosibleVentaToolStripMenuItem.Size = New System.Drawing.Size(323, 22)
        Me.EliminarEstaPosibleVentaToolStripMenuItem.Text = "Consumo Propio"
        'ProcesarUnAutoconsumoPorLaTotalidadToolStripMenuItem
        Me.ProcesarUnAutoconsumoPorLaTotalidadToolStripMenuItem.Name = "ProcesarUnAutoconsumoPorLaTotalidadToolStripMenuItem"
        Me.ProcesarUnAutoconsumoPorLaTotalidadToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.ProcesarUnAutoconsumoPorLaTotalidadToolStripMenuItem.Text = "Definir venta como consumo propio"
        'ToolStripSeparator11
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(320, 6)
        'SalirToolStripMenuItem
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(323, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        'OpcionesToolStripMenuItem
        Me.OpcionesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EscogerCantidadToolStripMenuItem, Me.RepetirUltimoCódigoToolStripMenuItem, Me.BuscarToolStripMenuItem, Me.mnubuscardeparta, Me.ToolStripMenuItem3, Me.ToolStripSeparator14, Me.SelecionarPreciosToolStripMenuItem, Me.EditarPrecioManualmenteToolStripMenuItem, Me.OpcionesDePreciosToolStripMenuItem, Me.ToolStripSeparator16, Me.AgregarServicioToolStripMenuItem, Me.ModoBalanzaToolStripMenuItem, Me.AgregarProductoGenericoToolStripMenuItem, Me.AgregarProductoGenericoGravadoToolStripMenuItem, Me.mnuticketdes, Me.mnuticketsQR, Me.CambiarDeProductosToolStripMenuItem, Me.RemoverElUltimoItemToolStripMenuItem, Me.PredefinirBusquedaPorReferenciaToolStripMenuItem, Me.predefinirPrServicio, Me.mnushowmsgothers, Me.ToolStripSeparator13, Me.mnuselubicacion, Me.ToolStripMenuItem1, Me.EscogerMonedaParaFacturarToolStripMenuItem, Me.ToolStripSeparator12, Me.PredefinirPagosMultiplesToolStripMenuItem, Me.AplicarDescuentoAProductoToolStripMenuItem, Me.ModulosEspecialesToolStripMenuItem})
        Me.OpcionesToolStripMenuItem.Name = "OpcionesToolStripMenuItem"
        Me.OpcionesToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.OpcionesToolStripMenuItem.Size = New System.Drawing.Size(69, 20)
        Me.OpcionesToolStripMenuItem.Text = "Opciones"
        'EscogerCantidadToolStripMenuItem
        Me.EscogerCantidadToolStripMenuItem.Name = "EscogerCantidadToolStripMenuItem"
        Me.EscogerCantidadToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.EscogerCantidadToolStripMenuItem.Size = New System.Drawing.Size(319, 22)
        Me.EscogerCantidadToolStripMenuItem.Text = "Escoger Cantidad"
        'RepetirUltimoCódigoToolStripMenuItem
        Me.RepetirUltimoCódigoToolStripMenuItem.Name = "RepetirUltimoCódigoToolStripMenuItem"
        Me.RepetirUltimoCódigoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.RepetirUltimoCódigoToolStripMenuItem.Size = New System.Drawing.Size(319, 22)
        Me.RepetirUltimoCódigoToolStripMenuItem.Text = "Repetir Ultimo Código"
        'BuscarToolStripMenuItem
        Me.BuscarToolStripMenuItem.Name = "BuscarToolStripMenuItem"
        Me.BuscarToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.BuscarToolStripMenuItem.Size = New System.Drawing.Size(319, 22)
        Me.BuscarToolStripMenuItem.Text = "Buscar por Listado"
        'mnubuscardeparta
        Me.mnubuscardeparta.Name = "mnubuscardeparta"
        Me.mnubuscardeparta.Size = New System.Drawing.Size(319, 22)
        Me.mnubuscardeparta.Text = "Busqueda Fácil (Departamentos)"
        'ToolStripMenuItem3
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(319, 22)
        Me.ToolStripMenuItem3.Text = "Incluir productos por Paquete o Combo"
        'ToolStripSeparator14
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(316, 6)
        'SelecionarPreciosToolStripMenuItem
        Me.SelecionarPreciosToolStripMenuItem.Name = "SelecionarPreciosToolStripMenuItem"
        Me.SelecionarPreciosToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.SelecionarPreciosToolStripMenuItem.Size = New System.Drawing.Size(319, 22)
        Me.SelecionarPreciosToolStripMenuItem.Text = "Escoger Precios"
        'EditarPrecioManualmenteToolStripMenuItem
        Me.EditarPrecioManualmenteToolStripMenuItem.Name = "EditarPrecioManualmenteToolStripMenuItem"
        Me.EditarPrecioManualmenteToolStripMenuItem.Size = New System.Drawing.Size(319, 22)
        Me.EditarPrecioManualmenteToolStripMenuItem.Text = "Editar Precio Manualmente"
        'OpcionesDePreciosToolStripMenuItem
        Me.OpcionesDePreciosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TodosLosPreciosToolStripMenuItem, Me.SoloPrecio1ToolStripMenuItem, Me.SoloPrecio2ToolStripMenuItem, Me.SoloPrecio3ToolStripMenuItem, Me.SoloPrecio4ToolStripMenuItem, Me.ToolStripSeparator15})
        Me.OpcionesDePreciosToolStripMenuItem.Name = "OpcionesDePreciosToolStripMenuItem"
        Me.OpcionesDePreciosToolStripMenuItem.Size = New System.Drawing.Size(319, 22)
        Me.OpcionesDePreciosToolStripMenuItem.Text = "Opciones de Precios"
        'TodosLosPreciosToolStripMenuItem
        Me.TodosLosPreciosToolStripMenuItem.Checked = True
        Me.TodosLosPreciosToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TodosLosPreciosToolStripMenuItem.Name = "TodosLosPreciosToolStripMenuItem"
        Me.TodosLosPreciosToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.TodosLosPreciosToolStripMenuItem.Tag = "0"
        Me.TodosLosPreciosToolStripMenuItem.Text = "Todos los Precios"
        'SoloPrecio1ToolStripMenuItem
        Me.SoloPrecio1ToolStripMenuItem.Name = "SoloPrecio1ToolStripMenuItem"
        Me.SoloPrecio1ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.SoloPrecio1ToolStripMenuItem.Text = "Solo Precio 1"
        'SoloPrecio2ToolStripMenuItem
        Me.SoloPrecio2ToolStripMenuItem.Name = "SoloPrecio2ToolStripMenuItem"
        Me.SoloPrecio2ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.SoloPrecio2ToolStripMenuItem.Text = "Solo Precio 2"
        'SoloPrecio3ToolStripMenuItem
        Me.SoloPrecio3ToolStripMenuItem.Name = "SoloPrecio3ToolStripMenuItem"
        Me.SoloPrecio3ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.SoloPrecio3ToolStripMenuItem.Text = "Solo Precio 3"
        'SoloPrecio4ToolStripMenuItem
        Me.SoloPrecio4ToolStripMenuItem.Name = "SoloPrecio4ToolStripMenuItem"
        Me.SoloPrecio4ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.SoloPrecio4ToolStripMenuItem.Text = "Solo Precio 4"
        'ToolStripSeparator15
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(162, 6)
        'ToolStripSeparator16
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(316, 6)
        'AgregarServicioToolStripMenuItem
        Me.AgregarServicioToolStripMenuItem.Name = "AgregarServicioToolStripMenuItem"
        Me.AgregarServicioToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.AgregarServicioToolStripMenuItem.Size = New System.Drawing.Size(319, 22)
        Me.AgregarServicioToolStripMenuItem.Text = "Agregar Servicio"
        'ModoBalanzaToolStripMenuItem
        Me.ModoBalanzaToolStripMenuItem.Name = "ModoBalanzaToolStripMenuItem"
        Me.ModoBalanzaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.ModoBalanzaToolStripMenuItem.Size = New System.Drawing.Size(319, 22)
        Me.ModoBalanzaToolStripMenuItem.Text = "&Modo Codigo/Peso"
        'AgregarProductoGenericoToolStripMenuItem
        Me.AgregarProductoGenericoToolStripMenuItem.Name = "AgregarProductoGenericoToolStripMenuItem"
        Me.AgregarProductoGenericoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.AgregarProductoGenericoToolStripMenuItem.Size = New System.Drawing.Size(319, 22)
        Me.AgregarProductoGenericoToolStripMenuItem.Text = "Agregar Producto Generico (Gravado)"
        'AgregarProductoGenericoGravadoToolStripMenuItem
        Me.AgregarProductoGenericoGravadoToolStripMenuItem.Name = "AgregarProductoGenericoGravadoToolStripMenuItem"
        Me.AgregarProductoGenericoGravadoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.AgregarProductoGenericoGravadoToolStripMenuItem.Size = New System.Drawing.Size(319, 22)
        Me.AgregarProductoGenericoGravadoToolStripMenuItem.Text = "Agregar Producto Generico (Exento)"
        'mnuticketdes
        Me.mnuticketdes.Name = "mnuticketdes"
        Me.mnuticketdes.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.mnuticketdes.Size = New System.Drawing.Size(319, 22)
        Me.mnuticketdes.Text = "&Abrir Ticket externo con productos"
        'mnuticketsQR
        Me.mnuticketsQR.Name = "mnuticketsQR"
        Me.mnuticketsQR.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.mnuticketsQR.Size = New System.Drawing.Size(319, 22)
        Me.mnuticketsQR.Text = "Abrir Ticket &QR con productos"
        'CambiarDeProductosToolStripMenuItem
        Me.CambiarDeProductosToolStripMenuItem.Name = "CambiarDeProductosToolStripMenuItem"
        Me.CambiarDeProductosToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.CambiarDeProductosToolStripMenuItem.Size = New System.Drawing.Size(319, 22)
        Me.CambiarDeProductosToolStripMenuItem.Text = "Alternar entre  Productos y Servicios"
        'RemoverElUltimoItemToolStripMenuItem
        Me.RemoverElUltimoItemToolStripMenuItem.Name = "RemoverElUltimoItemToolStripMenuItem"
        Me.RemoverElUltimoItemToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RemoverElUltimoItemToolStripMenuItem.Size = New System.Drawing.Size(319, 22)
        Me.RemoverElUltimoItemToolStripMenuItem.Text = "Remover el ultimo Item"
        'PredefinirBusquedaPorReferenciaToolStripMenuItem
        Me.PredefinirBusquedaPorReferenciaToolStripMenuItem.Name = "PredefinirBusquedaPorReferenciaToolStripMenuItem"
        Me.PredefinirBusquedaPorReferenciaToolStripMenuItem.Size = New System.Drawing.Size(319, 22)
        Me.PredefinirBusquedaPorReferenciaToolStripMenuItem.Text = "Predefinir Busqueda por Referencia"
        'predefinirPrServicio
        Me.predefinirPrServicio.Name = "predefinirPrServicio"
        Me.predefinirPrServicio.Size = New System.Drawing.Size(319, 22)
        Me.predefinirPrServicio.Text = "Predefinir Productos de Servicio"
        'mnushowmsgothers
        Me.mnushowmsgothers.Name = "mnushowmsgothers"
        Me.mnushowmsgothers.Size = New System.Drawing.Size(319, 22)
        Me.mnushowmsgothers.Text = "Mostrar mensaje de precio en otras monedas"
        'ToolStripSeparator13
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(316, 6)
        'mnuselubicacion
        Me.mnuselubicacion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExistenciaLocalToolStripMenuItem, Me.mnudep1, Me.mnudep2, Me.mnudep3, Me.mnudep4, Me.mnudep5, Me.mnudep6, Me.mnudep7, Me.mnudep8, Me.mnudep9, Me.mnudep10})
        Me.mnuselubicacion.Name = "mnuselubicacion"
        Me.mnuselubicacion.Size = New System.Drawing.Size(319, 22)
        Me.mnuselubicacion.Text = "Seleccionar Ubicación de Existencias"
        'ExistenciaLocalToolStripMenuItem
        Me.ExistenciaLocalToolStripMenuItem.Checked = True
        Me.ExistenciaLocalToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ExistenciaLocalToolStripMenuItem.Name = "ExistenciaLocalToolStripMenuItem"
        Me.ExistenciaLocalToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.ExistenciaLocalToolStripMenuItem.Text = "Existencia Local"
        'mnudep1
        Me.mnudep1.Name = "mnudep1"
        Me.mnudep1.Size = New System.Drawing.Size(156, 22)
        Me.mnudep1.Text = "Deposito 1"
        'mnudep2
        Me.mnudep2.Name = "mnudep2"
        Me.mnudep2.Size = New System.Drawing.Size(156, 22)
        Me.mnudep2.Text = "Deposito 2"
        'mnudep3
        Me.mnudep3.Name = "mnudep3"
        Me.mnudep3.Size = New System.Drawing.Size(156, 22)
        Me.mnudep3.Text = "Deposito 3"
        'mnudep4
        Me.mnudep4.Name = "mnudep4"
        Me.mnudep4.Size = New System.Drawing.Size(156, 22)
        Me.mnudep4.Text = "Deposito 4"
        'mnudep5
        Me.mnudep5.Name = "mnudep5"
        Me.mnudep5.Size = New System.Drawing.Size(156, 22)
        Me.mnudep5.Text = "Deposito 5"
        'mnudep6
        Me.mnudep6.Name = "mnudep6"
        Me.mnudep6.Size = New System.Drawing.Size(156, 22)
        Me.mnudep6.Text = "Deposito 6"
        'mnudep7
        Me.mnudep7.Name = "mnudep7"
        Me.mnudep7.Size = New System.Drawing.Size(156, 22)
        Me.mnudep7.Text = "Deposito 7"
        'mnudep8
        Me.mnudep8.Name = "mnudep8"
        Me.mnudep8.Size = New System.Drawing.Size(156, 22)
        Me.mnudep8.Text = "Deposito 8"
        'mnudep9
        Me.mnudep9.Name = "mnudep9"
        Me.mnudep9.Size = New System.Drawing.Size(156, 22)
        Me.mnudep9.Text = "Deposito 9"
        'mnudep10
        Me.mnudep10.Name = "mnudep10"
        Me.mnudep10.Size = New System.Drawing.Size(156, 22)
        Me.mnudep10.Text = "Deposito 10"
        'ToolStripMenuItem1
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuConsult1, Me.MnuConsult2, Me.MnuConsult3})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(319, 22)
        Me.ToolStripMenuItem1.Text = "Moneda de consulta de Precios"
        'mnuConsult1
        Me.mnuConsult1.Name = "mnuConsult1"
        Me.mnuConsult1.Size = New System.Drawing.Size(155, 22)
        Me.mnuConsult1.Text = "Moneda Actual"
        'MnuConsult2
        Me.MnuConsult2.Name = "MnuConsult2"
        Me.MnuConsult2.Size = New System.Drawing.Size(155, 22)
        Me.MnuConsult2.Text = "Moneda B"
        'MnuConsult3
        Me.MnuConsult3.Name = "MnuConsult3"
        Me.MnuConsult3.Size = New System.Drawing.Size(155, 22)
        Me.MnuConsult3.Text = "MOneda C"
        'EscogerMonedaParaFacturarToolStripMenuItem
        Me.EscogerMonedaParaFacturarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnumoneda1, Me.mnumoneda2, Me.mnumoneda3})
        Me.EscogerMonedaParaFacturarToolStripMenuItem.Name = "EscogerMonedaParaFacturarToolStripMenuItem"
        Me.EscogerMonedaParaFacturarToolStripMenuItem.Size = New System.Drawing.Size(319, 22)
        Me.EscogerMonedaParaFacturarToolStripMenuItem.Text = "Moneda para Facturación"
        'mnumoneda1
        Me.mnumoneda1.Name = "mnumoneda1"
        Me.mnumoneda1.Size = New System.Drawing.Size(155, 22)
        Me.mnumoneda1.Text = "Moneda Actual"
        'mnumoneda2
        Me.mnumoneda2.Name = "mnumoneda2"
        Me.mnumoneda2.Size = New System.Drawing.Size(155, 22)
        Me.mnumoneda2.Text = "Moneda B"
        'mnumoneda3
        Me.mnumoneda3.Name = "mnumoneda3"
        Me.mnumoneda3.Size = New System.Drawing.Size(155, 22)
        Me.mnumoneda3.Text = "MOneda C"
        'ToolStripSeparator12
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(316, 6)
        'PredefinirPagosMultiplesToolStripMenuItem
        Me.PredefinirPagosMultiplesToolStripMenuItem.Name = "PredefinirPagosMultiplesToolStripMenuItem"
        Me.PredefinirPagosMultiplesToolStripMenuItem.Size = New System.Drawing.Size(319, 22)
        Me.PredefinirPagosMultiplesToolStripMenuItem.Text = "Predefinir Pagos Multiples"
        'AplicarDescuentoAProductoToolStripMenuItem
        Me.AplicarDescuentoAProductoToolStripMenuItem.Name = "AplicarDescuentoAProductoToolStripMenuItem"
        Me.AplicarDescuentoAProductoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.AplicarDescuentoAProductoToolStripMenuItem.Size = New System.Drawing.Size(319, 22)
        Me.AplicarDescuentoAProductoToolStripMenuItem.Text = "Aplicar Descuento a producto"
        'ModulosEspecialesToolStripMenuItem
        Me.ModulosEspecialesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ParkingControlToolStripMenuItem, Me.IniciarPruebasDeRobotToolStripMenuItem})
        Me.ModulosEspecialesToolStripMenuItem.Name = "ModulosEspecialesToolStripMenuItem"
        Me.ModulosEspecialesToolStripMenuItem.Size = New System.Drawing.Size(319, 22)
        Me.ModulosEspecialesToolStripMenuItem.Text = "Modulos especiales"
        'ParkingControlToolStripMenuItem
        Me.ParkingControlToolStripMenuItem.Name = "ParkingControlToolStripMenuItem"
        Me.ParkingControlToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.ParkingControlToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ParkingControlToolStripMenuItem.Text = "Parking Control"
        Me.ParkingControlToolStripMenuItem.Visible = False
        'IniciarPruebasDeRobotToolStripMenuItem
        Me.IniciarPruebasDeRobotToolStripMenuItem.Name = "IniciarPruebasDeRobotToolStripMenuItem"
        Me.IniciarPruebasDeRobotToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.IniciarPruebasDeRobotToolStripMenuItem.Text = "Iniciar Pruebas de Robot"
        'ToolStrip1
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlopenpedido, Me.tlsavepedido, Me.tladdcustom, Me.ToolStripSeparator6, Me.cmdfacturar, Me.ToolStripSeparator5, Me.TlPrint, Me.ToolStripSeparator7, Me.TlF2, Me.ToolStripButton4, Me.ToolStripButton6, Me.ToolStripButton1, Me.TlPaqueteCombo, Me.ToolStripButton5, Me.ToolStripSeparator8, Me.TlDevolAll, Me.Tldevol1, Me.btnseriales, Me.Tleditprod, Me.ToolStripButton12, Me.ToolStripSeparator17, Me.ToolStripButton2, Me.ToolStripSeparator18, Me.ToolStripButton10, Me.ToolStripButton13, Me.TlQrctrlf6, Me.TlExpedientIMport})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(855, 39)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 211
        Me.ToolStrip1.Text = "ToolStrip1"
        'tlopenpedido
        Me.tlopenpedido.Image = My.Resources.Resources.folder_table
        Me.tlopenpedido.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlopenpedido.Name = "tlopenpedido"
        Me.tlopenpedido.Size = New System.Drawing.Size(55, 36)
        Me.tlopenpedido.Text = "F6"
        Me.tlopenpedido.ToolTipText = "Abrir Pedido"
        'tlsavepedido
        Me.tlsavepedido.Image = My.Resources.Resources.disk
        Me.tlsavepedido.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsavepedido.Name = "tlsavepedido"
        Me.tlsavepedido.Size = New System.Drawing.Size(55, 36)
        Me.tlsavepedido.Text = "F5"
        Me.tlsavepedido.ToolTipText = "Guardar Pedido"
        'tladdcustom
        Me.tladdcustom.Image = My.Resources.Resources.group_add
        Me.tladdcustom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tladdcustom.Name = "tladdcustom"
        Me.tladdcustom.Size = New System.Drawing.Size(55, 36)
        Me.tladdcustom.Text = "F9"
        Me.tladdcustom.ToolTipText = "Agregar Cliente"
        'ToolStripSeparator6
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        'cmdfacturar
        Me.cmdfacturar.Image = My.Resources.Resources.printer
        Me.cmdfacturar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdfacturar.Name = "cmdfacturar"
        Me.cmdfacturar.Size = New System.Drawing.Size(106, 36)
        Me.cmdfacturar.Text = "Facturar F12"
        Me.cmdfacturar.ToolTipText = "Medios de Pago y Facturación"
        'ToolStripSeparator5
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        'TlPrint
        Me.TlPrint.Image = My.Resources.Resources.printer_empty
        Me.TlPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlPrint.Name = "TlPrint"
        Me.TlPrint.Size = New System.Drawing.Size(36, 36)
        Me.TlPrint.ToolTipText = "Imprimir como Pedido"
        'ToolStripSeparator7
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        'TlF2
        Me.TlF2.Image = My.Resources.Resources.textfield_rename
        Me.TlF2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlF2.Name = "TlF2"
        Me.TlF2.Size = New System.Drawing.Size(55, 36)
        Me.TlF2.Text = "F2"
        Me.TlF2.ToolTipText = "Activar/Desactivar Cantidades"
        'ToolStripButton4
        Me.ToolStripButton4.Image = My.Resources.Resources.control_repeat
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(55, 36)
        Me.ToolStripButton4.Text = "F3"
        Me.ToolStripButton4.ToolTipText = "Repetir Ultimo Codigo"
        'ToolStripButton6
        Me.ToolStripButton6.Image = My.Resources.Resources.busquefacil
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(55, 36)
        Me.ToolStripButton6.Text = "F4"
        Me.ToolStripButton6.ToolTipText = "Buscar Productos"
        'ToolStripButton1
        Me.ToolStripButton1.Image = My.Resources.Resources.busquedafull
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Busqueda Fácil"
        'TlPaqueteCombo
        Me.TlPaqueteCombo.Image = My.Resources.Resources.calendar_view_week
        Me.TlPaqueteCombo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlPaqueteCombo.Name = "TlPaqueteCombo"
        Me.TlPaqueteCombo.Size = New System.Drawing.Size(36, 36)
        Me.TlPaqueteCombo.ToolTipText = "Incuir Paquete Combo"
        'ToolStripButton5
        Me.ToolStripButton5.Image = My.Resources.Resources.money
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(55, 36)
        Me.ToolStripButton5.Text = "F7"
        Me.ToolStripButton5.ToolTipText = "Escoger Precios"
        'ToolStripSeparator8
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        'TlDevolAll
        Me.TlDevolAll.Image = My.Resources.Resources.deleteii
        Me.TlDevolAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlDevolAll.Name = "TlDevolAll"
        Me.TlDevolAll.Size = New System.Drawing.Size(36, 36)
        Me.TlDevolAll.ToolTipText = "Quitar Todos los Productos"
        'Tldevol1
        Me.Tldevol1.Enabled = False
        Me.Tldevol1.Image = My.Resources.Resources.delete1
        Me.Tldevol1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tldevol1.Name = "Tldevol1"
        Me.Tldevol1.Size = New System.Drawing.Size(36, 36)
        Me.Tldevol1.ToolTipText = "Quitar Producto Seleccionado"
        'btnseriales
        Me.btnseriales.Enabled = False
        Me.btnseriales.Image = My.Resources.Resources.table
        Me.btnseriales.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnseriales.Name = "btnseriales"
        Me.btnseriales.Size = New System.Drawing.Size(36, 36)
        Me.btnseriales.ToolTipText = "Agregar/ Editar Seriales a Producto"
        'Tleditprod
        Me.Tleditprod.Enabled = False
        Me.Tleditprod.Image = My.Resources.Resources.editcomp
        Me.Tleditprod.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tleditprod.Name = "Tleditprod"
        Me.Tleditprod.Size = New System.Drawing.Size(36, 36)
        Me.Tleditprod.ToolTipText = "Modificar Producto"
        'ToolStripButton12
        Me.ToolStripButton12.Image = My.Resources.Resources.style_edit
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(75, 36)
        Me.ToolStripButton12.Text = "Ctrl+S"
        Me.ToolStripButton12.ToolTipText = "Agregar Servicio"
        'ToolStripSeparator17
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 39)
        'ToolStripButton2
        Me.ToolStripButton2.Image = My.Resources.Resources.door_out
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(65, 36)
        Me.ToolStripButton2.Text = "Salir"
        Me.ToolStripButton2.ToolTipText = "Cerrar esta Ventana"
        'ToolStripSeparator18
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 39)
        'ToolStripButton10
        Me.ToolStripButton10.Image = My.Resources.Resources.code_price
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton10.ToolTipText = "Producto Codigo/Peso Integrado  CTRL+F1"
        'ToolStripButton13
        Me.ToolStripButton13.Image = My.Resources.Resources.lightning_add
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton13.ToolTipText = "Alternar Servicios/Productos F10"
        'TlQrctrlf6
        Me.TlQrctrlf6.Image = My.Resources.Resources.qrbalx
        Me.TlQrctrlf6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlQrctrlf6.Name = "TlQrctrlf6"
        Me.TlQrctrlf6.Size = New System.Drawing.Size(36, 36)
        Me.TlQrctrlf6.ToolTipText = "Abrir Ticket Qr con productos CTRL+F6"
        'TlExpedientIMport
        Me.TlExpedientIMport.Image = My.Resources.Resources.report_link
        Me.TlExpedientIMport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlExpedientIMport.Name = "TlExpedientIMport"
        Me.TlExpedientIMport.Size = New System.Drawing.Size(36, 36)
        Me.TlExpedientIMport.ToolTipText = "Incluir datos de Importación"
        'db1
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Location = New System.Drawing.Point(3, 155)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(849, 241)
        Me.db1.TabIndex = 6
        'Column6
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        'TableLayoutPanel2
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 68.08009!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.91991!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel4, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 402)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(849, 93)
        Me.TableLayoutPanel2.TabIndex = 8
        'TableLayoutPanel4
        Me.TableLayoutPanel4.ColumnCount = 6
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label8, 4, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label22, 3, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label20, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.label4, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label17, 5, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbligtf, 5, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblretiroefec, 4, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label3, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.LBLSUBtotal, 5, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.LinkLabel1, 5, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblpedido, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label25, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblrecarga, 3, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label26, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblmoneda, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblcard, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label24, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblrenglon, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label21, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lbltotalarticulos, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lbldesc, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblimpuestos, 4, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lbldesproTot, 3, 1)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 4
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(572, 87)
        Me.TableLayoutPanel4.TabIndex = 1
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(383, 42)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(89, 21)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Total Iva"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DimGray
        Me.Label22.Location = New System.Drawing.Point(288, 42)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(89, 21)
        Me.Label22.TabIndex = 38
        Me.Label22.Text = "Recargos"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DimGray
        Me.Label20.Location = New System.Drawing.Point(193, 42)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(89, 21)
        Me.Label20.TabIndex = 31
        Me.Label20.Text = "Descuentos"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'label4
        Me.label4.AutoSize = True
        Me.label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.ForeColor = System.Drawing.Color.DimGray
        Me.label4.Location = New System.Drawing.Point(288, 0)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(89, 21)
        Me.label4.TabIndex = 155
        Me.label4.Text = "Desc. Uni."
        Me.label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DimGray
        Me.Label17.Location = New System.Drawing.Point(478, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(91, 21)
        Me.Label17.TabIndex = 154
        Me.Label17.Text = "IGTF"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lbligtf
        Me.lbligtf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbligtf.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbligtf.ForeColor = System.Drawing.Color.Maroon
        Me.lbligtf.Location = New System.Drawing.Point(478, 21)
        Me.lbligtf.Name = "lbligtf"
        Me.lbligtf.Size = New System.Drawing.Size(91, 21)
        Me.lbligtf.TabIndex = 154
        Me.lbligtf.Text = "0"
        Me.lbligtf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblretiroefec
        Me.lblretiroefec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblretiroefec.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblretiroefec.ForeColor = System.Drawing.Color.Maroon
        Me.lblretiroefec.Location = New System.Drawing.Point(383, 21)
        Me.lblretiroefec.Name = "lblretiroefec"
        Me.lblretiroefec.Size = New System.Drawing.Size(89, 21)
        Me.lblretiroefec.TabIndex = 143
        Me.lblretiroefec.Text = "0"
        Me.lblretiroefec.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(383, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 21)
        Me.Label3.TabIndex = 143
        Me.Label3.Text = "Otro Cargo"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 21)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Pedido"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'LBLSUBtotal
        Me.LBLSUBtotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBLSUBtotal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLSUBtotal.ForeColor = System.Drawing.Color.Maroon
        Me.LBLSUBtotal.Location = New System.Drawing.Point(478, 63)
        Me.LBLSUBtotal.Name = "LBLSUBtotal"
        Me.LBLSUBtotal.Size = New System.Drawing.Size(91, 24)
        Me.LBLSUBtotal.TabIndex = 30
        Me.LBLSUBtotal.Text = "0"
        Me.LBLSUBtotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'LinkLabel1
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LinkLabel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.ForeColor = System.Drawing.Color.DimGray
        Me.LinkLabel1.Location = New System.Drawing.Point(478, 42)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(91, 21)
        Me.LinkLabel1.TabIndex = 47
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Sub Total"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblpedido
        Me.lblpedido.AutoSize = True
        Me.lblpedido.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpedido.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpedido.ForeColor = System.Drawing.Color.Maroon
        Me.lblpedido.Location = New System.Drawing.Point(3, 21)
        Me.lblpedido.Name = "lblpedido"
        Me.lblpedido.Size = New System.Drawing.Size(89, 21)
        Me.lblpedido.TabIndex = 4
        Me.lblpedido.Text = "0"
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DimGray
        Me.Label25.Location = New System.Drawing.Point(193, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(89, 21)
        Me.Label25.TabIndex = 53
        Me.Label25.Text = "Facturar en "
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblrecarga
        Me.lblrecarga.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblrecarga.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrecarga.ForeColor = System.Drawing.Color.Maroon
        Me.lblrecarga.Location = New System.Drawing.Point(288, 63)
        Me.lblrecarga.Name = "lblrecarga"
        Me.lblrecarga.Size = New System.Drawing.Size(89, 24)
        Me.lblrecarga.TabIndex = 36
        Me.lblrecarga.Text = "0"
        Me.lblrecarga.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label26
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DimGray
        Me.Label26.Location = New System.Drawing.Point(98, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(89, 21)
        Me.Label26.TabIndex = 55
        Me.Label26.Text = "Tarjeta"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lblmoneda
        Me.lblmoneda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblmoneda.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmoneda.ForeColor = System.Drawing.Color.Maroon
        Me.lblmoneda.Location = New System.Drawing.Point(193, 21)
        Me.lblmoneda.Name = "lblmoneda"
        Me.lblmoneda.Size = New System.Drawing.Size(89, 21)
        Me.lblmoneda.TabIndex = 54
        Me.lblmoneda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblcard
        Me.lblcard.AutoSize = True
        Me.lblcard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcard.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcard.ForeColor = System.Drawing.Color.Maroon
        Me.lblcard.Location = New System.Drawing.Point(98, 21)
        Me.lblcard.Name = "lblcard"
        Me.lblcard.Size = New System.Drawing.Size(89, 21)
        Me.lblcard.TabIndex = 52
        Me.lblcard.Text = "0"
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DimGray
        Me.Label24.Location = New System.Drawing.Point(3, 42)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(89, 21)
        Me.Label24.TabIndex = 51
        Me.Label24.Text = "Items"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lblrenglon
        Me.lblrenglon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblrenglon.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrenglon.ForeColor = System.Drawing.Color.Maroon
        Me.lblrenglon.Location = New System.Drawing.Point(3, 63)
        Me.lblrenglon.Name = "lblrenglon"
        Me.lblrenglon.Size = New System.Drawing.Size(89, 24)
        Me.lblrenglon.TabIndex = 50
        Me.lblrenglon.Text = "0"
        Me.lblrenglon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DimGray
        Me.Label21.Location = New System.Drawing.Point(98, 42)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(89, 21)
        Me.Label21.TabIndex = 49
        Me.Label21.Text = "Articulos"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lbltotalarticulos
        Me.lbltotalarticulos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotalarticulos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalarticulos.ForeColor = System.Drawing.Color.Maroon
        Me.lbltotalarticulos.Location = New System.Drawing.Point(98, 63)
        Me.lbltotalarticulos.Name = "lbltotalarticulos"
        Me.lbltotalarticulos.Size = New System.Drawing.Size(89, 24)
        Me.lbltotalarticulos.TabIndex = 48
        Me.lbltotalarticulos.Text = "0"
        Me.lbltotalarticulos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lbldesc
        Me.lbldesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldesc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldesc.ForeColor = System.Drawing.Color.Maroon
        Me.lbldesc.Location = New System.Drawing.Point(193, 63)
        Me.lbldesc.Name = "lbldesc"
        Me.lbldesc.Size = New System.Drawing.Size(89, 24)
        Me.lbldesc.TabIndex = 32
        Me.lbldesc.Text = "0"
        Me.lbldesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblimpuestos
        Me.lblimpuestos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblimpuestos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblimpuestos.ForeColor = System.Drawing.Color.Maroon
        Me.lblimpuestos.Location = New System.Drawing.Point(383, 63)
        Me.lblimpuestos.Name = "lblimpuestos"
        Me.lblimpuestos.Size = New System.Drawing.Size(89, 24)
        Me.lblimpuestos.TabIndex = 28
        Me.lblimpuestos.Text = "0"
        Me.lblimpuestos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lbldesproTot
        Me.lbldesproTot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldesproTot.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldesproTot.ForeColor = System.Drawing.Color.Maroon
        Me.lbldesproTot.Location = New System.Drawing.Point(288, 21)
        Me.lbldesproTot.Name = "lbldesproTot"
        Me.lbldesproTot.Size = New System.Drawing.Size(89, 21)
        Me.lbldesproTot.TabIndex = 127
        Me.lbldesproTot.Text = "0"
        Me.lbldesproTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TableLayoutPanel3
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.LbltotalventaClon, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.LbllaotraMoneda, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(581, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.625!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 59.375!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(265, 87)
        Me.TableLayoutPanel3.TabIndex = 0
        'LbltotalventaClon
        Me.LbltotalventaClon.BackColor = System.Drawing.Color.Transparent
        Me.LbltotalventaClon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LbltotalventaClon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbltotalventaClon.Font = New System.Drawing.Font("Segoe UI", 22.0!, System.Drawing.FontStyle.Bold)
        Me.LbltotalventaClon.ForeColor = System.Drawing.Color.Maroon
        Me.LbltotalventaClon.Location = New System.Drawing.Point(3, 24)
        Me.LbltotalventaClon.Name = "LbltotalventaClon"
        Me.LbltotalventaClon.Size = New System.Drawing.Size(259, 35)
        Me.LbltotalventaClon.TabIndex = 226
        Me.LbltotalventaClon.Text = "0"
        Me.LbltotalventaClon.TextAlign = System.Drawing.ContentAlignment.TopRight
        'LbllaotraMoneda
        Me.LbllaotraMoneda.BackColor = System.Drawing.Color.Transparent
        Me.LbllaotraMoneda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbllaotraMoneda.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LbllaotraMoneda.ForeColor = System.Drawing.Color.DimGray
        Me.LbllaotraMoneda.Location = New System.Drawing.Point(3, 59)
        Me.LbllaotraMoneda.Name = "LbllaotraMoneda"
        Me.LbllaotraMoneda.Size = New System.Drawing.Size(259, 28)
        Me.LbllaotraMoneda.TabIndex = 166
        Me.LbllaotraMoneda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label5
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(259, 24)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Total"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Lbltotalventa
        Me.Lbltotalventa.BackColor = System.Drawing.Color.Transparent
        Me.Lbltotalventa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lbltotalventa.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Lbltotalventa.ForeColor = System.Drawing.Color.Maroon
        Me.Lbltotalventa.Location = New System.Drawing.Point(325, 150)
        Me.Lbltotalventa.Name = "Lbltotalventa"
        Me.Lbltotalventa.Size = New System.Drawing.Size(29, 25)
        Me.Lbltotalventa.TabIndex = 0
        Me.Lbltotalventa.Text = "0"
        Me.Lbltotalventa.TextAlign = System.Drawing.ContentAlignment.TopRight
        'lbldespro
        Me.lbldespro.AutoSize = True
        Me.lbldespro.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldespro.ForeColor = System.Drawing.Color.Red
        Me.lbldespro.Location = New System.Drawing.Point(309, 124)
        Me.lbldespro.Name = "lbldespro"
        Me.lbldespro.Size = New System.Drawing.Size(14, 15)
        Me.lbldespro.TabIndex = 34
        Me.lbldespro.Text = "0"
        'lbliva
        Me.lbliva.AutoSize = True
        Me.lbliva.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbliva.ForeColor = System.Drawing.Color.Red
        Me.lbliva.Location = New System.Drawing.Point(272, 93)
        Me.lbliva.Name = "lbliva"
        Me.lbliva.Size = New System.Drawing.Size(14, 15)
        Me.lbliva.TabIndex = 34
        Me.lbliva.Text = "0"
        'lbldpor
        Me.lbldpor.AutoSize = True
        Me.lbldpor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldpor.ForeColor = System.Drawing.Color.Gray
        Me.lbldpor.Location = New System.Drawing.Point(309, 100)
        Me.lbldpor.Name = "lbldpor"
        Me.lbldpor.Size = New System.Drawing.Size(14, 15)
        Me.lbldpor.TabIndex = 33
        Me.lbldpor.Text = "0"
        'lblprr
        Me.lblprr.AutoSize = True
        Me.lblprr.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprr.ForeColor = System.Drawing.Color.Gray
        Me.lblprr.Location = New System.Drawing.Point(309, 145)
        Me.lblprr.Name = "lblprr"
        Me.lblprr.Size = New System.Drawing.Size(14, 15)
        Me.lblprr.TabIndex = 37
        Me.lblprr.Text = "0"
        'lbltotcosto
        Me.lbltotcosto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltotcosto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotcosto.ForeColor = System.Drawing.Color.Navy
        Me.lbltotcosto.Location = New System.Drawing.Point(148, 144)
        Me.lbltotcosto.Name = "lbltotcosto"
        Me.lbltotcosto.Size = New System.Drawing.Size(31, 21)
        Me.lbltotcosto.TabIndex = 39
        Me.lbltotcosto.Text = "0"
        Me.lbltotcosto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotcosto.Visible = False
        'lbli1
        Me.lbli1.AutoSize = True
        Me.lbli1.BackColor = System.Drawing.Color.Yellow
        Me.lbli1.Location = New System.Drawing.Point(185, 145)
        Me.lbli1.Name = "lbli1"
        Me.lbli1.Size = New System.Drawing.Size(13, 13)
        Me.lbli1.TabIndex = 44
        Me.lbli1.Text = "0"
        Me.lbli1.Visible = False
        'lblex
        Me.lblex.AutoSize = True
        Me.lblex.BackColor = System.Drawing.Color.Maroon
        Me.lblex.Location = New System.Drawing.Point(253, 124)
        Me.lblex.Name = "lblex"
        Me.lblex.Size = New System.Drawing.Size(13, 13)
        Me.lblex.TabIndex = 43
        Me.lblex.Text = "0"
        Me.lblex.Visible = False
        'lbli3
        Me.lbli3.AutoSize = True
        Me.lbli3.BackColor = System.Drawing.Color.Yellow
        Me.lbli3.Location = New System.Drawing.Point(219, 145)
        Me.lbli3.Name = "lbli3"
        Me.lbli3.Size = New System.Drawing.Size(13, 13)
        Me.lbli3.TabIndex = 46
        Me.lbli3.Text = "0"
        Me.lbli3.Visible = False
        'lblb3
        Me.lblb3.AutoSize = True
        Me.lblb3.BackColor = System.Drawing.Color.Maroon
        Me.lblb3.Location = New System.Drawing.Point(219, 124)
        Me.lblb3.Name = "lblb3"
        Me.lblb3.Size = New System.Drawing.Size(13, 13)
        Me.lblb3.TabIndex = 42
        Me.lblb3.Text = "0"
        Me.lblb3.Visible = False
        'lbli2
        Me.lbli2.AutoSize = True
        Me.lbli2.BackColor = System.Drawing.Color.Yellow
        Me.lbli2.Location = New System.Drawing.Point(203, 144)
        Me.lbli2.Name = "lbli2"
        Me.lbli2.Size = New System.Drawing.Size(13, 13)
        Me.lbli2.TabIndex = 45
        Me.lbli2.Text = "0"
        Me.lbli2.Visible = False
        'lblb2
        Me.lblb2.AutoSize = True
        Me.lblb2.BackColor = System.Drawing.Color.Maroon
        Me.lblb2.Location = New System.Drawing.Point(203, 124)
        Me.lblb2.Name = "lblb2"
        Me.lblb2.Size = New System.Drawing.Size(13, 13)
        Me.lblb2.TabIndex = 41
        Me.lblb2.Text = "0"
        Me.lblb2.Visible = False
        'lblb1
        Me.lblb1.AutoSize = True
        Me.lblb1.BackColor = System.Drawing.Color.Maroon
        Me.lblb1.Location = New System.Drawing.Point(185, 124)
        Me.lblb1.Name = "lblb1"
        Me.lblb1.Size = New System.Drawing.Size(13, 13)
        Me.lblb1.TabIndex = 40
        Me.lblb1.Text = "0"
        Me.lblb1.Visible = False
        'Panel7
        Me.Panel7.Controls.Add(Me.TableLayoutPanel6)
        Me.Panel7.Controls.Add(Me.LBLCODE)
        Me.Panel7.Controls.Add(Me.lblrestringir)
        Me.Panel7.Controls.Add(Me.Label29)
        Me.Panel7.Controls.Add(Me.Label11)
        Me.Panel7.Controls.Add(Me.lbltipe1)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel7.Location = New System.Drawing.Point(3, 42)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(849, 107)
        Me.Panel7.TabIndex = 43
        'TableLayoutPanel6
        Me.TableLayoutPanel6.ColumnCount = 3
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 293.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.pbpicture, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel3, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 18)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(849, 89)
        Me.TableLayoutPanel6.TabIndex = 299
        'pbpicture
        Me.pbpicture.BackColor = System.Drawing.Color.Transparent
        Me.pbpicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbpicture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbpicture.Location = New System.Drawing.Point(767, 3)
        Me.pbpicture.Name = "pbpicture"
        Me.pbpicture.Size = New System.Drawing.Size(79, 83)
        Me.pbpicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbpicture.TabIndex = 294
        Me.pbpicture.TabStop = False
        'Panel1
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtsearch)
        Me.Panel1.Controls.Add(Me.lbldcto_prod)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.cmbempaque)
        Me.Panel1.Controls.Add(Me.txtcant)
        Me.Panel1.Controls.Add(Me.txtprecio)
        Me.Panel1.Controls.Add(Me.label31)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(287, 83)
        Me.Panel1.TabIndex = 0
        'Label32
        Me.Label32.BackColor = System.Drawing.Color.DimGray
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(0, 1)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(84, 27)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "Código"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'PictureBox1
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.ticke
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(257, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox1.TabIndex = 298
        Me.PictureBox1.TabStop = False
        'Label1
        Me.Label1.BackColor = System.Drawing.Color.DimGray
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(0, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 26)
        Me.Label1.TabIndex = 295
        Me.Label1.Text = " Prs."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'txtsearch
        Me.txtsearch.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtsearch.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsearch.Location = New System.Drawing.Point(85, 1)
        Me.txtsearch.MaxLength = 15
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(170, 27)
        Me.txtsearch.TabIndex = 0
        Me.txtsearch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lbldcto_prod
        Me.lbldcto_prod.BackColor = System.Drawing.Color.White
        Me.lbldcto_prod.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbldcto_prod.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldcto_prod.Location = New System.Drawing.Point(167, 55)
        Me.lbldcto_prod.Name = "lbldcto_prod"
        Me.lbldcto_prod.Size = New System.Drawing.Size(40, 26)
        Me.lbldcto_prod.TabIndex = 108
        Me.lbldcto_prod.Text = "0"
        Me.lbldcto_prod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tpl1.SetToolTip(Me.lbldcto_prod, "Para Descuentos pulse CTRL+F5")
        'Label6
        Me.Label6.BackColor = System.Drawing.Color.DimGray
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(119, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 26)
        Me.Label6.TabIndex = 296
        Me.Label6.Text = "Dcto.%"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label30
        Me.Label30.BackColor = System.Drawing.Color.DimGray
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(209, 29)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(76, 19)
        Me.Label30.TabIndex = 4
        Me.Label30.Text = "Cantidad"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'cmbempaque
        Me.cmbempaque.Enabled = False
        Me.cmbempaque.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbempaque.FormattingEnabled = True
        Me.cmbempaque.Location = New System.Drawing.Point(64, 56)
        Me.cmbempaque.MaxLength = 14
        Me.cmbempaque.Name = "cmbempaque"
        Me.cmbempaque.Size = New System.Drawing.Size(52, 25)
        Me.cmbempaque.TabIndex = 110
        'txtcant
        Me.txtcant.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcant.Location = New System.Drawing.Point(209, 50)
        Me.txtcant.MaxLength = 9
        Me.txtcant.Name = "txtcant"
        Me.txtcant.ShortcutsEnabled = False
        Me.txtcant.Size = New System.Drawing.Size(76, 33)
        Me.txtcant.TabIndex = 2
        Me.txtcant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtprecio
        Me.txtprecio.Enabled = False
        Me.txtprecio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprecio.FormattingEnabled = True
        Me.txtprecio.Location = New System.Drawing.Point(85, 29)
        Me.txtprecio.MaxLength = 18
        Me.txtprecio.Name = "txtprecio"
        Me.txtprecio.Size = New System.Drawing.Size(122, 25)
        Me.txtprecio.TabIndex = 1
        'label31
        Me.label31.BackColor = System.Drawing.Color.DimGray
        Me.label31.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.label31.Location = New System.Drawing.Point(0, 29)
        Me.label31.Name = "label31"
        Me.label31.Size = New System.Drawing.Size(84, 25)
        Me.label31.TabIndex = 103
        Me.label31.Text = "Precio USD$"
        Me.label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Panel3
        Me.Panel3.Controls.Add(Me.lblfind)
        Me.Panel3.Controls.Add(Me.lbldepartament)
        Me.Panel3.Controls.Add(Me.lblextrax)
        Me.Panel3.Controls.Add(Me.lblexiste)
        Me.Panel3.Controls.Add(Me.lblgarantia)
        Me.Panel3.Controls.Add(Me.lbltipounidad)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.lblivatipo)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(296, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(465, 83)
        Me.Panel3.TabIndex = 295
        'lblfind
        Me.lblfind.BackColor = System.Drawing.Color.Transparent
        Me.lblfind.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblfind.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblfind.ForeColor = System.Drawing.Color.Maroon
        Me.lblfind.Location = New System.Drawing.Point(0, 0)
        Me.lblfind.Name = "lblfind"
        Me.lblfind.Size = New System.Drawing.Size(465, 27)
        Me.lblfind.TabIndex = 6
        Me.lblfind.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lbldepartament
        Me.lbldepartament.BackColor = System.Drawing.Color.Transparent
        Me.lbldepartament.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldepartament.ForeColor = System.Drawing.Color.Maroon
        Me.lbldepartament.Location = New System.Drawing.Point(0, 28)
        Me.lbldepartament.Name = "lbldepartament"
        Me.lbldepartament.Size = New System.Drawing.Size(245, 25)
        Me.lbldepartament.TabIndex = 7
        Me.lbldepartament.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lblextrax
        Me.lblextrax.BackColor = System.Drawing.Color.Transparent
        Me.lblextrax.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblextrax.ForeColor = System.Drawing.Color.Maroon
        Me.lblextrax.Location = New System.Drawing.Point(251, 28)
        Me.lblextrax.Name = "lblextrax"
        Me.lblextrax.Size = New System.Drawing.Size(155, 25)
        Me.lblextrax.TabIndex = 109
        Me.lblextrax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lblexiste
        Me.lblexiste.BackColor = System.Drawing.Color.Transparent
        Me.lblexiste.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblexiste.ForeColor = System.Drawing.Color.Maroon
        Me.lblexiste.Location = New System.Drawing.Point(412, 54)
        Me.lblexiste.Name = "lblexiste"
        Me.lblexiste.Size = New System.Drawing.Size(76, 26)
        Me.lblexiste.TabIndex = 17
        Me.lblexiste.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lblgarantia
        Me.lblgarantia.BackColor = System.Drawing.Color.Transparent
        Me.lblgarantia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblgarantia.ForeColor = System.Drawing.Color.Maroon
        Me.lblgarantia.Location = New System.Drawing.Point(0, 54)
        Me.lblgarantia.Name = "lblgarantia"
        Me.lblgarantia.Size = New System.Drawing.Size(245, 26)
        Me.lblgarantia.TabIndex = 8
        Me.lblgarantia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lbltipounidad
        Me.lbltipounidad.BackColor = System.Drawing.Color.Transparent
        Me.lbltipounidad.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltipounidad.ForeColor = System.Drawing.Color.Maroon
        Me.lbltipounidad.Location = New System.Drawing.Point(409, 28)
        Me.lbltipounidad.Name = "lbltipounidad"
        Me.lbltipounidad.Size = New System.Drawing.Size(79, 25)
        Me.lbltipounidad.TabIndex = 9
        Me.lbltipounidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label16
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(326, 54)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(86, 26)
        Me.Label16.TabIndex = 18
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblivatipo
        Me.lblivatipo.BackColor = System.Drawing.Color.Transparent
        Me.lblivatipo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblivatipo.ForeColor = System.Drawing.Color.Maroon
        Me.lblivatipo.Location = New System.Drawing.Point(251, 54)
        Me.lblivatipo.Name = "lblivatipo"
        Me.lblivatipo.Size = New System.Drawing.Size(73, 26)
        Me.lblivatipo.TabIndex = 10
        Me.lblivatipo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'LBLCODE
        Me.LBLCODE.BackColor = System.Drawing.Color.Red
        Me.LBLCODE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBLCODE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLCODE.Location = New System.Drawing.Point(209, -2)
        Me.LBLCODE.Name = "LBLCODE"
        Me.LBLCODE.Size = New System.Drawing.Size(10, 22)
        Me.LBLCODE.TabIndex = 44
        Me.LBLCODE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LBLCODE.Visible = False
        'lblrestringir
        Me.lblrestringir.BackColor = System.Drawing.Color.DimGray
        Me.lblrestringir.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrestringir.ForeColor = System.Drawing.Color.PaleGoldenrod
        Me.lblrestringir.Location = New System.Drawing.Point(530, 0)
        Me.lblrestringir.Name = "lblrestringir"
        Me.lblrestringir.Size = New System.Drawing.Size(319, 18)
        Me.lblrestringir.TabIndex = 107
        Me.lblrestringir.Text = "Pulse Enter....."
        Me.lblrestringir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label29
        Me.Label29.BackColor = System.Drawing.Color.DimGray
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(242, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(526, 18)
        Me.Label29.TabIndex = 104
        Me.Label29.Text = "Escriba el código de producto y Pulse Enter..."
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.DimGray
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(170, -3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 21)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "F10"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lbltipe1
        Me.lbltipe1.BackColor = System.Drawing.Color.DimGray
        Me.lbltipe1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltipe1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltipe1.ForeColor = System.Drawing.Color.White
        Me.lbltipe1.Location = New System.Drawing.Point(0, 0)
        Me.lbltipe1.Name = "lbltipe1"
        Me.lbltipe1.Size = New System.Drawing.Size(849, 18)
        Me.lbltipe1.TabIndex = 102
        Me.lbltipe1.Text = "Productos"
        'lblden
        Me.lblden.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblden.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblden.Location = New System.Drawing.Point(161, 18)
        Me.lblden.Name = "lblden"
        Me.lblden.Size = New System.Drawing.Size(29, 22)
        Me.lblden.TabIndex = 38
        Me.lblden.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblden.Visible = False
        'lblfind9
        Me.lblfind9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblfind9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfind9.Location = New System.Drawing.Point(126, 18)
        Me.lblfind9.Name = "lblfind9"
        Me.lblfind9.Size = New System.Drawing.Size(29, 22)
        Me.lblfind9.TabIndex = 31
        Me.lblfind9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblfind9.Visible = False
        'lblfind8
        Me.lblfind8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblfind8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfind8.Location = New System.Drawing.Point(96, 18)
        Me.lblfind8.Name = "lblfind8"
        Me.lblfind8.Size = New System.Drawing.Size(25, 22)
        Me.lblfind8.TabIndex = 21
        Me.lblfind8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblfind8.Visible = False
        'lblcostos
        Me.lblcostos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcostos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostos.Location = New System.Drawing.Point(62, 18)
        Me.lblcostos.Name = "lblcostos"
        Me.lblcostos.Size = New System.Drawing.Size(27, 22)
        Me.lblcostos.TabIndex = 21
        Me.lblcostos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcostos.Visible = False
        'lblextradatos
        Me.lblextradatos.AutoSize = True
        Me.lblextradatos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblextradatos.ForeColor = System.Drawing.Color.Gray
        Me.lblextradatos.Location = New System.Drawing.Point(342, 21)
        Me.lblextradatos.Name = "lblextradatos"
        Me.lblextradatos.Size = New System.Drawing.Size(15, 17)
        Me.lblextradatos.TabIndex = 225
        Me.lblextradatos.Text = "0"
        Me.lblextradatos.Visible = False
        'LblContribuyente
        Me.LblContribuyente.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.LblContribuyente.ForeColor = System.Drawing.Color.Maroon
        Me.LblContribuyente.Location = New System.Drawing.Point(349, 93)
        Me.LblContribuyente.Name = "LblContribuyente"
        Me.LblContribuyente.Size = New System.Drawing.Size(10, 25)
        Me.LblContribuyente.TabIndex = 224
        Me.LblContribuyente.Text = "0"
        Me.LblContribuyente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblContribuyente.Visible = False
        'LblIdentifica
        Me.LblIdentifica.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.LblIdentifica.ForeColor = System.Drawing.Color.Maroon
        Me.LblIdentifica.Location = New System.Drawing.Point(344, 125)
        Me.LblIdentifica.Name = "LblIdentifica"
        Me.LblIdentifica.Size = New System.Drawing.Size(10, 25)
        Me.LblIdentifica.TabIndex = 223
        Me.LblIdentifica.Text = "0"
        Me.LblIdentifica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblIdentifica.Visible = False
        'LblJuridico
        Me.LblJuridico.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.LblJuridico.ForeColor = System.Drawing.Color.Maroon
        Me.LblJuridico.Location = New System.Drawing.Point(329, 107)
        Me.LblJuridico.Name = "LblJuridico"
        Me.LblJuridico.Size = New System.Drawing.Size(10, 25)
        Me.LblJuridico.TabIndex = 222
        Me.LblJuridico.Text = "0"
        Me.LblJuridico.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblJuridico.Visible = False
        'LblEmail
        Me.LblEmail.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEmail.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEmail.ForeColor = System.Drawing.Color.Gray
        Me.LblEmail.Location = New System.Drawing.Point(122, 120)
        Me.LblEmail.Name = "LblEmail"
        Me.LblEmail.Size = New System.Drawing.Size(15, 17)
        Me.LblEmail.TabIndex = 221
        Me.LblEmail.Visible = False
        'LblSealsOne
        Me.LblSealsOne.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSealsOne.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSealsOne.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblSealsOne.Location = New System.Drawing.Point(64, 179)
        Me.LblSealsOne.Name = "LblSealsOne"
        Me.LblSealsOne.Size = New System.Drawing.Size(12, 18)
        Me.LblSealsOne.TabIndex = 220
        Me.LblSealsOne.Visible = False
        'Label2
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(54, 150)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 18)
        Me.Label2.TabIndex = 219
        Me.Label2.Visible = False
        'TxtTelV
        Me.TxtTelV.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtTelV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTelV.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtTelV.Location = New System.Drawing.Point(32, 177)
        Me.TxtTelV.Name = "TxtTelV"
        Me.TxtTelV.Size = New System.Drawing.Size(12, 18)
        Me.TxtTelV.TabIndex = 218
        Me.TxtTelV.Visible = False
        'TxtDirv
        Me.TxtDirv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtDirv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDirv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtDirv.Location = New System.Drawing.Point(14, 178)
        Me.TxtDirv.Name = "TxtDirv"
        Me.TxtDirv.Size = New System.Drawing.Size(12, 18)
        Me.TxtDirv.TabIndex = 217
        Me.TxtDirv.Visible = False
        'Label9
        Me.Label9.BackColor = System.Drawing.Color.DimGray
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 33)
        Me.Label9.TabIndex = 216
        Me.Label9.Text = "Cliente"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblvendId
        Me.lblvendId.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblvendId.ForeColor = System.Drawing.Color.DarkGray
        Me.lblvendId.Location = New System.Drawing.Point(15, 143)
        Me.lblvendId.Name = "lblvendId"
        Me.lblvendId.Size = New System.Drawing.Size(10, 16)
        Me.lblvendId.TabIndex = 72
        Me.lblvendId.Text = "0"
        Me.lblvendId.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblvendId.Visible = False
        'lbllimitarprecio
        Me.lbllimitarprecio.AutoSize = True
        Me.lbllimitarprecio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllimitarprecio.ForeColor = System.Drawing.Color.Gray
        Me.lbllimitarprecio.Location = New System.Drawing.Point(116, 180)
        Me.lbllimitarprecio.Name = "lbllimitarprecio"
        Me.lbllimitarprecio.Size = New System.Drawing.Size(15, 17)
        Me.lbllimitarprecio.TabIndex = 71
        Me.lbllimitarprecio.Text = "0"
        Me.lbllimitarprecio.Visible = False
        'lblagente
        Me.lblagente.AutoSize = True
        Me.lblagente.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblagente.ForeColor = System.Drawing.Color.Gray
        Me.lblagente.Location = New System.Drawing.Point(134, 180)
        Me.lblagente.Name = "lblagente"
        Me.lblagente.Size = New System.Drawing.Size(15, 17)
        Me.lblagente.TabIndex = 70
        Me.lblagente.Text = "0"
        Me.lblagente.Visible = False
        'lblsiniva
        Me.lblsiniva.AutoSize = True
        Me.lblsiniva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsiniva.ForeColor = System.Drawing.Color.Gray
        Me.lblsiniva.Location = New System.Drawing.Point(155, 178)
        Me.lblsiniva.Name = "lblsiniva"
        Me.lblsiniva.Size = New System.Drawing.Size(15, 17)
        Me.lblsiniva.TabIndex = 69
        Me.lblsiniva.Text = "0"
        Me.lblsiniva.Visible = False
        'lblultimafecha
        Me.lblultimafecha.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblultimafecha.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblultimafecha.ForeColor = System.Drawing.Color.Gray
        Me.lblultimafecha.Location = New System.Drawing.Point(98, 180)
        Me.lblultimafecha.Name = "lblultimafecha"
        Me.lblultimafecha.Size = New System.Drawing.Size(15, 17)
        Me.lblultimafecha.TabIndex = 68
        Me.lblultimafecha.Visible = False
        'lbltr
        Me.lbltr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbltr.Location = New System.Drawing.Point(82, 179)
        Me.lbltr.Name = "lbltr"
        Me.lbltr.Size = New System.Drawing.Size(10, 18)
        Me.lbltr.TabIndex = 44
        Me.lbltr.Visible = False
        'lblmensaje
        Me.lblmensaje.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblmensaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmensaje.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblmensaje.Location = New System.Drawing.Point(119, 181)
        Me.lblmensaje.Name = "lblmensaje"
        Me.lblmensaje.Size = New System.Drawing.Size(12, 18)
        Me.lblmensaje.TabIndex = 36
        Me.lblmensaje.Visible = False
        'lblidcl
        Me.lblidcl.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblidcl.ForeColor = System.Drawing.Color.Maroon
        Me.lblidcl.Location = New System.Drawing.Point(82, 145)
        Me.lblidcl.Name = "lblidcl"
        Me.lblidcl.Size = New System.Drawing.Size(10, 25)
        Me.lblidcl.TabIndex = 25
        Me.lblidcl.Text = "0"
        Me.lblidcl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblidcl.Visible = False
        'TxtRif
        Me.TxtRif.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRif.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.TxtRif.Location = New System.Drawing.Point(133, 3)
        Me.TxtRif.MaxLength = 22
        Me.TxtRif.Name = "TxtRif"
        Me.TxtRif.Size = New System.Drawing.Size(104, 29)
        Me.TxtRif.TabIndex = 31
        Me.TxtRif.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label19
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(78, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(49, 33)
        Me.Label19.TabIndex = 36
        Me.Label19.Text = "Rif"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'mc1
        Me.mc1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditarSerialesToolStripMenuItem, Me.ModificarProductoToolStripMenuItem, Me.DevolverToolStripMenuItem, Me.DevolverTodosToolStripMenuItem, Me.VerPrecioAlCambioToolStripMenuItem})
        Me.mc1.Name = "cm1"
        Me.mc1.Size = New System.Drawing.Size(224, 114)
        'EditarSerialesToolStripMenuItem
        Me.EditarSerialesToolStripMenuItem.Name = "EditarSerialesToolStripMenuItem"
        Me.EditarSerialesToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.EditarSerialesToolStripMenuItem.Text = "Editar Seriales"
        'ModificarProductoToolStripMenuItem
        Me.ModificarProductoToolStripMenuItem.Name = "ModificarProductoToolStripMenuItem"
        Me.ModificarProductoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.ModificarProductoToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.ModificarProductoToolStripMenuItem.Text = "Modificar Producto"
        'DevolverToolStripMenuItem
        Me.DevolverToolStripMenuItem.Name = "DevolverToolStripMenuItem"
        Me.DevolverToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.DevolverToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.DevolverToolStripMenuItem.Text = "Devolver Producto"
        'DevolverTodosToolStripMenuItem
        Me.DevolverTodosToolStripMenuItem.Name = "DevolverTodosToolStripMenuItem"
        Me.DevolverTodosToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.DevolverTodosToolStripMenuItem.Text = "Devolver Todos"
        'VerPrecioAlCambioToolStripMenuItem
        Me.VerPrecioAlCambioToolStripMenuItem.Name = "VerPrecioAlCambioToolStripMenuItem"
        Me.VerPrecioAlCambioToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.VerPrecioAlCambioToolStripMenuItem.Text = "Ver detalle del producto"
        'Timer1
        Me.Timer1.Tag = "0"
        'Button1
        Me.Button1.Image = My.Resources.Resources.cross
        Me.Button1.Location = New System.Drawing.Point(3, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(35, 34)
        Me.Button1.TabIndex = 3
        Me.tpl1.SetToolTip(Me.Button1, "Cerrar")
        Me.Button1.UseVisualStyleBackColor = True
        'TableLayoutPanel1
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel7, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.db1, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 63)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 113.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 99.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(855, 498)
        Me.TableLayoutPanel1.TabIndex = 212
        'TableLayoutPanel5
        Me.TableLayoutPanel5.ColumnCount = 4
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label19, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.TxtRif, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.LblNcliente, 3, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(849, 33)
        Me.TableLayoutPanel5.TabIndex = 226
        'LblNcliente
        Me.LblNcliente.BackColor = System.Drawing.SystemColors.Control
        Me.LblNcliente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LblNcliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblNcliente.Enabled = False
        Me.LblNcliente.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.LblNcliente.ForeColor = System.Drawing.Color.Maroon
        Me.LblNcliente.Location = New System.Drawing.Point(243, 3)
        Me.LblNcliente.Name = "LblNcliente"
        Me.LblNcliente.Size = New System.Drawing.Size(603, 25)
        Me.LblNcliente.TabIndex = 217
        'lblrestinge
        Me.lblrestinge.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblrestinge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrestinge.Location = New System.Drawing.Point(196, 18)
        Me.lblrestinge.Name = "lblrestinge"
        Me.lblrestinge.Size = New System.Drawing.Size(29, 22)
        Me.lblrestinge.TabIndex = 105
        Me.lblrestinge.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblrestinge.Visible = False
        'lblmaxrestinge
        Me.lblmaxrestinge.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblmaxrestinge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmaxrestinge.Location = New System.Drawing.Point(231, 18)
        Me.lblmaxrestinge.Name = "lblmaxrestinge"
        Me.lblmaxrestinge.Size = New System.Drawing.Size(29, 22)
        Me.lblmaxrestinge.TabIndex = 106
        Me.lblmaxrestinge.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblmaxrestinge.Visible = False
        'Panel2
        Me.Panel2.Controls.Add(Me.lblGastosReemb)
        Me.Panel2.Controls.Add(Me.lblExpedienteIMport)
        Me.Panel2.Controls.Add(Me.lblQtyPiezas)
        Me.Panel2.Controls.Add(Me.lblTotalTerceros)
        Me.Panel2.Controls.Add(Me.lblb4T)
        Me.Panel2.Controls.Add(Me.lbli3T)
        Me.Panel2.Controls.Add(Me.lbli1T)
        Me.Panel2.Controls.Add(Me.lbli2T)
        Me.Panel2.Controls.Add(Me.lblexT)
        Me.Panel2.Controls.Add(Me.lblb3T)
        Me.Panel2.Controls.Add(Me.lblb2T)
        Me.Panel2.Controls.Add(Me.lblB1T)
        Me.Panel2.Controls.Add(Me.lblFacturacaTercerosPro)
        Me.Panel2.Controls.Add(Me.lblidterceros)
        Me.Panel2.Controls.Add(Me.LblRifTerceros)
        Me.Panel2.Controls.Add(Me.lblextradatos)
        Me.Panel2.Controls.Add(Me.Lbltotalventa)
        Me.Panel2.Controls.Add(Me.LblVendeSinex)
        Me.Panel2.Controls.Add(Me.LblContribuyente)
        Me.Panel2.Controls.Add(Me.lbliva)
        Me.Panel2.Controls.Add(Me.LblIdentifica)
        Me.Panel2.Controls.Add(Me.lblprr)
        Me.Panel2.Controls.Add(Me.LblJuridico)
        Me.Panel2.Controls.Add(Me.lbldespro)
        Me.Panel2.Controls.Add(Me.LblEmail)
        Me.Panel2.Controls.Add(Me.lbldpor)
        Me.Panel2.Controls.Add(Me.LblSealsOne)
        Me.Panel2.Controls.Add(Me.lbllock)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.lblespecie)
        Me.Panel2.Controls.Add(Me.TxtTelV)
        Me.Panel2.Controls.Add(Me.lblgrados)
        Me.Panel2.Controls.Add(Me.TxtDirv)
        Me.Panel2.Controls.Add(Me.lblvendId)
        Me.Panel2.Controls.Add(Me.lbllitros)
        Me.Panel2.Controls.Add(Me.lbllimitarprecio)
        Me.Panel2.Controls.Add(Me.lblref)
        Me.Panel2.Controls.Add(Me.lblagente)
        Me.Panel2.Controls.Add(Me.lblsubdep)
        Me.Panel2.Controls.Add(Me.lblsiniva)
        Me.Panel2.Controls.Add(Me.lblultimafecha)
        Me.Panel2.Controls.Add(Me.lblb4)
        Me.Panel2.Controls.Add(Me.lbltr)
        Me.Panel2.Controls.Add(Me.lblmensaje)
        Me.Panel2.Controls.Add(Me.lbli3)
        Me.Panel2.Controls.Add(Me.lblidcl)
        Me.Panel2.Controls.Add(Me.lbli1)
        Me.Panel2.Controls.Add(Me.lbli2)
        Me.Panel2.Controls.Add(Me.lbltotcosto)
        Me.Panel2.Controls.Add(Me.lblpedidoconsignaid)
        Me.Panel2.Controls.Add(Me.lblex)
        Me.Panel2.Controls.Add(Me.lblconsinanro)
        Me.Panel2.Controls.Add(Me.lblhidemone)
        Me.Panel2.Controls.Add(Me.lblb3)
        Me.Panel2.Controls.Add(Me.lblotracambia)
        Me.Panel2.Controls.Add(Me.lblmsellerint)
        Me.Panel2.Controls.Add(Me.lblb2)
        Me.Panel2.Controls.Add(Me.lblmultiseller)
        Me.Panel2.Controls.Add(Me.lblb1)
        Me.Panel2.Controls.Add(Me.lblcupnro)
        Me.Panel2.Controls.Add(Me.lblcolores)
        Me.Panel2.Controls.Add(Me.lblutcode)
        Me.Panel2.Controls.Add(Me.lblqtyempaque)
        Me.Panel2.Controls.Add(Me.lblelcolor)
        Me.Panel2.Controls.Add(Me.lbllatalla)
        Me.Panel2.Controls.Add(Me.lblfechalote)
        Me.Panel2.Controls.Add(Me.lblnlote)
        Me.Panel2.Controls.Add(Me.lbltallas)
        Me.Panel2.Controls.Add(Me.lbllote)
        Me.Panel2.Controls.Add(Me.lblivaret)
        Me.Panel2.Controls.Add(Me.lblislr)
        Me.Panel2.Controls.Add(Me.lblubica)
        Me.Panel2.Controls.Add(Me.lblcom_prod)
        Me.Panel2.Controls.Add(Me.lblseriales)
        Me.Panel2.Controls.Add(Me.lblmaxrestinge)
        Me.Panel2.Controls.Add(Me.lblcostos)
        Me.Panel2.Controls.Add(Me.lblrestinge)
        Me.Panel2.Controls.Add(Me.lblfind8)
        Me.Panel2.Controls.Add(Me.lblfind9)
        Me.Panel2.Controls.Add(Me.lblden)
        Me.Panel2.Location = New System.Drawing.Point(263, 205)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(360, 207)
        Me.Panel2.TabIndex = 213
        Me.Panel2.Visible = False
        'lblExpedienteIMport
        Me.lblExpedienteIMport.BackColor = System.Drawing.Color.Green
        Me.lblExpedienteIMport.Location = New System.Drawing.Point(234, 52)
        Me.lblExpedienteIMport.Name = "lblExpedienteIMport"
        Me.lblExpedienteIMport.Size = New System.Drawing.Size(26, 19)
        Me.lblExpedienteIMport.TabIndex = 241
        Me.lblExpedienteIMport.Visible = False
        'lblQtyPiezas
        Me.lblQtyPiezas.AutoSize = True
        Me.lblQtyPiezas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQtyPiezas.ForeColor = System.Drawing.Color.Gray
        Me.lblQtyPiezas.Location = New System.Drawing.Point(287, 183)
        Me.lblQtyPiezas.Name = "lblQtyPiezas"
        Me.lblQtyPiezas.Size = New System.Drawing.Size(14, 15)
        Me.lblQtyPiezas.TabIndex = 240
        Me.lblQtyPiezas.Text = "0"
        'lblTotalTerceros
        Me.lblTotalTerceros.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalTerceros.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTotalTerceros.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotalTerceros.ForeColor = System.Drawing.Color.Maroon
        Me.lblTotalTerceros.Location = New System.Drawing.Point(328, 181)
        Me.lblTotalTerceros.Name = "lblTotalTerceros"
        Me.lblTotalTerceros.Size = New System.Drawing.Size(29, 25)
        Me.lblTotalTerceros.TabIndex = 239
        Me.lblTotalTerceros.Text = "0"
        Me.lblTotalTerceros.TextAlign = System.Drawing.ContentAlignment.TopRight
        'lblb4T
        Me.lblb4T.AutoSize = True
        Me.lblb4T.BackColor = System.Drawing.Color.Maroon
        Me.lblb4T.Location = New System.Drawing.Point(234, 166)
        Me.lblb4T.Name = "lblb4T"
        Me.lblb4T.Size = New System.Drawing.Size(13, 13)
        Me.lblb4T.TabIndex = 238
        Me.lblb4T.Text = "0"
        Me.lblb4T.Visible = False
        'lbli3T
        Me.lbli3T.AutoSize = True
        Me.lbli3T.BackColor = System.Drawing.Color.Yellow
        Me.lbli3T.Location = New System.Drawing.Point(219, 186)
        Me.lbli3T.Name = "lbli3T"
        Me.lbli3T.Size = New System.Drawing.Size(13, 13)
        Me.lbli3T.TabIndex = 236
        Me.lbli3T.Text = "0"
        Me.lbli3T.Visible = False
        'lbli1T
        Me.lbli1T.AutoSize = True
        Me.lbli1T.BackColor = System.Drawing.Color.Yellow
        Me.lbli1T.Location = New System.Drawing.Point(185, 186)
        Me.lbli1T.Name = "lbli1T"
        Me.lbli1T.Size = New System.Drawing.Size(13, 13)
        Me.lbli1T.TabIndex = 234
        Me.lbli1T.Text = "0"
        Me.lbli1T.Visible = False
        'lbli2T
        Me.lbli2T.AutoSize = True
        Me.lbli2T.BackColor = System.Drawing.Color.Yellow
        Me.lbli2T.Location = New System.Drawing.Point(203, 185)
        Me.lbli2T.Name = "lbli2T"
        Me.lbli2T.Size = New System.Drawing.Size(13, 13)
        Me.lbli2T.TabIndex = 235
        Me.lbli2T.Text = "0"
        Me.lbli2T.Visible = False
        'lblexT
        Me.lblexT.AutoSize = True
        Me.lblexT.BackColor = System.Drawing.Color.Maroon
        Me.lblexT.Location = New System.Drawing.Point(253, 166)
        Me.lblexT.Name = "lblexT"
        Me.lblexT.Size = New System.Drawing.Size(13, 13)
        Me.lblexT.TabIndex = 233
        Me.lblexT.Text = "0"
        Me.lblexT.Visible = False
        'lblb3T
        Me.lblb3T.AutoSize = True
        Me.lblb3T.BackColor = System.Drawing.Color.Maroon
        Me.lblb3T.Location = New System.Drawing.Point(219, 165)
        Me.lblb3T.Name = "lblb3T"
        Me.lblb3T.Size = New System.Drawing.Size(13, 13)
        Me.lblb3T.TabIndex = 232
        Me.lblb3T.Text = "0"
        Me.lblb3T.Visible = False
        'lblb2T
        Me.lblb2T.AutoSize = True
        Me.lblb2T.BackColor = System.Drawing.Color.Maroon
        Me.lblb2T.Location = New System.Drawing.Point(203, 165)
        Me.lblb2T.Name = "lblb2T"
        Me.lblb2T.Size = New System.Drawing.Size(13, 13)
        Me.lblb2T.TabIndex = 231
        Me.lblb2T.Text = "0"
        Me.lblb2T.Visible = False
        'lblB1T
        Me.lblB1T.AutoSize = True
        Me.lblB1T.BackColor = System.Drawing.Color.Maroon
        Me.lblB1T.Location = New System.Drawing.Point(185, 165)
        Me.lblB1T.Name = "lblB1T"
        Me.lblB1T.Size = New System.Drawing.Size(13, 13)
        Me.lblB1T.TabIndex = 230
        Me.lblB1T.Text = "0"
        Me.lblB1T.Visible = False
        'lblFacturacaTercerosPro
        Me.lblFacturacaTercerosPro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFacturacaTercerosPro.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFacturacaTercerosPro.ForeColor = System.Drawing.Color.Gray
        Me.lblFacturacaTercerosPro.Location = New System.Drawing.Point(105, 115)
        Me.lblFacturacaTercerosPro.Name = "lblFacturacaTercerosPro"
        Me.lblFacturacaTercerosPro.Size = New System.Drawing.Size(15, 17)
        Me.lblFacturacaTercerosPro.TabIndex = 229
        Me.lblFacturacaTercerosPro.Visible = False
        'lblidterceros
        Me.lblidterceros.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblidterceros.ForeColor = System.Drawing.Color.Maroon
        Me.lblidterceros.Location = New System.Drawing.Point(347, 38)
        Me.lblidterceros.Name = "lblidterceros"
        Me.lblidterceros.Size = New System.Drawing.Size(10, 25)
        Me.lblidterceros.TabIndex = 228
        Me.lblidterceros.Text = "0"
        Me.lblidterceros.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblidterceros.Visible = False
        'LblRifTerceros
        Me.LblRifTerceros.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblRifTerceros.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRifTerceros.ForeColor = System.Drawing.Color.Gray
        Me.LblRifTerceros.Location = New System.Drawing.Point(324, 73)
        Me.LblRifTerceros.Name = "LblRifTerceros"
        Me.LblRifTerceros.Size = New System.Drawing.Size(15, 17)
        Me.LblRifTerceros.TabIndex = 226
        Me.LblRifTerceros.Visible = False
        'LblVendeSinex
        Me.LblVendeSinex.AutoSize = True
        Me.LblVendeSinex.BackColor = System.Drawing.Color.Yellow
        Me.LblVendeSinex.Location = New System.Drawing.Point(297, 80)
        Me.LblVendeSinex.Name = "LblVendeSinex"
        Me.LblVendeSinex.Size = New System.Drawing.Size(13, 13)
        Me.LblVendeSinex.TabIndex = 154
        Me.LblVendeSinex.Text = "0"
        Me.LblVendeSinex.Visible = False
        'lbllock
        Me.lbllock.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbllock.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllock.ForeColor = System.Drawing.Color.Green
        Me.lbllock.Location = New System.Drawing.Point(106, 145)
        Me.lbllock.Name = "lbllock"
        Me.lbllock.Size = New System.Drawing.Size(31, 23)
        Me.lbllock.TabIndex = 153
        Me.lbllock.Text = "0"
        Me.lbllock.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbllock.Visible = False
        'lblespecie
        Me.lblespecie.BackColor = System.Drawing.Color.Yellow
        Me.lblespecie.Location = New System.Drawing.Point(272, 77)
        Me.lblespecie.Name = "lblespecie"
        Me.lblespecie.Size = New System.Drawing.Size(13, 13)
        Me.lblespecie.TabIndex = 152
        Me.lblespecie.Visible = False
        'lblgrados
        Me.lblgrados.AutoSize = True
        Me.lblgrados.BackColor = System.Drawing.Color.Yellow
        Me.lblgrados.Location = New System.Drawing.Point(253, 77)
        Me.lblgrados.Name = "lblgrados"
        Me.lblgrados.Size = New System.Drawing.Size(13, 13)
        Me.lblgrados.TabIndex = 151
        Me.lblgrados.Text = "0"
        Me.lblgrados.Visible = False
        'lbllitros
        Me.lbllitros.AutoSize = True
        Me.lbllitros.BackColor = System.Drawing.Color.Yellow
        Me.lbllitros.Location = New System.Drawing.Point(234, 77)
        Me.lbllitros.Name = "lbllitros"
        Me.lbllitros.Size = New System.Drawing.Size(13, 13)
        Me.lbllitros.TabIndex = 150
        Me.lbllitros.Text = "0"
        Me.lbllitros.Visible = False
        'lblref
        Me.lblref.BackColor = System.Drawing.Color.White
        Me.lblref.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblref.Location = New System.Drawing.Point(193, 46)
        Me.lblref.Name = "lblref"
        Me.lblref.Size = New System.Drawing.Size(29, 25)
        Me.lblref.TabIndex = 149
        Me.lblref.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lblsubdep
        Me.lblsubdep.BackColor = System.Drawing.Color.White
        Me.lblsubdep.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsubdep.Location = New System.Drawing.Point(161, 46)
        Me.lblsubdep.Name = "lblsubdep"
        Me.lblsubdep.Size = New System.Drawing.Size(29, 25)
        Me.lblsubdep.TabIndex = 148
        Me.lblsubdep.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lblb4
        Me.lblb4.AutoSize = True
        Me.lblb4.BackColor = System.Drawing.Color.Maroon
        Me.lblb4.Location = New System.Drawing.Point(234, 125)
        Me.lblb4.Name = "lblb4"
        Me.lblb4.Size = New System.Drawing.Size(13, 13)
        Me.lblb4.TabIndex = 146
        Me.lblb4.Text = "0"
        Me.lblb4.Visible = False
        'lblpedidoconsignaid
        Me.lblpedidoconsignaid.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpedidoconsignaid.ForeColor = System.Drawing.Color.Green
        Me.lblpedidoconsignaid.Location = New System.Drawing.Point(54, 145)
        Me.lblpedidoconsignaid.Name = "lblpedidoconsignaid"
        Me.lblpedidoconsignaid.Size = New System.Drawing.Size(31, 23)
        Me.lblpedidoconsignaid.TabIndex = 144
        Me.lblpedidoconsignaid.Text = "0"
        Me.lblpedidoconsignaid.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblpedidoconsignaid.Visible = False
        'lblconsinanro
        Me.lblconsinanro.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblconsinanro.ForeColor = System.Drawing.Color.Green
        Me.lblconsinanro.Location = New System.Drawing.Point(17, 145)
        Me.lblconsinanro.Name = "lblconsinanro"
        Me.lblconsinanro.Size = New System.Drawing.Size(31, 23)
        Me.lblconsinanro.TabIndex = 143
        Me.lblconsinanro.Text = "0"
        Me.lblconsinanro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblconsinanro.Visible = False
        'lblhidemone
        Me.lblhidemone.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhidemone.ForeColor = System.Drawing.Color.Green
        Me.lblhidemone.Location = New System.Drawing.Point(135, 115)
        Me.lblhidemone.Name = "lblhidemone"
        Me.lblhidemone.Size = New System.Drawing.Size(31, 23)
        Me.lblhidemone.TabIndex = 142
        Me.lblhidemone.Text = "0"
        Me.lblhidemone.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblhidemone.Visible = False
        'lblotracambia
        Me.lblotracambia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblotracambia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblotracambia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblotracambia.Location = New System.Drawing.Point(70, 118)
        Me.lblotracambia.Name = "lblotracambia"
        Me.lblotracambia.Size = New System.Drawing.Size(35, 22)
        Me.lblotracambia.TabIndex = 141
        Me.lblotracambia.Text = "0"
        Me.lblotracambia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblmsellerint
        Me.lblmsellerint.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblmsellerint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmsellerint.Location = New System.Drawing.Point(39, 118)
        Me.lblmsellerint.Name = "lblmsellerint"
        Me.lblmsellerint.Size = New System.Drawing.Size(29, 22)
        Me.lblmsellerint.TabIndex = 140
        Me.lblmsellerint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblmsellerint.Visible = False
        'lblmultiseller
        Me.lblmultiseller.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblmultiseller.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmultiseller.Location = New System.Drawing.Point(6, 118)
        Me.lblmultiseller.Name = "lblmultiseller"
        Me.lblmultiseller.Size = New System.Drawing.Size(29, 22)
        Me.lblmultiseller.TabIndex = 139
        Me.lblmultiseller.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblmultiseller.Visible = False
        'lblcupnro
        Me.lblcupnro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcupnro.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcupnro.ForeColor = System.Drawing.Color.Gray
        Me.lblcupnro.Location = New System.Drawing.Point(14, 15)
        Me.lblcupnro.Name = "lblcupnro"
        Me.lblcupnro.Size = New System.Drawing.Size(26, 25)
        Me.lblcupnro.TabIndex = 138
        Me.lblcupnro.Visible = False
        'lblcolores
        Me.lblcolores.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lblcolores.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcolores.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolores.Location = New System.Drawing.Point(61, 93)
        Me.lblcolores.Name = "lblcolores"
        Me.lblcolores.Size = New System.Drawing.Size(31, 22)
        Me.lblcolores.TabIndex = 137
        Me.lblcolores.Text = "0"
        Me.lblcolores.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcolores.Visible = False
        'lblutcode
        Me.lblutcode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblutcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblutcode.Location = New System.Drawing.Point(218, 93)
        Me.lblutcode.Name = "lblutcode"
        Me.lblutcode.Size = New System.Drawing.Size(29, 22)
        Me.lblutcode.TabIndex = 134
        Me.lblutcode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblutcode.Visible = False
        'lblqtyempaque
        Me.lblqtyempaque.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblqtyempaque.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblqtyempaque.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblqtyempaque.Location = New System.Drawing.Point(171, 93)
        Me.lblqtyempaque.Name = "lblqtyempaque"
        Me.lblqtyempaque.Size = New System.Drawing.Size(35, 22)
        Me.lblqtyempaque.TabIndex = 133
        Me.lblqtyempaque.Text = "0"
        Me.lblqtyempaque.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblelcolor
        Me.lblelcolor.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lblelcolor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblelcolor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblelcolor.Location = New System.Drawing.Point(135, 93)
        Me.lblelcolor.Name = "lblelcolor"
        Me.lblelcolor.Size = New System.Drawing.Size(31, 22)
        Me.lblelcolor.TabIndex = 132
        Me.lblelcolor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblelcolor.Visible = False
        'lbllatalla
        Me.lbllatalla.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lbllatalla.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbllatalla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllatalla.Location = New System.Drawing.Point(98, 93)
        Me.lbllatalla.Name = "lbllatalla"
        Me.lbllatalla.Size = New System.Drawing.Size(31, 22)
        Me.lbllatalla.TabIndex = 131
        Me.lbllatalla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbllatalla.Visible = False
        'lblfechalote
        Me.lblfechalote.BackColor = System.Drawing.Color.Yellow
        Me.lblfechalote.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblfechalote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfechalote.Location = New System.Drawing.Point(98, 71)
        Me.lblfechalote.Name = "lblfechalote"
        Me.lblfechalote.Size = New System.Drawing.Size(31, 22)
        Me.lblfechalote.TabIndex = 130
        Me.lblfechalote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblfechalote.Visible = False
        'lblnlote
        Me.lblnlote.BackColor = System.Drawing.Color.Yellow
        Me.lblnlote.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblnlote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnlote.Location = New System.Drawing.Point(61, 71)
        Me.lblnlote.Name = "lblnlote"
        Me.lblnlote.Size = New System.Drawing.Size(31, 22)
        Me.lblnlote.TabIndex = 129
        Me.lblnlote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblnlote.Visible = False
        'lbltallas
        Me.lbltallas.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lbltallas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltallas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltallas.Location = New System.Drawing.Point(24, 93)
        Me.lbltallas.Name = "lbltallas"
        Me.lbltallas.Size = New System.Drawing.Size(31, 22)
        Me.lbltallas.TabIndex = 128
        Me.lbltallas.Text = "0"
        Me.lbltallas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltallas.Visible = False
        'lbllote
        Me.lbllote.BackColor = System.Drawing.Color.Yellow
        Me.lbllote.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbllote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllote.Location = New System.Drawing.Point(25, 71)
        Me.lbllote.Name = "lbllote"
        Me.lbllote.Size = New System.Drawing.Size(31, 22)
        Me.lbllote.TabIndex = 127
        Me.lbllote.Text = "0"
        Me.lbllote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbllote.Visible = False
        'lblivaret
        Me.lblivaret.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblivaret.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblivaret.ForeColor = System.Drawing.Color.Navy
        Me.lblivaret.Location = New System.Drawing.Point(274, 18)
        Me.lblivaret.Name = "lblivaret"
        Me.lblivaret.Size = New System.Drawing.Size(49, 19)
        Me.lblivaret.TabIndex = 126
        Me.lblivaret.Text = "0"
        Me.lblivaret.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblislr
        Me.lblislr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblislr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblislr.ForeColor = System.Drawing.Color.Navy
        Me.lblislr.Location = New System.Drawing.Point(274, 44)
        Me.lblislr.Name = "lblislr"
        Me.lblislr.Size = New System.Drawing.Size(49, 19)
        Me.lblislr.TabIndex = 125
        Me.lblislr.Text = "0"
        Me.lblislr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblubica
        Me.lblubica.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblubica.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblubica.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblubica.Location = New System.Drawing.Point(129, 49)
        Me.lblubica.Name = "lblubica"
        Me.lblubica.Size = New System.Drawing.Size(31, 22)
        Me.lblubica.TabIndex = 120
        Me.lblubica.Text = "0"
        Me.lblubica.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblubica.Visible = False
        'lblcom_prod
        Me.lblcom_prod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblcom_prod.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcom_prod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcom_prod.Location = New System.Drawing.Point(95, 49)
        Me.lblcom_prod.Name = "lblcom_prod"
        Me.lblcom_prod.Size = New System.Drawing.Size(31, 22)
        Me.lblcom_prod.TabIndex = 109
        Me.lblcom_prod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcom_prod.Visible = False
        'lblseriales
        Me.lblseriales.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblseriales.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblseriales.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblseriales.Location = New System.Drawing.Point(25, 49)
        Me.lblseriales.Name = "lblseriales"
        Me.lblseriales.Size = New System.Drawing.Size(31, 22)
        Me.lblseriales.TabIndex = 107
        Me.lblseriales.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblseriales.Visible = False
        'lblNombreTerceros
        Me.lblNombreTerceros.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblNombreTerceros.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblNombreTerceros.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblNombreTerceros.Location = New System.Drawing.Point(0, 77)
        Me.lblNombreTerceros.Name = "lblNombreTerceros"
        Me.lblNombreTerceros.Size = New System.Drawing.Size(200, 23)
        Me.lblNombreTerceros.TabIndex = 227
        Me.lblNombreTerceros.Text = "No determinado"
        Me.lblNombreTerceros.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'PnlTerceros
        Me.PnlTerceros.BackColor = System.Drawing.Color.Maroon
        Me.PnlTerceros.Controls.Add(Me.Button1)
        Me.PnlTerceros.Controls.Add(Me.lblNombreTerceros)
        Me.PnlTerceros.Controls.Add(Me.Label10)
        Me.PnlTerceros.Location = New System.Drawing.Point(628, 243)
        Me.PnlTerceros.Name = "PnlTerceros"
        Me.PnlTerceros.Size = New System.Drawing.Size(200, 100)
        Me.PnlTerceros.TabIndex = 214
        Me.PnlTerceros.Visible = False
        'Label10
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(200, 70)
        Me.Label10.TabIndex = 228
        Me.Label10.Text = "Facturación a Terceros en Proceso"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblGastosReemb
        Me.lblGastosReemb.AutoSize = True
        Me.lblGastosReemb.BackColor = System.Drawing.Color.IndianRed
        Me.lblGastosReemb.Location = New System.Drawing.Point(270, 131)
        Me.lblGastosReemb.Name = "lblGastosReemb"
        Me.lblGastosReemb.Size = New System.Drawing.Size(13, 13)
        Me.lblGastosReemb.TabIndex = 242
        Me.lblGastosReemb.Text = "0"
        Me.lblGastosReemb.Visible = False
        'ventas
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(855, 561)
        Me.Controls.Add(Me.PnlTerceros)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(871, 540)
        Me.Name = "ventas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ventas"
        Me.TopMost = True
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        CType(Me.pbpicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.mc1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PnlTerceros.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
