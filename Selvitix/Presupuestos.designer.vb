Partial Class Presupuestos
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Presupuestos))
        Me.DevolverToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DevolverTodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mc1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.t1 = New System.Windows.Forms.ToolStripButton()
        Me.t2 = New System.Windows.Forms.ToolStripButton()
        Me.Txtpedidito = New System.Windows.Forms.ToolStripTextBox()
        Me.tlfind = New System.Windows.Forms.ToolStripButton()
        Me.t3 = New System.Windows.Forms.ToolStripButton()
        Me.t4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btncancel = New System.Windows.Forms.ToolStripButton()
        Me.btnsave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ImprimirToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VistaPreliminarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tleditprod = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.Btndevol1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tldcto = New System.Windows.Forms.ToolStripButton()
        Me.tlrecarg = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgregarClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarPresupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuardarPedidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnviarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpcionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarDeProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BuscarClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgregarServicioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSealsee = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertirEnPedidoDeVentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PredefinirBusquedaPorReferenciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuselubicacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExistenciaLocalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Deposito1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Deposito2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Deposito3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Deposito4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Deposito5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Deposito6ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Deposito7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Deposito8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Deposito9ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Deposito10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.MostrarImaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstiloDePresupuestoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tipo1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tipo2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tipo3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TicketMiniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EscogerMonedaParaFacturarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumoneda1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumoneda2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumoneda3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumoneda4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.tmrestado = New System.Windows.Forms.Timer(Me.components)
        Me.lblEstado = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblvendId = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblidcl = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblinforma = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lbldate = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblpresupuestonro = New System.Windows.Forms.Label()
        Me.TxtRif = New System.Windows.Forms.TextBox()
        Me.LblSealsOne = New System.Windows.Forms.Label()
        Me.TxtNombreCliente = New System.Windows.Forms.TextBox()
        Me.chkagente = New System.Windows.Forms.CheckBox()
        Me.TxtTel = New System.Windows.Forms.TextBox()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.TxtDir = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblrecarga = New System.Windows.Forms.Label()
        Me.lbldesc = New System.Windows.Forms.Label()
        Me.lbltasa = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbldespro = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblimpuestos = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbliva = New System.Windows.Forms.Label()
        Me.lblprecioiva = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LBLSUBtotal = New System.Windows.Forms.Label()
        Me.lbltotalarticulos = New System.Windows.Forms.Label()
        Me.lblrenglon = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.DBItems = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblppal = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.CmbCondicion = New System.Windows.Forms.ComboBox()
        Me.CmbTipoMoneda = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblComplementaTipe = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.lblShowCode = New System.Windows.Forms.Label()
        Me.txtcant = New System.Windows.Forms.TextBox()
        Me.txtprecio = New System.Windows.Forms.ComboBox()
        Me.label31 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbempaque = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.pbpicture = New System.Windows.Forms.PictureBox()
        Me.lblfind = New System.Windows.Forms.Label()
        Me.lbltipounidad = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblexiste = New System.Windows.Forms.Label()
        Me.lbldepartament = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lblivatipo = New System.Windows.Forms.Label()
        Me.lblrestringir = New System.Windows.Forms.Label()
        Me.tblTotals = New System.Windows.Forms.TableLayoutPanel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblItems = New System.Windows.Forms.Label()
        Me.LbltotalventaClon = New System.Windows.Forms.Label()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtObservaciones = New System.Windows.Forms.TextBox()
        Me.LblPrecioOriginal = New System.Windows.Forms.Label()
        Me.lblprr = New System.Windows.Forms.Label()
        Me.lbltipe1 = New System.Windows.Forms.Label()
        Me.lbldpor = New System.Windows.Forms.Label()
        Me.Lbltotalventa = New System.Windows.Forms.Label()
        Me.LblVendeSinex = New System.Windows.Forms.Label()
        Me.lbltotcosto = New System.Windows.Forms.Label()
        Me.lblespecie = New System.Windows.Forms.Label()
        Me.lblgrados = New System.Windows.Forms.Label()
        Me.lbllitros = New System.Windows.Forms.Label()
        Me.lblb4 = New System.Windows.Forms.Label()
        Me.lbli3 = New System.Windows.Forms.Label()
        Me.lbli1 = New System.Windows.Forms.Label()
        Me.lbli2 = New System.Windows.Forms.Label()
        Me.lblex = New System.Windows.Forms.Label()
        Me.lblb3 = New System.Windows.Forms.Label()
        Me.lblb2 = New System.Windows.Forms.Label()
        Me.lblb1 = New System.Windows.Forms.Label()
        Me.lblotracambia = New System.Windows.Forms.Label()
        Me.lblmsellerint = New System.Windows.Forms.Label()
        Me.lblmultiseller = New System.Windows.Forms.Label()
        Me.lblcolores = New System.Windows.Forms.Label()
        Me.lblutcode = New System.Windows.Forms.Label()
        Me.lblqtyempaque = New System.Windows.Forms.Label()
        Me.lblelcolor = New System.Windows.Forms.Label()
        Me.lbllatalla = New System.Windows.Forms.Label()
        Me.lblfechalote = New System.Windows.Forms.Label()
        Me.lblnlote = New System.Windows.Forms.Label()
        Me.lbltallas = New System.Windows.Forms.Label()
        Me.lbllote = New System.Windows.Forms.Label()
        Me.lblgarantia = New System.Windows.Forms.Label()
        Me.lblivaret = New System.Windows.Forms.Label()
        Me.lblislr = New System.Windows.Forms.Label()
        Me.lblmodelo = New System.Windows.Forms.Label()
        Me.lblubica = New System.Windows.Forms.Label()
        Me.lblcostos = New System.Windows.Forms.Label()
        Me.lblfind9 = New System.Windows.Forms.Label()
        Me.lblsearch = New System.Windows.Forms.Label()
        Me.lblfind8 = New System.Windows.Forms.Label()
        Me.lblcom_prod = New System.Windows.Forms.Label()
        Me.lbldcto_prod = New System.Windows.Forms.Label()
        Me.lblseriales = New System.Windows.Forms.Label()
        Me.lblextrax = New System.Windows.Forms.Label()
        Me.lblmaxrestinge = New System.Windows.Forms.Label()
        Me.lblrestinge = New System.Windows.Forms.Label()
        Me.lblden = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mc1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.DBItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tblppal.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.pbpicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tblTotals.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'DevolverToolStripMenuItem
        '
        Me.DevolverToolStripMenuItem.Name = "DevolverToolStripMenuItem"
        Me.DevolverToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.DevolverToolStripMenuItem.Text = "Quitar Producto"
        '
        'DevolverTodosToolStripMenuItem
        '
        Me.DevolverTodosToolStripMenuItem.Name = "DevolverTodosToolStripMenuItem"
        Me.DevolverTodosToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.DevolverTodosToolStripMenuItem.Text = "Quitar Todos"
        '
        'ModificarProductoToolStripMenuItem
        '
        Me.ModificarProductoToolStripMenuItem.Name = "ModificarProductoToolStripMenuItem"
        Me.ModificarProductoToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.ModificarProductoToolStripMenuItem.Text = "Modificar Producto"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(226, 22)
        Me.ToolStripMenuItem1.Text = "Mostrar Imagen de Producto"
        '
        'mc1
        '
        Me.mc1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DevolverToolStripMenuItem, Me.DevolverTodosToolStripMenuItem, Me.ModificarProductoToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.mc1.Name = "cm1"
        Me.mc1.Size = New System.Drawing.Size(227, 92)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.page_white
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.Text = "Nuevo"
        Me.ToolStripButton1.ToolTipText = "Nuevo Presupuesto"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        't1
        '
        Me.t1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.t1.Image = My.Resources.Resources.ffirst
        Me.t1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.t1.Name = "t1"
        Me.t1.Size = New System.Drawing.Size(36, 36)
        Me.t1.Text = "ToolStripButton9"
        Me.t1.ToolTipText = "Ir al Inicio"
        '
        't2
        '
        Me.t2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.t2.Image = My.Resources.Resources.fback
        Me.t2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.t2.Name = "t2"
        Me.t2.Size = New System.Drawing.Size(36, 36)
        Me.t2.Text = "ToolStripButton9"
        Me.t2.ToolTipText = "Retroceder"
        '
        'Txtpedidito
        '
        Me.Txtpedidito.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtpedidito.Name = "Txtpedidito"
        Me.Txtpedidito.Size = New System.Drawing.Size(50, 39)
        Me.Txtpedidito.Text = "0"
        Me.Txtpedidito.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tlfind
        '
        Me.tlfind.Image = My.Resources.Resources.busquefacil
        Me.tlfind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlfind.Name = "tlfind"
        Me.tlfind.Size = New System.Drawing.Size(57, 36)
        Me.tlfind.Text = "F4"
        Me.tlfind.ToolTipText = "Buscar Productos por Listado"
        '
        't3
        '
        Me.t3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.t3.Image = My.Resources.Resources.fone
        Me.t3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.t3.Name = "t3"
        Me.t3.Size = New System.Drawing.Size(36, 36)
        Me.t3.Text = "ToolStripButton9"
        Me.t3.ToolTipText = "Avanzar"
        '
        't4
        '
        Me.t4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.t4.Image = My.Resources.Resources.flast
        Me.t4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.t4.Name = "t4"
        Me.t4.Size = New System.Drawing.Size(36, 36)
        Me.t4.Text = "ToolStripButton9"
        Me.t4.ToolTipText = "Ir al Final"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'btncancel
        '
        Me.btncancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btncancel.Enabled = False
        Me.btncancel.Image = My.Resources.Resources.diskcancel
        Me.btncancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(36, 36)
        Me.btncancel.ToolTipText = "Cancelar Guardar Presupuesto"
        '
        'btnsave
        '
        Me.btnsave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnsave.Image = My.Resources.Resources.disk
        Me.btnsave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(36, 36)
        Me.btnsave.Text = "Guardar"
        Me.btnsave.ToolTipText = "Guardar Presupuesto"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Image = My.Resources.Resources.style_edit
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(80, 36)
        Me.ToolStripButton12.Text = "Ctrl+S"
        Me.ToolStripButton12.ToolTipText = "Agregar Servicio"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirToolStripMenuItem1, Me.VistaPreliminarToolStripMenuItem})
        Me.ToolStripButton6.Image = My.Resources.Resources.printer
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(45, 36)
        Me.ToolStripButton6.Text = "Imprimir"
        '
        'ImprimirToolStripMenuItem1
        '
        Me.ImprimirToolStripMenuItem1.Name = "ImprimirToolStripMenuItem1"
        Me.ImprimirToolStripMenuItem1.Size = New System.Drawing.Size(166, 22)
        Me.ImprimirToolStripMenuItem1.Text = "Imprimir"
        '
        'VistaPreliminarToolStripMenuItem
        '
        Me.VistaPreliminarToolStripMenuItem.Name = "VistaPreliminarToolStripMenuItem"
        Me.VistaPreliminarToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.VistaPreliminarToolStripMenuItem.Text = "Vista Preliminar"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.pdficon
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton5.ToolTipText = "Convertir a PDF"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.email_attach
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton4.ToolTipText = "Enviar por correo con Adjunto"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = My.Resources.Resources.con_pedido
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton8.ToolTipText = "Convertir a Pedido de Venta"
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(6, 39)
        '
        'Tleditprod
        '
        Me.Tleditprod.Enabled = False
        Me.Tleditprod.Image = My.Resources.Resources.editcomp
        Me.Tleditprod.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tleditprod.Name = "Tleditprod"
        Me.Tleditprod.Size = New System.Drawing.Size(36, 36)
        Me.Tleditprod.ToolTipText = "Modificar Producto"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Image = My.Resources.Resources.deleteii
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton11.ToolTipText = "Quitar Todos los Productos"
        '
        'Btndevol1
        '
        Me.Btndevol1.Enabled = False
        Me.Btndevol1.Image = My.Resources.Resources.delete1
        Me.Btndevol1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btndevol1.Name = "Btndevol1"
        Me.Btndevol1.Size = New System.Drawing.Size(36, 36)
        Me.Btndevol1.ToolTipText = "Quitar Producto Seleccionado"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(6, 39)
        '
        'Tldcto
        '
        Me.Tldcto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tldcto.Image = My.Resources.Resources.coins_delete
        Me.Tldcto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tldcto.Name = "Tldcto"
        Me.Tldcto.Size = New System.Drawing.Size(36, 36)
        Me.Tldcto.ToolTipText = "Aplicar Descuento"
        '
        'tlrecarg
        '
        Me.tlrecarg.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlrecarg.Image = My.Resources.Resources.coins_add
        Me.tlrecarg.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlrecarg.Name = "tlrecarg"
        Me.tlrecarg.Size = New System.Drawing.Size(36, 36)
        Me.tlrecarg.ToolTipText = "Aplicar Recargo"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator5, Me.t1, Me.t2, Me.Txtpedidito, Me.t3, Me.t4, Me.ToolStripSeparator4, Me.btncancel, Me.btnsave, Me.ToolStripSeparator6, Me.tlfind, Me.ToolStripButton12, Me.ToolStripButton6, Me.ToolStripButton5, Me.ToolStripButton4, Me.ToolStripButton8, Me.ToolStripComboBox1, Me.Tleditprod, Me.ToolStripButton11, Me.Btndevol1, Me.ToolStripDropDownButton1, Me.Tldcto, Me.tlrecarg, Me.ToolStripSeparator9})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(872, 39)
        Me.ToolStrip1.TabIndex = 216
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgregarClienteToolStripMenuItem, Me.BuscarPresupToolStripMenuItem, Me.GuardarPedidoToolStripMenuItem, Me.ToolStripSeparator8, Me.ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem, Me.ToolStripSeparator1, Me.ExportarToolStripMenuItem, Me.EnviarToolStripMenuItem, Me.ToolStripSeparator2, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'AgregarClienteToolStripMenuItem
        '
        Me.AgregarClienteToolStripMenuItem.Name = "AgregarClienteToolStripMenuItem"
        Me.AgregarClienteToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.AgregarClienteToolStripMenuItem.Text = "Nuevo"
        '
        'BuscarPresupToolStripMenuItem
        '
        Me.BuscarPresupToolStripMenuItem.Name = "BuscarPresupToolStripMenuItem"
        Me.BuscarPresupToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.BuscarPresupToolStripMenuItem.Text = "Buscar Presupuesto por Número"
        '
        'GuardarPedidoToolStripMenuItem
        '
        Me.GuardarPedidoToolStripMenuItem.Name = "GuardarPedidoToolStripMenuItem"
        Me.GuardarPedidoToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.GuardarPedidoToolStripMenuItem.Text = "Almacenar"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(302, 6)
        '
        'ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem
        '
        Me.ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem.Name = "ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem"
        Me.ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem.Text = "Actualizar todos los precios del Presupuesto"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(302, 6)
        '
        'ExportarToolStripMenuItem
        '
        Me.ExportarToolStripMenuItem.Name = "ExportarToolStripMenuItem"
        Me.ExportarToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.ExportarToolStripMenuItem.Text = "Convertir a PDF"
        '
        'EnviarToolStripMenuItem
        '
        Me.EnviarToolStripMenuItem.Image = My.Resources.Resources.pdficon
        Me.EnviarToolStripMenuItem.Name = "EnviarToolStripMenuItem"
        Me.EnviarToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.EnviarToolStripMenuItem.Text = "Enviar Adjunto como PDF"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(302, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'OpcionesToolStripMenuItem
        '
        Me.OpcionesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuscarToolStripMenuItem, Me.CambiarDeProductosToolStripMenuItem, Me.ToolStripSeparator3, Me.BuscarClientesToolStripMenuItem, Me.AgregarServicioToolStripMenuItem, Me.MnuSealsee, Me.ConvertirEnPedidoDeVentaToolStripMenuItem, Me.PredefinirBusquedaPorReferenciaToolStripMenuItem, Me.mnuselubicacion, Me.ToolStripSeparator7, Me.MostrarImaToolStripMenuItem, Me.EstiloDePresupuestoToolStripMenuItem, Me.EscogerMonedaParaFacturarToolStripMenuItem})
        Me.OpcionesToolStripMenuItem.Name = "OpcionesToolStripMenuItem"
        Me.OpcionesToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.OpcionesToolStripMenuItem.Size = New System.Drawing.Size(69, 20)
        Me.OpcionesToolStripMenuItem.Text = "Opciones"
        '
        'BuscarToolStripMenuItem
        '
        Me.BuscarToolStripMenuItem.Name = "BuscarToolStripMenuItem"
        Me.BuscarToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.BuscarToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.BuscarToolStripMenuItem.Text = "Buscar Productos en Listado"
        '
        'CambiarDeProductosToolStripMenuItem
        '
        Me.CambiarDeProductosToolStripMenuItem.Name = "CambiarDeProductosToolStripMenuItem"
        Me.CambiarDeProductosToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.CambiarDeProductosToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.CambiarDeProductosToolStripMenuItem.Text = "Alternar entre  Productos y Servicios"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(286, 6)
        '
        'BuscarClientesToolStripMenuItem
        '
        Me.BuscarClientesToolStripMenuItem.Name = "BuscarClientesToolStripMenuItem"
        Me.BuscarClientesToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.BuscarClientesToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.BuscarClientesToolStripMenuItem.Text = "Agregar Cliente"
        '
        'AgregarServicioToolStripMenuItem
        '
        Me.AgregarServicioToolStripMenuItem.Name = "AgregarServicioToolStripMenuItem"
        Me.AgregarServicioToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.AgregarServicioToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.AgregarServicioToolStripMenuItem.Text = "Agregar Servicio"
        '
        'MnuSealsee
        '
        Me.MnuSealsee.Name = "MnuSealsee"
        Me.MnuSealsee.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F10), System.Windows.Forms.Keys)
        Me.MnuSealsee.Size = New System.Drawing.Size(289, 22)
        Me.MnuSealsee.Text = "&Agregar Vendedor"
        Me.MnuSealsee.Visible = False
        '
        'ConvertirEnPedidoDeVentaToolStripMenuItem
        '
        Me.ConvertirEnPedidoDeVentaToolStripMenuItem.Name = "ConvertirEnPedidoDeVentaToolStripMenuItem"
        Me.ConvertirEnPedidoDeVentaToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.ConvertirEnPedidoDeVentaToolStripMenuItem.Text = "&Convertir en Pedido de Venta"
        '
        'PredefinirBusquedaPorReferenciaToolStripMenuItem
        '
        Me.PredefinirBusquedaPorReferenciaToolStripMenuItem.Name = "PredefinirBusquedaPorReferenciaToolStripMenuItem"
        Me.PredefinirBusquedaPorReferenciaToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.PredefinirBusquedaPorReferenciaToolStripMenuItem.Text = "Predefinir Busqueda por Referencia"
        '
        'mnuselubicacion
        '
        Me.mnuselubicacion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExistenciaLocalToolStripMenuItem, Me.Deposito1ToolStripMenuItem, Me.Deposito2ToolStripMenuItem, Me.Deposito3ToolStripMenuItem, Me.Deposito4ToolStripMenuItem, Me.Deposito5ToolStripMenuItem, Me.Deposito6ToolStripMenuItem, Me.Deposito7ToolStripMenuItem, Me.Deposito8ToolStripMenuItem, Me.Deposito9ToolStripMenuItem, Me.Deposito10ToolStripMenuItem})
        Me.mnuselubicacion.Name = "mnuselubicacion"
        Me.mnuselubicacion.Size = New System.Drawing.Size(289, 22)
        Me.mnuselubicacion.Text = "Seleccionar Ubicación de Existencias"
        '
        'ExistenciaLocalToolStripMenuItem
        '
        Me.ExistenciaLocalToolStripMenuItem.Checked = True
        Me.ExistenciaLocalToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ExistenciaLocalToolStripMenuItem.Name = "ExistenciaLocalToolStripMenuItem"
        Me.ExistenciaLocalToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.ExistenciaLocalToolStripMenuItem.Text = "Existencia Local"
        '
        'Deposito1ToolStripMenuItem
        '
        Me.Deposito1ToolStripMenuItem.Name = "Deposito1ToolStripMenuItem"
        Me.Deposito1ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.Deposito1ToolStripMenuItem.Text = "Deposito 1"
        '
        'Deposito2ToolStripMenuItem
        '
        Me.Deposito2ToolStripMenuItem.Name = "Deposito2ToolStripMenuItem"
        Me.Deposito2ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.Deposito2ToolStripMenuItem.Text = "Deposito 2"
        '
        'Deposito3ToolStripMenuItem
        '
        Me.Deposito3ToolStripMenuItem.Name = "Deposito3ToolStripMenuItem"
        Me.Deposito3ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.Deposito3ToolStripMenuItem.Text = "Deposito 3"
        '
        'Deposito4ToolStripMenuItem
        '
        Me.Deposito4ToolStripMenuItem.Name = "Deposito4ToolStripMenuItem"
        Me.Deposito4ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.Deposito4ToolStripMenuItem.Text = "Deposito 4"
        '
        'Deposito5ToolStripMenuItem
        '
        Me.Deposito5ToolStripMenuItem.Name = "Deposito5ToolStripMenuItem"
        Me.Deposito5ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.Deposito5ToolStripMenuItem.Text = "Deposito 5"
        '
        'Deposito6ToolStripMenuItem
        '
        Me.Deposito6ToolStripMenuItem.Name = "Deposito6ToolStripMenuItem"
        Me.Deposito6ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.Deposito6ToolStripMenuItem.Text = "Deposito 6"
        '
        'Deposito7ToolStripMenuItem
        '
        Me.Deposito7ToolStripMenuItem.Name = "Deposito7ToolStripMenuItem"
        Me.Deposito7ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.Deposito7ToolStripMenuItem.Text = "Deposito 7"
        '
        'Deposito8ToolStripMenuItem
        '
        Me.Deposito8ToolStripMenuItem.Name = "Deposito8ToolStripMenuItem"
        Me.Deposito8ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.Deposito8ToolStripMenuItem.Text = "Deposito 8"
        '
        'Deposito9ToolStripMenuItem
        '
        Me.Deposito9ToolStripMenuItem.Name = "Deposito9ToolStripMenuItem"
        Me.Deposito9ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.Deposito9ToolStripMenuItem.Text = "Deposito 9"
        '
        'Deposito10ToolStripMenuItem
        '
        Me.Deposito10ToolStripMenuItem.Name = "Deposito10ToolStripMenuItem"
        Me.Deposito10ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.Deposito10ToolStripMenuItem.Text = "Deposito 10"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(286, 6)
        '
        'MostrarImaToolStripMenuItem
        '
        Me.MostrarImaToolStripMenuItem.Name = "MostrarImaToolStripMenuItem"
        Me.MostrarImaToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.MostrarImaToolStripMenuItem.Text = "Mostrar Imagen de Producto"
        '
        'EstiloDePresupuestoToolStripMenuItem
        '
        Me.EstiloDePresupuestoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tipo1ToolStripMenuItem, Me.Tipo2ToolStripMenuItem, Me.Tipo3ToolStripMenuItem, Me.TicketMiniToolStripMenuItem})
        Me.EstiloDePresupuestoToolStripMenuItem.Name = "EstiloDePresupuestoToolStripMenuItem"
        Me.EstiloDePresupuestoToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.EstiloDePresupuestoToolStripMenuItem.Text = "Estilo de Presupuesto"
        '
        'Tipo1ToolStripMenuItem
        '
        Me.Tipo1ToolStripMenuItem.Checked = True
        Me.Tipo1ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Tipo1ToolStripMenuItem.Name = "Tipo1ToolStripMenuItem"
        Me.Tipo1ToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.Tipo1ToolStripMenuItem.Text = "Estandar"
        '
        'Tipo2ToolStripMenuItem
        '
        Me.Tipo2ToolStripMenuItem.Name = "Tipo2ToolStripMenuItem"
        Me.Tipo2ToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.Tipo2ToolStripMenuItem.Text = "Completo"
        '
        'Tipo3ToolStripMenuItem
        '
        Me.Tipo3ToolStripMenuItem.Name = "Tipo3ToolStripMenuItem"
        Me.Tipo3ToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.Tipo3ToolStripMenuItem.Text = "Ticket"
        '
        'TicketMiniToolStripMenuItem
        '
        Me.TicketMiniToolStripMenuItem.Name = "TicketMiniToolStripMenuItem"
        Me.TicketMiniToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.TicketMiniToolStripMenuItem.Text = "Ticket Mini"
        '
        'EscogerMonedaParaFacturarToolStripMenuItem
        '
        Me.EscogerMonedaParaFacturarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnumoneda1, Me.mnumoneda2, Me.mnumoneda3, Me.mnumoneda4})
        Me.EscogerMonedaParaFacturarToolStripMenuItem.Name = "EscogerMonedaParaFacturarToolStripMenuItem"
        Me.EscogerMonedaParaFacturarToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.EscogerMonedaParaFacturarToolStripMenuItem.Text = "Moneda para Presupuestos"
        '
        'mnumoneda1
        '
        Me.mnumoneda1.Name = "mnumoneda1"
        Me.mnumoneda1.Size = New System.Drawing.Size(155, 22)
        Me.mnumoneda1.Text = "Moneda Actual"
        '
        'mnumoneda2
        '
        Me.mnumoneda2.Name = "mnumoneda2"
        Me.mnumoneda2.Size = New System.Drawing.Size(155, 22)
        Me.mnumoneda2.Text = "Moneda B"
        '
        'mnumoneda3
        '
        Me.mnumoneda3.Name = "mnumoneda3"
        Me.mnumoneda3.Size = New System.Drawing.Size(155, 22)
        Me.mnumoneda3.Text = "MOneda C"
        '
        'mnumoneda4
        '
        Me.mnumoneda4.Name = "mnumoneda4"
        Me.mnumoneda4.Size = New System.Drawing.Size(155, 22)
        Me.mnumoneda4.Text = "MOneda C"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.OpcionesToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(872, 24)
        Me.MenuStrip1.TabIndex = 215
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'tmrestado
        '
        '
        'lblEstado
        '
        Me.lblEstado.BackColor = System.Drawing.Color.Transparent
        Me.lblEstado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEstado.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblEstado.ForeColor = System.Drawing.Color.Maroon
        Me.lblEstado.Location = New System.Drawing.Point(727, 50)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(136, 25)
        Me.lblEstado.TabIndex = 473
        Me.lblEstado.Text = "Info"
        Me.lblEstado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label30.ForeColor = System.Drawing.Color.DimGray
        Me.Label30.Location = New System.Drawing.Point(572, 50)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(149, 25)
        Me.Label30.TabIndex = 472
        Me.Label30.Text = "Status"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblvendId
        '
        Me.lblvendId.BackColor = System.Drawing.Color.DarkGray
        Me.lblvendId.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvendId.ForeColor = System.Drawing.Color.Maroon
        Me.lblvendId.Location = New System.Drawing.Point(257, 6)
        Me.lblvendId.Name = "lblvendId"
        Me.lblvendId.Size = New System.Drawing.Size(14, 23)
        Me.lblvendId.TabIndex = 8
        Me.lblvendId.Text = "0"
        Me.lblvendId.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblvendId.Visible = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label15.ForeColor = System.Drawing.Color.DimGray
        Me.Label15.Location = New System.Drawing.Point(572, 25)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(149, 25)
        Me.Label15.TabIndex = 470
        Me.Label15.Text = "ID Cliente"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DimGray
        Me.Label26.Location = New System.Drawing.Point(3, 125)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(113, 27)
        Me.Label26.TabIndex = 469
        Me.Label26.Text = "Moneda"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DimGray
        Me.Label23.Location = New System.Drawing.Point(572, 75)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(149, 25)
        Me.Label23.TabIndex = 468
        Me.Label23.Text = "Vendedor"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DimGray
        Me.Label22.Location = New System.Drawing.Point(250, 75)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(144, 25)
        Me.Label22.TabIndex = 467
        Me.Label22.Text = "E-mail"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DimGray
        Me.Label21.Location = New System.Drawing.Point(3, 75)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(113, 25)
        Me.Label21.TabIndex = 466
        Me.Label21.Text = "Teléfono"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DimGray
        Me.Label18.Location = New System.Drawing.Point(3, 100)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(113, 25)
        Me.Label18.TabIndex = 465
        Me.Label18.Text = "Dirección"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblidcl
        '
        Me.lblidcl.BackColor = System.Drawing.Color.Transparent
        Me.lblidcl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblidcl.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcl.ForeColor = System.Drawing.Color.Maroon
        Me.lblidcl.Location = New System.Drawing.Point(727, 25)
        Me.lblidcl.Name = "lblidcl"
        Me.lblidcl.Size = New System.Drawing.Size(136, 25)
        Me.lblidcl.TabIndex = 464
        Me.lblidcl.Text = "0"
        Me.lblidcl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DimGray
        Me.Label16.Location = New System.Drawing.Point(3, 50)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(113, 25)
        Me.Label16.TabIndex = 463
        Me.Label16.Text = "Nombre"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DimGray
        Me.Label19.Location = New System.Drawing.Point(3, 25)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(113, 25)
        Me.Label19.TabIndex = 462
        Me.Label19.Text = "rifi"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DimGray
        Me.Label20.Location = New System.Drawing.Point(572, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(149, 25)
        Me.Label20.TabIndex = 461
        Me.Label20.Text = "Acciones"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblinforma
        '
        Me.lblinforma.BackColor = System.Drawing.Color.Transparent
        Me.lblinforma.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblinforma.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinforma.ForeColor = System.Drawing.Color.Maroon
        Me.lblinforma.Location = New System.Drawing.Point(727, 0)
        Me.lblinforma.Name = "lblinforma"
        Me.lblinforma.Size = New System.Drawing.Size(136, 25)
        Me.lblinforma.TabIndex = 460
        Me.lblinforma.Text = "ipo"
        Me.lblinforma.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DimGray
        Me.Label13.Location = New System.Drawing.Point(250, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(144, 25)
        Me.Label13.TabIndex = 49
        Me.Label13.Text = "de Fecha"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldate
        '
        Me.lbldate.BackColor = System.Drawing.Color.Transparent
        Me.lbldate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldate.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldate.ForeColor = System.Drawing.Color.Maroon
        Me.lbldate.Location = New System.Drawing.Point(400, 0)
        Me.lbldate.Name = "lbldate"
        Me.lbldate.Size = New System.Drawing.Size(166, 25)
        Me.lbldate.TabIndex = 48
        Me.lbldate.Text = "dd/mm/yyyy"
        Me.lbldate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 25)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "Presupuesto"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpresupuestonro
        '
        Me.lblpresupuestonro.BackColor = System.Drawing.Color.Transparent
        Me.lblpresupuestonro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpresupuestonro.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpresupuestonro.ForeColor = System.Drawing.Color.Maroon
        Me.lblpresupuestonro.Location = New System.Drawing.Point(122, 0)
        Me.lblpresupuestonro.Name = "lblpresupuestonro"
        Me.lblpresupuestonro.Size = New System.Drawing.Size(122, 25)
        Me.lblpresupuestonro.TabIndex = 46
        Me.lblpresupuestonro.Text = "0"
        Me.lblpresupuestonro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtRif
        '
        Me.TxtRif.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtRif.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TxtRif.Location = New System.Drawing.Point(122, 28)
        Me.TxtRif.MaxLength = 22
        Me.TxtRif.Name = "TxtRif"
        Me.TxtRif.Size = New System.Drawing.Size(122, 23)
        Me.TxtRif.TabIndex = 1
        '
        'LblSealsOne
        '
        Me.LblSealsOne.BackColor = System.Drawing.Color.Transparent
        Me.LblSealsOne.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblSealsOne.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSealsOne.ForeColor = System.Drawing.Color.Maroon
        Me.LblSealsOne.Location = New System.Drawing.Point(727, 75)
        Me.LblSealsOne.Name = "LblSealsOne"
        Me.LblSealsOne.Size = New System.Drawing.Size(136, 25)
        Me.LblSealsOne.TabIndex = 43
        Me.LblSealsOne.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtNombreCliente
        '
        Me.TableLayoutPanel8.SetColumnSpan(Me.TxtNombreCliente, 3)
        Me.TxtNombreCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtNombreCliente.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TxtNombreCliente.Location = New System.Drawing.Point(122, 53)
        Me.TxtNombreCliente.MaxLength = 120
        Me.TxtNombreCliente.Name = "TxtNombreCliente"
        Me.TxtNombreCliente.Size = New System.Drawing.Size(444, 23)
        Me.TxtNombreCliente.TabIndex = 2
        '
        'chkagente
        '
        Me.chkagente.AutoSize = True
        Me.chkagente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkagente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkagente.ForeColor = System.Drawing.Color.Black
        Me.chkagente.Location = New System.Drawing.Point(250, 128)
        Me.chkagente.Name = "chkagente"
        Me.chkagente.Size = New System.Drawing.Size(144, 21)
        Me.chkagente.TabIndex = 41
        Me.chkagente.Text = "Agente de Retención"
        Me.chkagente.UseVisualStyleBackColor = True
        '
        'TxtTel
        '
        Me.TxtTel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtTel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TxtTel.Location = New System.Drawing.Point(122, 78)
        Me.TxtTel.MaxLength = 70
        Me.TxtTel.Name = "TxtTel"
        Me.TxtTel.Size = New System.Drawing.Size(122, 23)
        Me.TxtTel.TabIndex = 4
        '
        'TxtEmail
        '
        Me.TxtEmail.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TxtEmail.Location = New System.Drawing.Point(400, 78)
        Me.TxtEmail.MaxLength = 70
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.Size = New System.Drawing.Size(166, 23)
        Me.TxtEmail.TabIndex = 40
        '
        'TxtDir
        '
        Me.TableLayoutPanel8.SetColumnSpan(Me.TxtDir, 4)
        Me.TxtDir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtDir.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TxtDir.Location = New System.Drawing.Point(122, 103)
        Me.TxtDir.MaxLength = 120
        Me.TxtDir.Name = "TxtDir"
        Me.TxtDir.Size = New System.Drawing.Size(599, 23)
        Me.TxtDir.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Button1.Location = New System.Drawing.Point(250, 28)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(38, 19)
        Me.Button1.TabIndex = 35
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DimGray
        Me.Label28.Location = New System.Drawing.Point(217, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(101, 22)
        Me.Label28.TabIndex = 166
        Me.Label28.Text = "Recargos"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DimGray
        Me.Label27.Location = New System.Drawing.Point(110, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(101, 22)
        Me.Label27.TabIndex = 165
        Me.Label27.Text = "Descuentos"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrecarga
        '
        Me.lblrecarga.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblrecarga.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrecarga.ForeColor = System.Drawing.Color.Maroon
        Me.lblrecarga.Location = New System.Drawing.Point(217, 22)
        Me.lblrecarga.Name = "lblrecarga"
        Me.lblrecarga.Size = New System.Drawing.Size(101, 22)
        Me.lblrecarga.TabIndex = 163
        Me.lblrecarga.Text = "0"
        Me.lblrecarga.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldesc
        '
        Me.lbldesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldesc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldesc.ForeColor = System.Drawing.Color.Maroon
        Me.lbldesc.Location = New System.Drawing.Point(110, 22)
        Me.lbldesc.Name = "lbldesc"
        Me.lbldesc.Size = New System.Drawing.Size(101, 22)
        Me.lbldesc.TabIndex = 162
        Me.lbldesc.Text = "0"
        Me.lbldesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltasa
        '
        Me.lbltasa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltasa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltasa.ForeColor = System.Drawing.Color.Maroon
        Me.lbltasa.Location = New System.Drawing.Point(752, 22)
        Me.lbltasa.Name = "lbltasa"
        Me.lbltasa.Size = New System.Drawing.Size(105, 22)
        Me.lbltasa.TabIndex = 148
        Me.lbltasa.Text = "0"
        Me.lbltasa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DimGray
        Me.Label25.Location = New System.Drawing.Point(752, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(105, 22)
        Me.Label25.TabIndex = 147
        Me.Label25.Text = "Tasa de Cambio"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Location = New System.Drawing.Point(645, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 22)
        Me.Label4.TabIndex = 129
        Me.Label4.Text = "Desc. x Uni"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldespro
        '
        Me.lbldespro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldespro.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldespro.ForeColor = System.Drawing.Color.Maroon
        Me.lbldespro.Location = New System.Drawing.Point(645, 22)
        Me.lbldespro.Name = "lbldespro"
        Me.lbldespro.Size = New System.Drawing.Size(101, 22)
        Me.lbldespro.TabIndex = 128
        Me.lbldespro.Text = "0"
        Me.lbldespro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(324, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(101, 22)
        Me.Label10.TabIndex = 53
        Me.Label10.Text = "Tasas"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblimpuestos
        '
        Me.lblimpuestos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblimpuestos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblimpuestos.ForeColor = System.Drawing.Color.Maroon
        Me.lblimpuestos.Location = New System.Drawing.Point(538, 22)
        Me.lblimpuestos.Name = "lblimpuestos"
        Me.lblimpuestos.Size = New System.Drawing.Size(101, 22)
        Me.lblimpuestos.TabIndex = 28
        Me.lblimpuestos.Text = "0"
        Me.lblimpuestos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(538, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 22)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Total Iva"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbliva
        '
        Me.lbliva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbliva.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbliva.ForeColor = System.Drawing.Color.Maroon
        Me.lbliva.Location = New System.Drawing.Point(324, 22)
        Me.lbliva.Name = "lbliva"
        Me.lbliva.Size = New System.Drawing.Size(101, 22)
        Me.lbliva.TabIndex = 34
        Me.lbliva.Text = "0.0"
        Me.lbliva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblprecioiva
        '
        Me.lblprecioiva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblprecioiva.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprecioiva.ForeColor = System.Drawing.Color.Maroon
        Me.lblprecioiva.Location = New System.Drawing.Point(431, 22)
        Me.lblprecioiva.Name = "lblprecioiva"
        Me.lblprecioiva.Size = New System.Drawing.Size(101, 22)
        Me.lblprecioiva.TabIndex = 58
        Me.lblprecioiva.Text = "0"
        Me.lblprecioiva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LinkLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.ForeColor = System.Drawing.Color.DimGray
        Me.LinkLabel1.Location = New System.Drawing.Point(3, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(101, 22)
        Me.LinkLabel1.TabIndex = 47
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Sub Total"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DimGray
        Me.Label14.Location = New System.Drawing.Point(431, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(101, 22)
        Me.Label14.TabIndex = 57
        Me.Label14.Text = "Precio con Iva"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBLSUBtotal
        '
        Me.LBLSUBtotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBLSUBtotal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLSUBtotal.ForeColor = System.Drawing.Color.Maroon
        Me.LBLSUBtotal.Location = New System.Drawing.Point(3, 22)
        Me.LBLSUBtotal.Name = "LBLSUBtotal"
        Me.LBLSUBtotal.Size = New System.Drawing.Size(101, 22)
        Me.LBLSUBtotal.TabIndex = 30
        Me.LBLSUBtotal.Text = "0"
        Me.LBLSUBtotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotalarticulos
        '
        Me.lbltotalarticulos.AutoSize = True
        Me.lbltotalarticulos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalarticulos.Location = New System.Drawing.Point(260, 77)
        Me.lbltotalarticulos.Name = "lbltotalarticulos"
        Me.lbltotalarticulos.Size = New System.Drawing.Size(13, 15)
        Me.lbltotalarticulos.TabIndex = 56
        Me.lbltotalarticulos.Text = "0"
        Me.lbltotalarticulos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblrenglon
        '
        Me.lblrenglon.AutoSize = True
        Me.lblrenglon.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrenglon.Location = New System.Drawing.Point(246, 77)
        Me.lblrenglon.Name = "lblrenglon"
        Me.lblrenglon.Size = New System.Drawing.Size(13, 15)
        Me.lblrenglon.TabIndex = 54
        Me.lblrenglon.Text = "0"
        Me.lblrenglon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.TableLayoutPanel7.SetColumnSpan(Me.CheckBox2, 2)
        Me.CheckBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBox2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(128, 107)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(248, 24)
        Me.CheckBox2.TabIndex = 42
        Me.CheckBox2.Text = "Incluir sin Existencia"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'DBItems
        '
        Me.DBItems.AllowUserToAddRows = False
        Me.DBItems.AllowUserToDeleteRows = False
        Me.DBItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DBItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.DBItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DBItems.Location = New System.Drawing.Point(3, 307)
        Me.DBItems.MultiSelect = False
        Me.DBItems.Name = "DBItems"
        Me.DBItems.ReadOnly = True
        Me.DBItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DBItems.Size = New System.Drawing.Size(866, 91)
        Me.DBItems.TabIndex = 111
        '
        'Column6
        '
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'tblppal
        '
        Me.tblppal.ColumnCount = 1
        Me.tblppal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblppal.Controls.Add(Me.TableLayoutPanel8, 0, 0)
        Me.tblppal.Controls.Add(Me.TableLayoutPanel6, 0, 1)
        Me.tblppal.Controls.Add(Me.DBItems, 0, 2)
        Me.tblppal.Controls.Add(Me.tblTotals, 0, 3)
        Me.tblppal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblppal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tblppal.Location = New System.Drawing.Point(0, 63)
        Me.tblppal.Name = "tblppal"
        Me.tblppal.RowCount = 4
        Me.tblppal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 158.0!))
        Me.tblppal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 146.0!))
        Me.tblppal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblppal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 97.0!))
        Me.tblppal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblppal.Size = New System.Drawing.Size(872, 498)
        Me.tblppal.TabIndex = 217
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 6
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 119.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 128.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 172.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 155.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.CmbTipoMoneda, 1, 5)
        Me.TableLayoutPanel8.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblpresupuestonro, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label13, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lbldate, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.chkagente, 2, 5)
        Me.TableLayoutPanel8.Controls.Add(Me.Label19, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.TxtRif, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Button1, 2, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label16, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Label18, 0, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.Label21, 0, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.TxtNombreCliente, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.TxtTel, 1, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.TxtDir, 1, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.Label22, 2, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.TxtEmail, 3, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.LblSealsOne, 5, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.Label23, 4, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.lblEstado, 5, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Label30, 4, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Label26, 0, 5)
        Me.TableLayoutPanel8.Controls.Add(Me.lblinforma, 5, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label20, 4, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblidcl, 5, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label15, 4, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.CmbCondicion, 4, 5)
        Me.TableLayoutPanel8.Controls.Add(Me.Label2, 3, 5)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 6
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(866, 152)
        Me.TableLayoutPanel8.TabIndex = 301
        '
        'CmbCondicion
        '
        Me.CmbCondicion.Dock = System.Windows.Forms.DockStyle.Left
        Me.CmbCondicion.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbCondicion.FormattingEnabled = True
        Me.CmbCondicion.Location = New System.Drawing.Point(572, 128)
        Me.CmbCondicion.MaxLength = 18
        Me.CmbCondicion.Name = "CmbCondicion"
        Me.CmbCondicion.Size = New System.Drawing.Size(149, 25)
        Me.CmbCondicion.TabIndex = 220
        '
        'CmbTipoMoneda
        '
        Me.CmbTipoMoneda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmbTipoMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTipoMoneda.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CmbTipoMoneda.FormattingEnabled = True
        Me.CmbTipoMoneda.Location = New System.Drawing.Point(122, 128)
        Me.CmbTipoMoneda.MaxLength = 14
        Me.CmbTipoMoneda.Name = "CmbTipoMoneda"
        Me.CmbTipoMoneda.Size = New System.Drawing.Size(122, 23)
        Me.CmbTipoMoneda.TabIndex = 220
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 287.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.TableLayoutPanel7, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 161)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(866, 140)
        Me.TableLayoutPanel6.TabIndex = 300
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.6548!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 63.3452!))
        Me.TableLayoutPanel5.Controls.Add(Me.lblComplementaTipe, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label7, 0, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.txtsearch, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lblShowCode, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.txtcant, 1, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.txtprecio, 1, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.label31, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label1, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.cmbempaque, 1, 2)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 5
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(281, 134)
        Me.TableLayoutPanel5.TabIndex = 299
        '
        'lblComplementaTipe
        '
        Me.lblComplementaTipe.AutoSize = True
        Me.lblComplementaTipe.BackColor = System.Drawing.Color.Maroon
        Me.TableLayoutPanel5.SetColumnSpan(Me.lblComplementaTipe, 2)
        Me.lblComplementaTipe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblComplementaTipe.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblComplementaTipe.ForeColor = System.Drawing.Color.White
        Me.lblComplementaTipe.Location = New System.Drawing.Point(3, 0)
        Me.lblComplementaTipe.Name = "lblComplementaTipe"
        Me.lblComplementaTipe.Size = New System.Drawing.Size(275, 20)
        Me.lblComplementaTipe.TabIndex = 300
        Me.lblComplementaTipe.Text = "Productos - F10"
        Me.lblComplementaTipe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(3, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 30)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Cantidad"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtsearch
        '
        Me.txtsearch.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtsearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtsearch.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsearch.Location = New System.Drawing.Point(105, 23)
        Me.txtsearch.MaxLength = 15
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(173, 25)
        Me.txtsearch.TabIndex = 0
        Me.txtsearch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblShowCode
        '
        Me.lblShowCode.BackColor = System.Drawing.Color.Transparent
        Me.lblShowCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblShowCode.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblShowCode.ForeColor = System.Drawing.Color.Black
        Me.lblShowCode.Location = New System.Drawing.Point(3, 20)
        Me.lblShowCode.Name = "lblShowCode"
        Me.lblShowCode.Size = New System.Drawing.Size(96, 28)
        Me.lblShowCode.TabIndex = 0
        Me.lblShowCode.Text = "Código"
        Me.lblShowCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcant
        '
        Me.txtcant.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcant.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcant.Location = New System.Drawing.Point(105, 107)
        Me.txtcant.MaxLength = 9
        Me.txtcant.Name = "txtcant"
        Me.txtcant.ShortcutsEnabled = False
        Me.txtcant.Size = New System.Drawing.Size(173, 25)
        Me.txtcant.TabIndex = 2
        Me.txtcant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtprecio
        '
        Me.txtprecio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprecio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprecio.FormattingEnabled = True
        Me.txtprecio.Location = New System.Drawing.Point(105, 79)
        Me.txtprecio.MaxLength = 18
        Me.txtprecio.Name = "txtprecio"
        Me.txtprecio.Size = New System.Drawing.Size(173, 25)
        Me.txtprecio.TabIndex = 1
        '
        'label31
        '
        Me.label31.BackColor = System.Drawing.Color.Transparent
        Me.label31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.label31.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label31.ForeColor = System.Drawing.Color.Black
        Me.label31.Location = New System.Drawing.Point(3, 76)
        Me.label31.Name = "label31"
        Me.label31.Size = New System.Drawing.Size(96, 28)
        Me.label31.TabIndex = 103
        Me.label31.Text = "Precio USD$"
        Me.label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(3, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 28)
        Me.Label1.TabIndex = 295
        Me.Label1.Text = " Presentación"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbempaque
        '
        Me.cmbempaque.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbempaque.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbempaque.Enabled = False
        Me.cmbempaque.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbempaque.FormattingEnabled = True
        Me.cmbempaque.Location = New System.Drawing.Point(105, 51)
        Me.cmbempaque.MaxLength = 14
        Me.cmbempaque.Name = "cmbempaque"
        Me.cmbempaque.Size = New System.Drawing.Size(173, 25)
        Me.cmbempaque.TabIndex = 110
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 5
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 125.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 122.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 132.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 87.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.CheckBox2, 1, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.Label33, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.pbpicture, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.lblfind, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.lbltipounidad, 2, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.Label36, 1, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.lblexiste, 2, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.lbldepartament, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label35, 3, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.lblivatipo, 4, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.lblrestringir, 3, 4)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(290, 3)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 5
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(573, 134)
        Me.TableLayoutPanel7.TabIndex = 300
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(128, 52)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(116, 26)
        Me.Label33.TabIndex = 220
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pbpicture
        '
        Me.pbpicture.BackColor = System.Drawing.Color.Transparent
        Me.pbpicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbpicture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbpicture.Location = New System.Drawing.Point(3, 29)
        Me.pbpicture.Name = "pbpicture"
        Me.TableLayoutPanel7.SetRowSpan(Me.pbpicture, 4)
        Me.pbpicture.Size = New System.Drawing.Size(119, 102)
        Me.pbpicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbpicture.TabIndex = 294
        Me.pbpicture.TabStop = False
        '
        'lblfind
        '
        Me.lblfind.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel7.SetColumnSpan(Me.lblfind, 5)
        Me.lblfind.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblfind.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblfind.ForeColor = System.Drawing.Color.Maroon
        Me.lblfind.Location = New System.Drawing.Point(3, 0)
        Me.lblfind.Name = "lblfind"
        Me.lblfind.Size = New System.Drawing.Size(567, 26)
        Me.lblfind.TabIndex = 6
        Me.lblfind.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbltipounidad
        '
        Me.lbltipounidad.BackColor = System.Drawing.Color.Transparent
        Me.lbltipounidad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltipounidad.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltipounidad.ForeColor = System.Drawing.Color.Maroon
        Me.lbltipounidad.Location = New System.Drawing.Point(250, 78)
        Me.lbltipounidad.Name = "lbltipounidad"
        Me.lbltipounidad.Size = New System.Drawing.Size(126, 26)
        Me.lbltipounidad.TabIndex = 9
        Me.lbltipounidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label36.ForeColor = System.Drawing.Color.Maroon
        Me.Label36.Location = New System.Drawing.Point(128, 78)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(116, 26)
        Me.Label36.TabIndex = 8
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblexiste
        '
        Me.lblexiste.BackColor = System.Drawing.Color.Transparent
        Me.lblexiste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblexiste.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblexiste.ForeColor = System.Drawing.Color.Maroon
        Me.lblexiste.Location = New System.Drawing.Point(250, 52)
        Me.lblexiste.Name = "lblexiste"
        Me.lblexiste.Size = New System.Drawing.Size(126, 26)
        Me.lblexiste.TabIndex = 17
        Me.lblexiste.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbldepartament
        '
        Me.lbldepartament.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel7.SetColumnSpan(Me.lbldepartament, 2)
        Me.lbldepartament.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldepartament.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldepartament.ForeColor = System.Drawing.Color.Maroon
        Me.lbldepartament.Location = New System.Drawing.Point(128, 26)
        Me.lbldepartament.Name = "lbldepartament"
        Me.lbldepartament.Size = New System.Drawing.Size(248, 26)
        Me.lbldepartament.TabIndex = 7
        Me.lbldepartament.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label35.ForeColor = System.Drawing.Color.DimGray
        Me.Label35.Location = New System.Drawing.Point(382, 26)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(81, 26)
        Me.Label35.TabIndex = 109
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblivatipo
        '
        Me.lblivatipo.BackColor = System.Drawing.Color.Transparent
        Me.lblivatipo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblivatipo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblivatipo.ForeColor = System.Drawing.Color.Maroon
        Me.lblivatipo.Location = New System.Drawing.Point(469, 26)
        Me.lblivatipo.Name = "lblivatipo"
        Me.lblivatipo.Size = New System.Drawing.Size(101, 26)
        Me.lblivatipo.TabIndex = 10
        Me.lblivatipo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblrestringir
        '
        Me.lblrestringir.AutoSize = True
        Me.TableLayoutPanel7.SetColumnSpan(Me.lblrestringir, 2)
        Me.lblrestringir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblrestringir.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrestringir.ForeColor = System.Drawing.Color.Red
        Me.lblrestringir.Location = New System.Drawing.Point(382, 104)
        Me.lblrestringir.Name = "lblrestringir"
        Me.lblrestringir.Size = New System.Drawing.Size(188, 30)
        Me.lblrestringir.TabIndex = 295
        Me.lblrestringir.Text = "Pulse Enter....."
        Me.lblrestringir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tblTotals
        '
        Me.tblTotals.ColumnCount = 1
        Me.tblTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblTotals.Controls.Add(Me.Button3, 0, 0)
        Me.tblTotals.Controls.Add(Me.TableLayoutPanel10, 0, 1)
        Me.tblTotals.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.tblTotals.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblTotals.Location = New System.Drawing.Point(3, 404)
        Me.tblTotals.Name = "tblTotals"
        Me.tblTotals.RowCount = 3
        Me.tblTotals.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 11.0!))
        Me.tblTotals.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblTotals.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tblTotals.Size = New System.Drawing.Size(866, 91)
        Me.tblTotals.TabIndex = 302
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Location = New System.Drawing.Point(3, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(860, 5)
        Me.Button3.TabIndex = 0
        Me.Button3.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 2
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.45454!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 54.54546!))
        Me.TableLayoutPanel10.Controls.Add(Me.lblItems, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.LbltotalventaClon, 1, 0)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(3, 14)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(860, 24)
        Me.TableLayoutPanel10.TabIndex = 1
        '
        'lblItems
        '
        Me.lblItems.BackColor = System.Drawing.Color.Transparent
        Me.lblItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblItems.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblItems.Location = New System.Drawing.Point(3, 0)
        Me.lblItems.Name = "lblItems"
        Me.lblItems.Size = New System.Drawing.Size(384, 24)
        Me.lblItems.TabIndex = 3
        Me.lblItems.Text = "3 Items - 422 Productos"
        Me.lblItems.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbltotalventaClon
        '
        Me.LbltotalventaClon.BackColor = System.Drawing.Color.Transparent
        Me.LbltotalventaClon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbltotalventaClon.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.LbltotalventaClon.Location = New System.Drawing.Point(393, 0)
        Me.LbltotalventaClon.Name = "LbltotalventaClon"
        Me.LbltotalventaClon.Size = New System.Drawing.Size(464, 24)
        Me.LbltotalventaClon.TabIndex = 2
        Me.LbltotalventaClon.Text = "Total Bs. 5.500,36 - USD$ 15.45"
        Me.LbltotalventaClon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 8
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label25, 7, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbltasa, 7, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblrecarga, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label28, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblimpuestos, 5, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.LinkLabel1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label8, 5, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label27, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label10, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbldesc, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblprecioiva, 4, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lbliva, 3, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label14, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.LBLSUBtotal, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label4, 6, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbldespro, 6, 1)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 44)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(860, 44)
        Me.TableLayoutPanel4.TabIndex = 2
        '
        'tpl1
        '
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtObservaciones)
        Me.Panel2.Controls.Add(Me.LblPrecioOriginal)
        Me.Panel2.Controls.Add(Me.lblvendId)
        Me.Panel2.Controls.Add(Me.lblprr)
        Me.Panel2.Controls.Add(Me.lbltipe1)
        Me.Panel2.Controls.Add(Me.lbldpor)
        Me.Panel2.Controls.Add(Me.Lbltotalventa)
        Me.Panel2.Controls.Add(Me.LblVendeSinex)
        Me.Panel2.Controls.Add(Me.lbltotcosto)
        Me.Panel2.Controls.Add(Me.lblespecie)
        Me.Panel2.Controls.Add(Me.lblgrados)
        Me.Panel2.Controls.Add(Me.lbllitros)
        Me.Panel2.Controls.Add(Me.lblb4)
        Me.Panel2.Controls.Add(Me.lbli3)
        Me.Panel2.Controls.Add(Me.lbltotalarticulos)
        Me.Panel2.Controls.Add(Me.lbli1)
        Me.Panel2.Controls.Add(Me.lbli2)
        Me.Panel2.Controls.Add(Me.lblrenglon)
        Me.Panel2.Controls.Add(Me.lblex)
        Me.Panel2.Controls.Add(Me.lblb3)
        Me.Panel2.Controls.Add(Me.lblb2)
        Me.Panel2.Controls.Add(Me.lblb1)
        Me.Panel2.Controls.Add(Me.lblotracambia)
        Me.Panel2.Controls.Add(Me.lblmsellerint)
        Me.Panel2.Controls.Add(Me.lblmultiseller)
        Me.Panel2.Controls.Add(Me.lblcolores)
        Me.Panel2.Controls.Add(Me.lblutcode)
        Me.Panel2.Controls.Add(Me.lblqtyempaque)
        Me.Panel2.Controls.Add(Me.lblelcolor)
        Me.Panel2.Controls.Add(Me.lbllatalla)
        Me.Panel2.Controls.Add(Me.lblfechalote)
        Me.Panel2.Controls.Add(Me.lblnlote)
        Me.Panel2.Controls.Add(Me.lbltallas)
        Me.Panel2.Controls.Add(Me.lbllote)
        Me.Panel2.Controls.Add(Me.lblgarantia)
        Me.Panel2.Controls.Add(Me.lblivaret)
        Me.Panel2.Controls.Add(Me.lblislr)
        Me.Panel2.Controls.Add(Me.lblmodelo)
        Me.Panel2.Controls.Add(Me.lblubica)
        Me.Panel2.Controls.Add(Me.lblcostos)
        Me.Panel2.Controls.Add(Me.lblfind9)
        Me.Panel2.Controls.Add(Me.lblsearch)
        Me.Panel2.Controls.Add(Me.lblfind8)
        Me.Panel2.Controls.Add(Me.lblcom_prod)
        Me.Panel2.Controls.Add(Me.lbldcto_prod)
        Me.Panel2.Controls.Add(Me.lblseriales)
        Me.Panel2.Controls.Add(Me.lblextrax)
        Me.Panel2.Controls.Add(Me.lblmaxrestinge)
        Me.Panel2.Controls.Add(Me.lblrestinge)
        Me.Panel2.Controls.Add(Me.lblden)
        Me.Panel2.Location = New System.Drawing.Point(399, 367)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(335, 141)
        Me.Panel2.TabIndex = 219
        Me.Panel2.Visible = False
        '
        'txtObservaciones
        '
        Me.txtObservaciones.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtObservaciones.Location = New System.Drawing.Point(102, 115)
        Me.txtObservaciones.MaxLength = 255
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Size = New System.Drawing.Size(58, 23)
        Me.txtObservaciones.TabIndex = 220
        '
        'LblPrecioOriginal
        '
        Me.LblPrecioOriginal.AutoSize = True
        Me.LblPrecioOriginal.BackColor = System.Drawing.Color.Yellow
        Me.LblPrecioOriginal.Location = New System.Drawing.Point(182, 64)
        Me.LblPrecioOriginal.Name = "LblPrecioOriginal"
        Me.LblPrecioOriginal.Size = New System.Drawing.Size(13, 13)
        Me.LblPrecioOriginal.TabIndex = 302
        Me.LblPrecioOriginal.Text = "0"
        Me.LblPrecioOriginal.Visible = False
        '
        'lblprr
        '
        Me.lblprr.AutoSize = True
        Me.lblprr.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprr.ForeColor = System.Drawing.Color.Gray
        Me.lblprr.Location = New System.Drawing.Point(165, 88)
        Me.lblprr.Name = "lblprr"
        Me.lblprr.Size = New System.Drawing.Size(14, 15)
        Me.lblprr.TabIndex = 164
        Me.lblprr.Text = "0"
        '
        'lbltipe1
        '
        Me.lbltipe1.BackColor = System.Drawing.Color.DimGray
        Me.lbltipe1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltipe1.ForeColor = System.Drawing.Color.White
        Me.lbltipe1.Location = New System.Drawing.Point(229, 56)
        Me.lbltipe1.Name = "lbltipe1"
        Me.lbltipe1.Size = New System.Drawing.Size(21, 17)
        Me.lbltipe1.TabIndex = 301
        Me.lbltipe1.Text = "Productos"
        '
        'lbldpor
        '
        Me.lbldpor.AutoSize = True
        Me.lbldpor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldpor.ForeColor = System.Drawing.Color.Gray
        Me.lbldpor.Location = New System.Drawing.Point(179, 88)
        Me.lbldpor.Name = "lbldpor"
        Me.lbldpor.Size = New System.Drawing.Size(14, 15)
        Me.lbldpor.TabIndex = 163
        Me.lbldpor.Text = "0"
        '
        'Lbltotalventa
        '
        Me.Lbltotalventa.BackColor = System.Drawing.Color.Transparent
        Me.Lbltotalventa.Font = New System.Drawing.Font("Segoe UI", 16.0!, System.Drawing.FontStyle.Bold)
        Me.Lbltotalventa.ForeColor = System.Drawing.Color.Maroon
        Me.Lbltotalventa.Location = New System.Drawing.Point(279, 56)
        Me.Lbltotalventa.Name = "Lbltotalventa"
        Me.Lbltotalventa.Size = New System.Drawing.Size(19, 30)
        Me.Lbltotalventa.TabIndex = 0
        Me.Lbltotalventa.Text = "0"
        Me.Lbltotalventa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblVendeSinex
        '
        Me.LblVendeSinex.AutoSize = True
        Me.LblVendeSinex.BackColor = System.Drawing.Color.Yellow
        Me.LblVendeSinex.Location = New System.Drawing.Point(161, 64)
        Me.LblVendeSinex.Name = "LblVendeSinex"
        Me.LblVendeSinex.Size = New System.Drawing.Size(13, 13)
        Me.LblVendeSinex.TabIndex = 162
        Me.LblVendeSinex.Text = "0"
        Me.LblVendeSinex.Visible = False
        '
        'lbltotcosto
        '
        Me.lbltotcosto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltotcosto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotcosto.ForeColor = System.Drawing.Color.Navy
        Me.lbltotcosto.Location = New System.Drawing.Point(208, 120)
        Me.lbltotcosto.Name = "lbltotcosto"
        Me.lbltotcosto.Size = New System.Drawing.Size(31, 21)
        Me.lbltotcosto.TabIndex = 161
        Me.lbltotcosto.Text = "0"
        Me.lbltotcosto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotcosto.Visible = False
        '
        'lblespecie
        '
        Me.lblespecie.BackColor = System.Drawing.Color.Yellow
        Me.lblespecie.Location = New System.Drawing.Point(185, 122)
        Me.lblespecie.Name = "lblespecie"
        Me.lblespecie.Size = New System.Drawing.Size(13, 13)
        Me.lblespecie.TabIndex = 160
        Me.lblespecie.Visible = False
        '
        'lblgrados
        '
        Me.lblgrados.AutoSize = True
        Me.lblgrados.BackColor = System.Drawing.Color.Yellow
        Me.lblgrados.Location = New System.Drawing.Point(166, 122)
        Me.lblgrados.Name = "lblgrados"
        Me.lblgrados.Size = New System.Drawing.Size(13, 13)
        Me.lblgrados.TabIndex = 159
        Me.lblgrados.Text = "0"
        Me.lblgrados.Visible = False
        '
        'lbllitros
        '
        Me.lbllitros.AutoSize = True
        Me.lbllitros.BackColor = System.Drawing.Color.Yellow
        Me.lbllitros.Location = New System.Drawing.Point(147, 122)
        Me.lbllitros.Name = "lbllitros"
        Me.lbllitros.Size = New System.Drawing.Size(13, 13)
        Me.lbllitros.TabIndex = 158
        Me.lbllitros.Text = "0"
        Me.lbllitros.Visible = False
        '
        'lblb4
        '
        Me.lblb4.AutoSize = True
        Me.lblb4.BackColor = System.Drawing.Color.Maroon
        Me.lblb4.Location = New System.Drawing.Point(60, 109)
        Me.lblb4.Name = "lblb4"
        Me.lblb4.Size = New System.Drawing.Size(13, 13)
        Me.lblb4.TabIndex = 156
        Me.lblb4.Text = "0"
        Me.lblb4.Visible = False
        '
        'lbli3
        '
        Me.lbli3.AutoSize = True
        Me.lbli3.BackColor = System.Drawing.Color.Yellow
        Me.lbli3.Location = New System.Drawing.Point(45, 123)
        Me.lbli3.Name = "lbli3"
        Me.lbli3.Size = New System.Drawing.Size(13, 13)
        Me.lbli3.TabIndex = 154
        Me.lbli3.Text = "0"
        Me.lbli3.Visible = False
        '
        'lbli1
        '
        Me.lbli1.AutoSize = True
        Me.lbli1.BackColor = System.Drawing.Color.Yellow
        Me.lbli1.Location = New System.Drawing.Point(11, 123)
        Me.lbli1.Name = "lbli1"
        Me.lbli1.Size = New System.Drawing.Size(13, 13)
        Me.lbli1.TabIndex = 152
        Me.lbli1.Text = "0"
        Me.lbli1.Visible = False
        '
        'lbli2
        '
        Me.lbli2.AutoSize = True
        Me.lbli2.BackColor = System.Drawing.Color.Yellow
        Me.lbli2.Location = New System.Drawing.Point(29, 122)
        Me.lbli2.Name = "lbli2"
        Me.lbli2.Size = New System.Drawing.Size(13, 13)
        Me.lbli2.TabIndex = 153
        Me.lbli2.Text = "0"
        Me.lbli2.Visible = False
        '
        'lblex
        '
        Me.lblex.AutoSize = True
        Me.lblex.BackColor = System.Drawing.Color.Maroon
        Me.lblex.Location = New System.Drawing.Point(79, 109)
        Me.lblex.Name = "lblex"
        Me.lblex.Size = New System.Drawing.Size(13, 13)
        Me.lblex.TabIndex = 151
        Me.lblex.Text = "0"
        Me.lblex.Visible = False
        '
        'lblb3
        '
        Me.lblb3.AutoSize = True
        Me.lblb3.BackColor = System.Drawing.Color.Maroon
        Me.lblb3.Location = New System.Drawing.Point(45, 108)
        Me.lblb3.Name = "lblb3"
        Me.lblb3.Size = New System.Drawing.Size(13, 13)
        Me.lblb3.TabIndex = 150
        Me.lblb3.Text = "0"
        Me.lblb3.Visible = False
        '
        'lblb2
        '
        Me.lblb2.AutoSize = True
        Me.lblb2.BackColor = System.Drawing.Color.Maroon
        Me.lblb2.Location = New System.Drawing.Point(29, 108)
        Me.lblb2.Name = "lblb2"
        Me.lblb2.Size = New System.Drawing.Size(13, 13)
        Me.lblb2.TabIndex = 149
        Me.lblb2.Text = "0"
        Me.lblb2.Visible = False
        '
        'lblb1
        '
        Me.lblb1.AutoSize = True
        Me.lblb1.BackColor = System.Drawing.Color.Maroon
        Me.lblb1.Location = New System.Drawing.Point(11, 108)
        Me.lblb1.Name = "lblb1"
        Me.lblb1.Size = New System.Drawing.Size(13, 13)
        Me.lblb1.TabIndex = 148
        Me.lblb1.Text = "0"
        Me.lblb1.Visible = False
        '
        'lblotracambia
        '
        Me.lblotracambia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblotracambia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblotracambia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblotracambia.Location = New System.Drawing.Point(294, 61)
        Me.lblotracambia.Name = "lblotracambia"
        Me.lblotracambia.Size = New System.Drawing.Size(35, 22)
        Me.lblotracambia.TabIndex = 146
        Me.lblotracambia.Text = "0"
        Me.lblotracambia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblmsellerint
        '
        Me.lblmsellerint.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblmsellerint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmsellerint.Location = New System.Drawing.Point(279, 92)
        Me.lblmsellerint.Name = "lblmsellerint"
        Me.lblmsellerint.Size = New System.Drawing.Size(29, 22)
        Me.lblmsellerint.TabIndex = 145
        Me.lblmsellerint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblmsellerint.Visible = False
        '
        'lblmultiseller
        '
        Me.lblmultiseller.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblmultiseller.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmultiseller.Location = New System.Drawing.Point(249, 92)
        Me.lblmultiseller.Name = "lblmultiseller"
        Me.lblmultiseller.Size = New System.Drawing.Size(29, 22)
        Me.lblmultiseller.TabIndex = 144
        Me.lblmultiseller.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblmultiseller.Visible = False
        '
        'lblcolores
        '
        Me.lblcolores.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lblcolores.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcolores.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolores.Location = New System.Drawing.Point(48, 86)
        Me.lblcolores.Name = "lblcolores"
        Me.lblcolores.Size = New System.Drawing.Size(31, 22)
        Me.lblcolores.TabIndex = 143
        Me.lblcolores.Text = "0"
        Me.lblcolores.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcolores.Visible = False
        '
        'lblutcode
        '
        Me.lblutcode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblutcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblutcode.Location = New System.Drawing.Point(194, 61)
        Me.lblutcode.Name = "lblutcode"
        Me.lblutcode.Size = New System.Drawing.Size(29, 22)
        Me.lblutcode.TabIndex = 140
        Me.lblutcode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblutcode.Visible = False
        '
        'lblqtyempaque
        '
        Me.lblqtyempaque.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblqtyempaque.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblqtyempaque.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblqtyempaque.Location = New System.Drawing.Point(115, 61)
        Me.lblqtyempaque.Name = "lblqtyempaque"
        Me.lblqtyempaque.Size = New System.Drawing.Size(35, 22)
        Me.lblqtyempaque.TabIndex = 139
        Me.lblqtyempaque.Text = "0"
        Me.lblqtyempaque.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblelcolor
        '
        Me.lblelcolor.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lblelcolor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblelcolor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblelcolor.Location = New System.Drawing.Point(121, 86)
        Me.lblelcolor.Name = "lblelcolor"
        Me.lblelcolor.Size = New System.Drawing.Size(31, 22)
        Me.lblelcolor.TabIndex = 138
        Me.lblelcolor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblelcolor.Visible = False
        '
        'lbllatalla
        '
        Me.lbllatalla.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lbllatalla.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbllatalla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllatalla.Location = New System.Drawing.Point(84, 86)
        Me.lbllatalla.Name = "lbllatalla"
        Me.lbllatalla.Size = New System.Drawing.Size(31, 22)
        Me.lbllatalla.TabIndex = 137
        Me.lbllatalla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbllatalla.Visible = False
        '
        'lblfechalote
        '
        Me.lblfechalote.BackColor = System.Drawing.Color.Yellow
        Me.lblfechalote.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblfechalote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfechalote.Location = New System.Drawing.Point(84, 61)
        Me.lblfechalote.Name = "lblfechalote"
        Me.lblfechalote.Size = New System.Drawing.Size(31, 22)
        Me.lblfechalote.TabIndex = 136
        Me.lblfechalote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblfechalote.Visible = False
        '
        'lblnlote
        '
        Me.lblnlote.BackColor = System.Drawing.Color.Yellow
        Me.lblnlote.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblnlote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnlote.Location = New System.Drawing.Point(47, 61)
        Me.lblnlote.Name = "lblnlote"
        Me.lblnlote.Size = New System.Drawing.Size(31, 22)
        Me.lblnlote.TabIndex = 135
        Me.lblnlote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblnlote.Visible = False
        '
        'lbltallas
        '
        Me.lbltallas.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lbltallas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltallas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltallas.Location = New System.Drawing.Point(10, 83)
        Me.lbltallas.Name = "lbltallas"
        Me.lbltallas.Size = New System.Drawing.Size(31, 22)
        Me.lbltallas.TabIndex = 134
        Me.lbltallas.Text = "0"
        Me.lbltallas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltallas.Visible = False
        '
        'lbllote
        '
        Me.lbllote.BackColor = System.Drawing.Color.Yellow
        Me.lbllote.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbllote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllote.Location = New System.Drawing.Point(11, 61)
        Me.lbllote.Name = "lbllote"
        Me.lbllote.Size = New System.Drawing.Size(31, 22)
        Me.lbllote.TabIndex = 133
        Me.lbllote.Text = "0"
        Me.lbllote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbllote.Visible = False
        '
        'lblgarantia
        '
        Me.lblgarantia.BackColor = System.Drawing.Color.White
        Me.lblgarantia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblgarantia.Location = New System.Drawing.Point(44, 8)
        Me.lblgarantia.Name = "lblgarantia"
        Me.lblgarantia.Size = New System.Drawing.Size(30, 24)
        Me.lblgarantia.TabIndex = 125
        Me.lblgarantia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblgarantia.Visible = False
        '
        'lblivaret
        '
        Me.lblivaret.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblivaret.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblivaret.ForeColor = System.Drawing.Color.Navy
        Me.lblivaret.Location = New System.Drawing.Point(283, 8)
        Me.lblivaret.Name = "lblivaret"
        Me.lblivaret.Size = New System.Drawing.Size(49, 19)
        Me.lblivaret.TabIndex = 124
        Me.lblivaret.Text = "0"
        Me.lblivaret.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblislr
        '
        Me.lblislr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblislr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblislr.ForeColor = System.Drawing.Color.Navy
        Me.lblislr.Location = New System.Drawing.Point(283, 32)
        Me.lblislr.Name = "lblislr"
        Me.lblislr.Size = New System.Drawing.Size(49, 19)
        Me.lblislr.TabIndex = 123
        Me.lblislr.Text = "0"
        Me.lblislr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblmodelo
        '
        Me.lblmodelo.AutoSize = True
        Me.lblmodelo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmodelo.Location = New System.Drawing.Point(185, 42)
        Me.lblmodelo.Name = "lblmodelo"
        Me.lblmodelo.Size = New System.Drawing.Size(45, 17)
        Me.lblmodelo.TabIndex = 44
        Me.lblmodelo.Text = "Tipo 1"
        Me.lblmodelo.Visible = False
        '
        'lblubica
        '
        Me.lblubica.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblubica.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblubica.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblubica.Location = New System.Drawing.Point(115, 39)
        Me.lblubica.Name = "lblubica"
        Me.lblubica.Size = New System.Drawing.Size(31, 22)
        Me.lblubica.TabIndex = 120
        Me.lblubica.Text = "0"
        Me.lblubica.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblubica.Visible = False
        '
        'lblcostos
        '
        Me.lblcostos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcostos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostos.Location = New System.Drawing.Point(152, 39)
        Me.lblcostos.Name = "lblcostos"
        Me.lblcostos.Size = New System.Drawing.Size(20, 22)
        Me.lblcostos.TabIndex = 37
        Me.lblcostos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblcostos.Visible = False
        '
        'lblfind9
        '
        Me.lblfind9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblfind9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfind9.Location = New System.Drawing.Point(113, 8)
        Me.lblfind9.Name = "lblfind9"
        Me.lblfind9.Size = New System.Drawing.Size(29, 22)
        Me.lblfind9.TabIndex = 39
        Me.lblfind9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblfind9.Visible = False
        '
        'lblsearch
        '
        Me.lblsearch.AutoSize = True
        Me.lblsearch.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsearch.ForeColor = System.Drawing.Color.Red
        Me.lblsearch.Location = New System.Drawing.Point(217, 30)
        Me.lblsearch.Name = "lblsearch"
        Me.lblsearch.Size = New System.Drawing.Size(54, 17)
        Me.lblsearch.TabIndex = 41
        Me.lblsearch.Text = "Código:"
        Me.lblsearch.Visible = False
        '
        'lblfind8
        '
        Me.lblfind8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblfind8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfind8.Location = New System.Drawing.Point(80, 8)
        Me.lblfind8.Name = "lblfind8"
        Me.lblfind8.Size = New System.Drawing.Size(26, 22)
        Me.lblfind8.TabIndex = 38
        Me.lblfind8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblfind8.Visible = False
        '
        'lblcom_prod
        '
        Me.lblcom_prod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblcom_prod.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcom_prod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcom_prod.Location = New System.Drawing.Point(81, 39)
        Me.lblcom_prod.Name = "lblcom_prod"
        Me.lblcom_prod.Size = New System.Drawing.Size(31, 22)
        Me.lblcom_prod.TabIndex = 109
        Me.lblcom_prod.Text = "0"
        Me.lblcom_prod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcom_prod.Visible = False
        '
        'lbldcto_prod
        '
        Me.lbldcto_prod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbldcto_prod.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldcto_prod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldcto_prod.Location = New System.Drawing.Point(48, 39)
        Me.lbldcto_prod.Name = "lbldcto_prod"
        Me.lbldcto_prod.Size = New System.Drawing.Size(31, 22)
        Me.lbldcto_prod.TabIndex = 108
        Me.lbldcto_prod.Text = "0"
        Me.lbldcto_prod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbldcto_prod.Visible = False
        '
        'lblseriales
        '
        Me.lblseriales.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblseriales.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblseriales.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblseriales.Location = New System.Drawing.Point(11, 39)
        Me.lblseriales.Name = "lblseriales"
        Me.lblseriales.Size = New System.Drawing.Size(31, 22)
        Me.lblseriales.TabIndex = 107
        Me.lblseriales.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblseriales.Visible = False
        '
        'lblextrax
        '
        Me.lblextrax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblextrax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblextrax.Location = New System.Drawing.Point(11, 8)
        Me.lblextrax.Name = "lblextrax"
        Me.lblextrax.Size = New System.Drawing.Size(31, 22)
        Me.lblextrax.TabIndex = 20
        Me.lblextrax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblextrax.Visible = False
        '
        'lblmaxrestinge
        '
        Me.lblmaxrestinge.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblmaxrestinge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmaxrestinge.Location = New System.Drawing.Point(217, 8)
        Me.lblmaxrestinge.Name = "lblmaxrestinge"
        Me.lblmaxrestinge.Size = New System.Drawing.Size(29, 22)
        Me.lblmaxrestinge.TabIndex = 106
        Me.lblmaxrestinge.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblmaxrestinge.Visible = False
        '
        'lblrestinge
        '
        Me.lblrestinge.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblrestinge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrestinge.Location = New System.Drawing.Point(182, 8)
        Me.lblrestinge.Name = "lblrestinge"
        Me.lblrestinge.Size = New System.Drawing.Size(29, 22)
        Me.lblrestinge.TabIndex = 105
        Me.lblrestinge.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblrestinge.Visible = False
        '
        'lblden
        '
        Me.lblden.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblden.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblden.Location = New System.Drawing.Point(147, 8)
        Me.lblden.Name = "lblden"
        Me.lblden.Size = New System.Drawing.Size(29, 22)
        Me.lblden.TabIndex = 38
        Me.lblden.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblden.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(400, 125)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(166, 27)
        Me.Label2.TabIndex = 474
        Me.Label2.Text = "Condición de Pago"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Presupuestos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(872, 561)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.tblppal)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Presupuestos"
        Me.Text = "Presupuestos"
        Me.mc1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.DBItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tblppal.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        CType(Me.pbpicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tblTotals.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
