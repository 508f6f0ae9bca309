Partial Class PlantilladoSmart
     Inherits System.Windows.Forms.Form

     'NOTE: The following procedure is required by the Windows Form Designer
     'It can be modified using the Windows Form Designer.  
     'Do not modify it using the code editor.
     <System.Diagnostics.DebuggerStepThrough()>
     Private Sub InitializeComponent()
          Me.components = New System.ComponentModel.Container()
          Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PlantilladoSmart))
          Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
          Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
          Me.MarcarTodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
          Me.DesmarcarTodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
          Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
          Me.MoverTodosHastaAbajoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
          Me.VerTodosHaciaArribaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
          Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
          Me.MoverTodosUnPoquitoHaciaAbajoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
          Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
          Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
          Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripSeparator()
          Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
          Me.lbltipo = New System.Windows.Forms.ToolStripLabel()
          Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
          Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
          Me.lblmodel = New System.Windows.Forms.ToolStripLabel()
          Me.TlAlmacena = New System.Windows.Forms.ToolStripButton()
          Me.lblInforma = New System.Windows.Forms.ToolStripLabel()
          Me.tlExport = New System.Windows.Forms.ToolStripButton()
          Me.TlIMportar = New System.Windows.Forms.ToolStripButton()
          Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
          Me.tlCyadrc = New System.Windows.Forms.ToolStripSplitButton()
          Me.ImprimirConCuadriculaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
          Me.ImprmirOriginalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
          Me.lblStyle = New System.Windows.Forms.ToolStripLabel()
          Me.TlSeePreview = New System.Windows.Forms.ToolStripButton()
          Me.TlPrint = New System.Windows.Forms.ToolStripButton()
          Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
          Me.lblCoordenadas = New System.Windows.Forms.ToolStripLabel()
          Me.lblNameObjeto = New System.Windows.Forms.ToolStripLabel()
          Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
          Me.mnufile = New System.Windows.Forms.ToolStripMenuItem()
          Me.RestaurarPorDefectoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
          Me.mnuexit = New System.Windows.Forms.ToolStripMenuItem()
          Me.TabControl1 = New System.Windows.Forms.TabControl()
          Me.TabPage1 = New System.Windows.Forms.TabPage()
          Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
          Me.TbHeaders = New System.Windows.Forms.TableLayoutPanel()
          Me.Label9 = New System.Windows.Forms.Label()
          Me.Label8 = New System.Windows.Forms.Label()
          Me.chkTituloPrincipal = New System.Windows.Forms.CheckBox()
          Me.txtprefijo = New System.Windows.Forms.TextBox()
          Me.chkprefijo = New System.Windows.Forms.CheckBox()
          Me.chkDigitosNumberDoc = New System.Windows.Forms.CheckBox()
          Me.nuDiditosNUmberDoc = New System.Windows.Forms.NumericUpDown()
          Me.chkrecuadros = New System.Windows.Forms.CheckBox()
          Me.Label1 = New System.Windows.Forms.Label()
          Me.nuEncabezadoSize = New System.Windows.Forms.NumericUpDown()
          Me.chkGnericWord = New System.Windows.Forms.CheckBox()
          Me.txtCodeCustomer = New System.Windows.Forms.TextBox()
          Me.txtCodeEmterprise = New System.Windows.Forms.TextBox()
          Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
          Me.Label6 = New System.Windows.Forms.Label()
          Me.Label4 = New System.Windows.Forms.Label()
          Me.PHeaders = New System.Windows.Forms.Panel()
          Me.chkPlanillaImportShow = New System.Windows.Forms.CheckBox()
          Me.chkPlanillaImport = New System.Windows.Forms.CheckBox()
          Me.chkDetallesCondicionShow = New System.Windows.Forms.CheckBox()
          Me.chkFechaEmiteShow = New System.Windows.Forms.CheckBox()
          Me.chkFechaEmite = New System.Windows.Forms.CheckBox()
          Me.chkCodeEmpresaShow = New System.Windows.Forms.CheckBox()
          Me.chkCodeEmpresa = New System.Windows.Forms.CheckBox()
          Me.chkCodeCustomerShow = New System.Windows.Forms.CheckBox()
          Me.chkCodeCustomer = New System.Windows.Forms.CheckBox()
          Me.chkCondicionShow = New System.Windows.Forms.CheckBox()
          Me.chkCondicion = New System.Windows.Forms.CheckBox()
          Me.chkInicioItems = New System.Windows.Forms.CheckBox()
          Me.chkOrdenCompraShow = New System.Windows.Forms.CheckBox()
          Me.chkOrdenCompra = New System.Windows.Forms.CheckBox()
          Me.chkValorCifShow = New System.Windows.Forms.CheckBox()
          Me.chkValorCif = New System.Windows.Forms.CheckBox()
          Me.chkPesoTotalShow = New System.Windows.Forms.CheckBox()
          Me.chkPesoTotal = New System.Windows.Forms.CheckBox()
          Me.chkContenidoShow = New System.Windows.Forms.CheckBox()
          Me.chkContenido = New System.Windows.Forms.CheckBox()
          Me.chkremiteShow = New System.Windows.Forms.CheckBox()
          Me.chkRemite = New System.Windows.Forms.CheckBox()
          Me.chkPuertoArribedShow = New System.Windows.Forms.CheckBox()
          Me.chkPuertoArribed = New System.Windows.Forms.CheckBox()
          Me.chkFechaArribedShow = New System.Windows.Forms.CheckBox()
          Me.chkFechaArribed = New System.Windows.Forms.CheckBox()
          Me.chkGuiaShow = New System.Windows.Forms.CheckBox()
          Me.chkGuia = New System.Windows.Forms.CheckBox()
          Me.chkEmailShow = New System.Windows.Forms.CheckBox()
          Me.chkEmail = New System.Windows.Forms.CheckBox()
          Me.ChkBultosShow = New System.Windows.Forms.CheckBox()
          Me.chkTransporteShow = New System.Windows.Forms.CheckBox()
          Me.ChkSerieShow = New System.Windows.Forms.CheckBox()
          Me.ChkNroDocShow = New System.Windows.Forms.CheckBox()
          Me.ChkBultos = New System.Windows.Forms.CheckBox()
          Me.ChkNroPedidoShow = New System.Windows.Forms.CheckBox()
          Me.chkVendedoresShow = New System.Windows.Forms.CheckBox()
          Me.chkDirShow = New System.Windows.Forms.CheckBox()
          Me.chkDir = New System.Windows.Forms.CheckBox()
          Me.chkTelefShow = New System.Windows.Forms.CheckBox()
          Me.chkTelel = New System.Windows.Forms.CheckBox()
          Me.chkRifShow = New System.Windows.Forms.CheckBox()
          Me.chkRif = New System.Windows.Forms.CheckBox()
          Me.chkClienteShow = New System.Windows.Forms.CheckBox()
          Me.chkCliente = New System.Windows.Forms.CheckBox()
          Me.ChkSerie = New System.Windows.Forms.CheckBox()
          Me.ChkTransporte = New System.Windows.Forms.CheckBox()
          Me.ChkNroDoc = New System.Windows.Forms.CheckBox()
          Me.chkVendedores = New System.Windows.Forms.CheckBox()
          Me.ChkNroPedido = New System.Windows.Forms.CheckBox()
          Me.TabPage2 = New System.Windows.Forms.TabPage()
          Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
          Me.TbItems = New System.Windows.Forms.TableLayoutPanel()
          Me.chkTituloItems = New System.Windows.Forms.CheckBox()
          Me.chktipouni = New System.Windows.Forms.CheckBox()
          Me.Label16 = New System.Windows.Forms.Label()
          Me.nuItemsMaximos = New System.Windows.Forms.NumericUpDown()
          Me.nuItemLetra = New System.Windows.Forms.NumericUpDown()
          Me.Label7 = New System.Windows.Forms.Label()
          Me.chklotes = New System.Windows.Forms.CheckBox()
          Me.ChkDescribeAmplia = New System.Windows.Forms.CheckBox()
          Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
          Me.Label10 = New System.Windows.Forms.Label()
          Me.PItems = New System.Windows.Forms.Panel()
          Me.chkPiezasItem = New System.Windows.Forms.CheckBox()
          Me.chkTaxItem = New System.Windows.Forms.CheckBox()
          Me.chkSubTotalItem = New System.Windows.Forms.CheckBox()
          Me.chkDescPriceAjustItem = New System.Windows.Forms.CheckBox()
          Me.chkPriceUnitItem = New System.Windows.Forms.CheckBox()
          Me.chkGarantItem = New System.Windows.Forms.CheckBox()
          Me.chkDescribeItem = New System.Windows.Forms.CheckBox()
          Me.chkCodigoItem = New System.Windows.Forms.CheckBox()
          Me.chkCantidadItem = New System.Windows.Forms.CheckBox()
          Me.TabPage3 = New System.Windows.Forms.TabPage()
          Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
          Me.TbFinals = New System.Windows.Forms.TableLayoutPanel()
          Me.Label3 = New System.Windows.Forms.Label()
          Me.nuLetrasDetalles = New System.Windows.Forms.NumericUpDown()
          Me.Label2 = New System.Windows.Forms.Label()
          Me.Label5 = New System.Windows.Forms.Label()
          Me.nuLetrasSubTotal = New System.Windows.Forms.NumericUpDown()
          Me.nuLetrasTotalaPagar = New System.Windows.Forms.NumericUpDown()
          Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
          Me.Label15 = New System.Windows.Forms.Label()
          Me.Pfinal = New System.Windows.Forms.Panel()
          Me.chkGastosReemb = New System.Windows.Forms.CheckBox()
          Me.chkTotalTShow = New System.Windows.Forms.CheckBox()
          Me.chkTotalT = New System.Windows.Forms.CheckBox()
          Me.chkImpuestoShowT4 = New System.Windows.Forms.CheckBox()
          Me.chkBi4T = New System.Windows.Forms.CheckBox()
          Me.chkBiPorcentT3 = New System.Windows.Forms.CheckBox()
          Me.chkImpuestoShowT3 = New System.Windows.Forms.CheckBox()
          Me.chkBi3T = New System.Windows.Forms.CheckBox()
          Me.chkBiPorcentT2 = New System.Windows.Forms.CheckBox()
          Me.chkImpuestoShowT2 = New System.Windows.Forms.CheckBox()
          Me.chkBi2T = New System.Windows.Forms.CheckBox()
          Me.chkBiPorcentT1 = New System.Windows.Forms.CheckBox()
          Me.chkImpuestoShowT1 = New System.Windows.Forms.CheckBox()
          Me.chkBi1T = New System.Windows.Forms.CheckBox()
          Me.ChkExentoTShow = New System.Windows.Forms.CheckBox()
          Me.chkExentoT = New System.Windows.Forms.CheckBox()
          Me.ChkRetISLR = New System.Windows.Forms.CheckBox()
          Me.ChkRetTax = New System.Windows.Forms.CheckBox()
          Me.chkImpuestoPercShow = New System.Windows.Forms.CheckBox()
          Me.chkBaseImp4 = New System.Windows.Forms.CheckBox()
          Me.chkBaseImpPorcent3 = New System.Windows.Forms.CheckBox()
          Me.chkImpuestoShow3 = New System.Windows.Forms.CheckBox()
          Me.chkBaseImp3 = New System.Windows.Forms.CheckBox()
          Me.chkBaseImpPorcent2 = New System.Windows.Forms.CheckBox()
          Me.chkImpuestoShow2 = New System.Windows.Forms.CheckBox()
          Me.chkBaseImp2 = New System.Windows.Forms.CheckBox()
          Me.chkGastosReembShow = New System.Windows.Forms.CheckBox()
          Me.chkVacio5 = New System.Windows.Forms.CheckBox()
          Me.chkVacio4 = New System.Windows.Forms.CheckBox()
          Me.chkVacio3 = New System.Windows.Forms.CheckBox()
          Me.chkPiezasShow = New System.Windows.Forms.CheckBox()
          Me.chkPiezas = New System.Windows.Forms.CheckBox()
          Me.ChkObservacionesShow = New System.Windows.Forms.CheckBox()
          Me.chkMsgextraOrdinaryShow = New System.Windows.Forms.CheckBox()
          Me.chkLeyendaTerceShow = New System.Windows.Forms.CheckBox()
          Me.chkTotalaPagarShow = New System.Windows.Forms.CheckBox()
          Me.chkTotalaPagar = New System.Windows.Forms.CheckBox()
          Me.chkIgetfporcent = New System.Windows.Forms.CheckBox()
          Me.chkIgtfShow = New System.Windows.Forms.CheckBox()
          Me.chkIgtf = New System.Windows.Forms.CheckBox()
          Me.chkOperacionesTotalShow = New System.Windows.Forms.CheckBox()
          Me.chkOperacionesTotal = New System.Windows.Forms.CheckBox()
          Me.chkBaseImpPorcent1 = New System.Windows.Forms.CheckBox()
          Me.chkImpuestoShow1 = New System.Windows.Forms.CheckBox()
          Me.chkBaseImp1 = New System.Windows.Forms.CheckBox()
          Me.chkExentoShow = New System.Windows.Forms.CheckBox()
          Me.chkExento = New System.Windows.Forms.CheckBox()
          Me.chkRecargoPorcent = New System.Windows.Forms.CheckBox()
          Me.ChkRecargoShow = New System.Windows.Forms.CheckBox()
          Me.chkRecargo = New System.Windows.Forms.CheckBox()
          Me.chkDctoPOrcent = New System.Windows.Forms.CheckBox()
          Me.chkDctoShow = New System.Windows.Forms.CheckBox()
          Me.chkDcto = New System.Windows.Forms.CheckBox()
          Me.chkTotalLetrasShow = New System.Windows.Forms.CheckBox()
          Me.chkSubTotalShow = New System.Windows.Forms.CheckBox()
          Me.chkLeyendaMonedaShow = New System.Windows.Forms.CheckBox()
          Me.chkLineafirmaShow = New System.Windows.Forms.CheckBox()
          Me.chkCodigoBarraShow = New System.Windows.Forms.CheckBox()
          Me.chkMediosShow = New System.Windows.Forms.CheckBox()
          Me.chkItemsShow = New System.Windows.Forms.CheckBox()
          Me.chkItems = New System.Windows.Forms.CheckBox()
          Me.chkSubTotal = New System.Windows.Forms.CheckBox()
          Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
          Me.ToolStrip1.SuspendLayout()
          Me.MainMenu1.SuspendLayout()
          Me.TabControl1.SuspendLayout()
          Me.TabPage1.SuspendLayout()
          Me.TableLayoutPanel1.SuspendLayout()
          Me.TbHeaders.SuspendLayout()
          CType(Me.nuDiditosNUmberDoc, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.nuEncabezadoSize, System.ComponentModel.ISupportInitialize).BeginInit()
          Me.TableLayoutPanel3.SuspendLayout()
          Me.PHeaders.SuspendLayout()
          Me.TabPage2.SuspendLayout()
          Me.TableLayoutPanel4.SuspendLayout()
          Me.TbItems.SuspendLayout()
          CType(Me.nuItemsMaximos, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.nuItemLetra, System.ComponentModel.ISupportInitialize).BeginInit()
          Me.TableLayoutPanel6.SuspendLayout()
          Me.PItems.SuspendLayout()
          Me.TabPage3.SuspendLayout()
          Me.TableLayoutPanel7.SuspendLayout()
          Me.TbFinals.SuspendLayout()
          CType(Me.nuLetrasDetalles, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.nuLetrasSubTotal, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.nuLetrasTotalaPagar, System.ComponentModel.ISupportInitialize).BeginInit()
          Me.TableLayoutPanel9.SuspendLayout()
          Me.Pfinal.SuspendLayout()
          Me.SuspendLayout()
          '
          'ToolStrip1
          '
          Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
          Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton2, Me.ToolStripSeparator1, Me.ToolStripDropDownButton1, Me.ToolStripLabel1, Me.lbltipo, Me.ToolStripSeparator6, Me.ToolStripLabel3, Me.lblmodel, Me.TlAlmacena, Me.lblInforma, Me.tlExport, Me.TlIMportar, Me.ToolStripSeparator2, Me.tlCyadrc, Me.lblStyle, Me.TlSeePreview, Me.TlPrint, Me.ToolStripSeparator3, Me.lblCoordenadas, Me.lblNameObjeto})
          Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
          Me.ToolStrip1.Name = "ToolStrip1"
          Me.ToolStrip1.Size = New System.Drawing.Size(884, 39)
          Me.ToolStrip1.TabIndex = 33
          Me.ToolStrip1.Text = "ToolStrip1"
          '
          'ToolStripDropDownButton2
          '
          Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
          Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MarcarTodosToolStripMenuItem, Me.DesmarcarTodosToolStripMenuItem, Me.ToolStripSeparator4, Me.MoverTodosHastaAbajoToolStripMenuItem, Me.VerTodosHaciaArribaToolStripMenuItem, Me.ToolStripSeparator5, Me.MoverTodosUnPoquitoHaciaAbajoToolStripMenuItem, Me.ToolStripMenuItem1})
          Me.ToolStripDropDownButton2.Image = My.Resources.Resources.updw
          Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
          Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
          Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(45, 36)
          Me.ToolStripDropDownButton2.Text = "Opciones de Configuración de Plantilla"
          '
          'MarcarTodosToolStripMenuItem
          '
          Me.MarcarTodosToolStripMenuItem.Name = "MarcarTodosToolStripMenuItem"
          Me.MarcarTodosToolStripMenuItem.Size = New System.Drawing.Size(295, 22)
          Me.MarcarTodosToolStripMenuItem.Text = "Marcar Todos"
          '
          'DesmarcarTodosToolStripMenuItem
          '
          Me.DesmarcarTodosToolStripMenuItem.Name = "DesmarcarTodosToolStripMenuItem"
          Me.DesmarcarTodosToolStripMenuItem.Size = New System.Drawing.Size(295, 22)
          Me.DesmarcarTodosToolStripMenuItem.Text = "Desmarcar Todos"
          '
          'ToolStripSeparator4
          '
          Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
          Me.ToolStripSeparator4.Size = New System.Drawing.Size(292, 6)
          '
          'MoverTodosHastaAbajoToolStripMenuItem
          '
          Me.MoverTodosHastaAbajoToolStripMenuItem.Name = "MoverTodosHastaAbajoToolStripMenuItem"
          Me.MoverTodosHastaAbajoToolStripMenuItem.Size = New System.Drawing.Size(295, 22)
          Me.MoverTodosHastaAbajoToolStripMenuItem.Text = "Mover Todos hacia Abajo"
          '
          'VerTodosHaciaArribaToolStripMenuItem
          '
          Me.VerTodosHaciaArribaToolStripMenuItem.Name = "VerTodosHaciaArribaToolStripMenuItem"
          Me.VerTodosHaciaArribaToolStripMenuItem.Size = New System.Drawing.Size(295, 22)
          Me.VerTodosHaciaArribaToolStripMenuItem.Text = "Mover todos hacia Arriba"
          '
          'ToolStripSeparator5
          '
          Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
          Me.ToolStripSeparator5.Size = New System.Drawing.Size(292, 6)
          '
          'MoverTodosUnPoquitoHaciaAbajoToolStripMenuItem
          '
          Me.MoverTodosUnPoquitoHaciaAbajoToolStripMenuItem.Name = "MoverTodosUnPoquitoHaciaAbajoToolStripMenuItem"
          Me.MoverTodosUnPoquitoHaciaAbajoToolStripMenuItem.Size = New System.Drawing.Size(295, 22)
          Me.MoverTodosUnPoquitoHaciaAbajoToolStripMenuItem.Text = "Mover Todos un Poquito hacia Abajo"
          '
          'ToolStripMenuItem1
          '
          Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
          Me.ToolStripMenuItem1.Size = New System.Drawing.Size(295, 22)
          Me.ToolStripMenuItem1.Text = "Mover Todos un Poquito hacia Arriba"
          '
          'ToolStripSeparator1
          '
          Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
          Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
          '
          'ToolStripDropDownButton1
          '
          Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
          Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(6, 39)
          '
          'ToolStripLabel1
          '
          Me.ToolStripLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
          Me.ToolStripLabel1.Name = "ToolStripLabel1"
          Me.ToolStripLabel1.Size = New System.Drawing.Size(31, 36)
          Me.ToolStripLabel1.Text = "Tipo"
          '
          'lbltipo
          '
          Me.lbltipo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.lbltipo.ForeColor = System.Drawing.Color.RoyalBlue
          Me.lbltipo.Name = "lbltipo"
          Me.lbltipo.Size = New System.Drawing.Size(48, 36)
          Me.lbltipo.Text = "Nuevo"
          '
          'ToolStripSeparator6
          '
          Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
          Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
          '
          'ToolStripLabel3
          '
          Me.ToolStripLabel3.Name = "ToolStripLabel3"
          Me.ToolStripLabel3.Size = New System.Drawing.Size(39, 36)
          Me.ToolStripLabel3.Text = "Estilo"
          '
          'lblmodel
          '
          Me.lblmodel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
          Me.lblmodel.ForeColor = System.Drawing.Color.RoyalBlue
          Me.lblmodel.Name = "lblmodel"
          Me.lblmodel.Size = New System.Drawing.Size(73, 36)
          Me.lblmodel.Text = "Forma Libre"
          '
          'TlAlmacena
          '
          Me.TlAlmacena.Image = My.Resources.Resources.disk
          Me.TlAlmacena.ImageTransparentColor = System.Drawing.Color.Magenta
          Me.TlAlmacena.Name = "TlAlmacena"
          Me.TlAlmacena.Size = New System.Drawing.Size(105, 36)
          Me.TlAlmacena.Text = "Almacenar"
          Me.TlAlmacena.ToolTipText = "Guardar Plantilla"
          '
          'lblInforma
          '
          Me.lblInforma.ForeColor = System.Drawing.Color.Maroon
          Me.lblInforma.Name = "lblInforma"
          Me.lblInforma.Size = New System.Drawing.Size(90, 36)
          Me.lblInforma.Text = "Sin Almacenar"
          '
          'tlExport
          '
          Me.tlExport.Image = My.Resources.Resources.arrow_switch
          Me.tlExport.ImageTransparentColor = System.Drawing.Color.Magenta
          Me.tlExport.Name = "tlExport"
          Me.tlExport.Size = New System.Drawing.Size(36, 36)
          Me.tlExport.ToolTipText = "Exportar Configuración"
          '
          'TlIMportar
          '
          Me.TlIMportar.Image = My.Resources.Resources.arrow_up
          Me.TlIMportar.ImageTransparentColor = System.Drawing.Color.Magenta
          Me.TlIMportar.Name = "TlIMportar"
          Me.TlIMportar.Size = New System.Drawing.Size(36, 36)
          Me.TlIMportar.ToolTipText = "Importar Configuración desde archivo"
          '
          'ToolStripSeparator2
          '
          Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
          Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
          '
          'tlCyadrc
          '
          Me.tlCyadrc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
          Me.tlCyadrc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirConCuadriculaToolStripMenuItem, Me.ImprmirOriginalToolStripMenuItem})
          Me.tlCyadrc.Image = My.Resources.Resources.calendar_view_week
          Me.tlCyadrc.ImageTransparentColor = System.Drawing.Color.Magenta
          Me.tlCyadrc.Name = "tlCyadrc"
          Me.tlCyadrc.Size = New System.Drawing.Size(48, 36)
          Me.tlCyadrc.Text = "ToolStripSplitButton1"
          Me.tlCyadrc.ToolTipText = "Cuadricula para configuración"
          '
          'ImprimirConCuadriculaToolStripMenuItem
          '
          Me.ImprimirConCuadriculaToolStripMenuItem.Name = "ImprimirConCuadriculaToolStripMenuItem"
          Me.ImprimirConCuadriculaToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
          Me.ImprimirConCuadriculaToolStripMenuItem.Text = "Imprimir con Cuadricula"
          '
          'ImprmirOriginalToolStripMenuItem
          '
          Me.ImprmirOriginalToolStripMenuItem.Name = "ImprmirOriginalToolStripMenuItem"
          Me.ImprmirOriginalToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
          Me.ImprmirOriginalToolStripMenuItem.Text = "Imprmir Normal"
          '
          'lblStyle
          '
          Me.lblStyle.Name = "lblStyle"
          Me.lblStyle.Size = New System.Drawing.Size(52, 36)
          Me.lblStyle.Text = "Normal"
          '
          'TlSeePreview
          '
          Me.TlSeePreview.Image = My.Resources.Resources.preview
          Me.TlSeePreview.ImageTransparentColor = System.Drawing.Color.Magenta
          Me.TlSeePreview.Name = "TlSeePreview"
          Me.TlSeePreview.Size = New System.Drawing.Size(36, 36)
          Me.TlSeePreview.ToolTipText = "Vista Previa"
          '
          'TlPrint
          '
          Me.TlPrint.Image = My.Resources.Resources.printer
          Me.TlPrint.ImageTransparentColor = System.Drawing.Color.Magenta
          Me.TlPrint.Name = "TlPrint"
          Me.TlPrint.Size = New System.Drawing.Size(36, 36)
          Me.TlPrint.ToolTipText = "Imprimir Prueba"
          '
          'ToolStripSeparator3
          '
          Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
          Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
          '
          'lblCoordenadas
          '
          Me.lblCoordenadas.Font = New System.Drawing.Font("Segoe UI", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.lblCoordenadas.Name = "lblCoordenadas"
          Me.lblCoordenadas.Size = New System.Drawing.Size(110, 36)
          Me.lblCoordenadas.Text = "Coordenadas de Objeto"
          '
          'lblNameObjeto
          '
          Me.lblNameObjeto.Font = New System.Drawing.Font("Segoe UI", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.lblNameObjeto.Name = "lblNameObjeto"
          Me.lblNameObjeto.Size = New System.Drawing.Size(88, 12)
          Me.lblNameObjeto.Text = "Nombre de Objeto"
          '
          'MainMenu1
          '
          Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnufile})
          Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
          Me.MainMenu1.Name = "MainMenu1"
          Me.MainMenu1.Size = New System.Drawing.Size(884, 24)
          Me.MainMenu1.TabIndex = 32
          '
          'mnufile
          '
          Me.mnufile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RestaurarPorDefectoToolStripMenuItem, Me.mnuexit})
          Me.mnufile.Name = "mnufile"
          Me.mnufile.Size = New System.Drawing.Size(60, 20)
          Me.mnufile.Text = "&Archivo"
          '
          'RestaurarPorDefectoToolStripMenuItem
          '
          Me.RestaurarPorDefectoToolStripMenuItem.Name = "RestaurarPorDefectoToolStripMenuItem"
          Me.RestaurarPorDefectoToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
          Me.RestaurarPorDefectoToolStripMenuItem.Text = "Eliminar Configuración de Plantilla"
          '
          'mnuexit
          '
          Me.mnuexit.Name = "mnuexit"
          Me.mnuexit.ShortcutKeys = System.Windows.Forms.Keys.F8
          Me.mnuexit.Size = New System.Drawing.Size(257, 22)
          Me.mnuexit.Text = "&Salir"
          '
          'TabControl1
          '
          Me.TabControl1.Controls.Add(Me.TabPage1)
          Me.TabControl1.Controls.Add(Me.TabPage2)
          Me.TabControl1.Controls.Add(Me.TabPage3)
          Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
          Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.TabControl1.Location = New System.Drawing.Point(0, 63)
          Me.TabControl1.Name = "TabControl1"
          Me.TabControl1.SelectedIndex = 0
          Me.TabControl1.Size = New System.Drawing.Size(884, 563)
          Me.TabControl1.TabIndex = 34
          '
          'TabPage1
          '
          Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
          Me.TabPage1.Location = New System.Drawing.Point(4, 26)
          Me.TabPage1.Name = "TabPage1"
          Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
          Me.TabPage1.Size = New System.Drawing.Size(876, 533)
          Me.TabPage1.TabIndex = 0
          Me.TabPage1.Text = "Encabezados"
          Me.TabPage1.UseVisualStyleBackColor = True
          '
          'TableLayoutPanel1
          '
          Me.TableLayoutPanel1.ColumnCount = 1
          Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
          Me.TableLayoutPanel1.Controls.Add(Me.TbHeaders, 0, 0)
          Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 1)
          Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
          Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
          Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
          Me.TableLayoutPanel1.RowCount = 2
          Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 92.0!))
          Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
          Me.TableLayoutPanel1.Size = New System.Drawing.Size(870, 527)
          Me.TableLayoutPanel1.TabIndex = 38
          '
          'TbHeaders
          '
          Me.TbHeaders.ColumnCount = 5
          Me.TbHeaders.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
          Me.TbHeaders.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
          Me.TbHeaders.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
          Me.TbHeaders.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
          Me.TbHeaders.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
          Me.TbHeaders.Controls.Add(Me.Label9, 3, 1)
          Me.TbHeaders.Controls.Add(Me.Label8, 3, 0)
          Me.TbHeaders.Controls.Add(Me.chkTituloPrincipal, 0, 0)
          Me.TbHeaders.Controls.Add(Me.txtprefijo, 2, 0)
          Me.TbHeaders.Controls.Add(Me.chkprefijo, 1, 0)
          Me.TbHeaders.Controls.Add(Me.chkDigitosNumberDoc, 1, 1)
          Me.TbHeaders.Controls.Add(Me.nuDiditosNUmberDoc, 2, 1)
          Me.TbHeaders.Controls.Add(Me.chkrecuadros, 0, 1)
          Me.TbHeaders.Controls.Add(Me.Label1, 1, 2)
          Me.TbHeaders.Controls.Add(Me.nuEncabezadoSize, 2, 2)
          Me.TbHeaders.Controls.Add(Me.chkGnericWord, 0, 2)
          Me.TbHeaders.Controls.Add(Me.txtCodeCustomer, 4, 0)
          Me.TbHeaders.Controls.Add(Me.txtCodeEmterprise, 4, 1)
          Me.TbHeaders.Dock = System.Windows.Forms.DockStyle.Fill
          Me.TbHeaders.Location = New System.Drawing.Point(3, 3)
          Me.TbHeaders.Name = "TbHeaders"
          Me.TbHeaders.RowCount = 3
          Me.TbHeaders.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
          Me.TbHeaders.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
          Me.TbHeaders.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
          Me.TbHeaders.Size = New System.Drawing.Size(864, 86)
          Me.TbHeaders.TabIndex = 36
          '
          'Label9
          '
          Me.Label9.AutoSize = True
          Me.Label9.Dock = System.Windows.Forms.DockStyle.Right
          Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.Label9.Location = New System.Drawing.Point(513, 28)
          Me.Label9.Name = "Label9"
          Me.Label9.Size = New System.Drawing.Size(144, 28)
          Me.Label9.TabIndex = 59
          Me.Label9.Text = "Titulo de Código Empresa"
          Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
          '
          'Label8
          '
          Me.Label8.AutoSize = True
          Me.Label8.Dock = System.Windows.Forms.DockStyle.Right
          Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.Label8.Location = New System.Drawing.Point(521, 0)
          Me.Label8.Name = "Label8"
          Me.Label8.Size = New System.Drawing.Size(136, 28)
          Me.Label8.TabIndex = 58
          Me.Label8.Text = "Titulo de Código Cliente"
          Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
          '
          'chkTituloPrincipal
          '
          Me.chkTituloPrincipal.AutoSize = True
          Me.chkTituloPrincipal.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkTituloPrincipal.Location = New System.Drawing.Point(3, 3)
          Me.chkTituloPrincipal.Name = "chkTituloPrincipal"
          Me.chkTituloPrincipal.Size = New System.Drawing.Size(145, 17)
          Me.chkTituloPrincipal.TabIndex = 53
          Me.chkTituloPrincipal.Text = "Mostrar Titulo Principal"
          Me.chkTituloPrincipal.UseVisualStyleBackColor = True
          '
          'txtprefijo
          '
          Me.txtprefijo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.txtprefijo.Location = New System.Drawing.Point(403, 3)
          Me.txtprefijo.MaxLength = 5
          Me.txtprefijo.Name = "txtprefijo"
          Me.txtprefijo.Size = New System.Drawing.Size(52, 22)
          Me.txtprefijo.TabIndex = 47
          Me.txtprefijo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
          '
          'chkprefijo
          '
          Me.chkprefijo.AutoSize = True
          Me.chkprefijo.Dock = System.Windows.Forms.DockStyle.Right
          Me.chkprefijo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkprefijo.Location = New System.Drawing.Point(335, 3)
          Me.chkprefijo.Name = "chkprefijo"
          Me.chkprefijo.Size = New System.Drawing.Size(62, 22)
          Me.chkprefijo.TabIndex = 46
          Me.chkprefijo.Text = "Prefijo "
          Me.chkprefijo.UseVisualStyleBackColor = True
          '
          'chkDigitosNumberDoc
          '
          Me.chkDigitosNumberDoc.AutoSize = True
          Me.chkDigitosNumberDoc.Checked = True
          Me.chkDigitosNumberDoc.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkDigitosNumberDoc.Dock = System.Windows.Forms.DockStyle.Right
          Me.chkDigitosNumberDoc.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkDigitosNumberDoc.Location = New System.Drawing.Point(267, 31)
          Me.chkDigitosNumberDoc.Name = "chkDigitosNumberDoc"
          Me.chkDigitosNumberDoc.Size = New System.Drawing.Size(130, 22)
          Me.chkDigitosNumberDoc.TabIndex = 46
          Me.chkDigitosNumberDoc.Text = "Digitos en Nro. Doc."
          Me.chkDigitosNumberDoc.UseVisualStyleBackColor = True
          '
          'nuDiditosNUmberDoc
          '
          Me.nuDiditosNUmberDoc.Location = New System.Drawing.Point(403, 31)
          Me.nuDiditosNUmberDoc.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
          Me.nuDiditosNUmberDoc.Name = "nuDiditosNUmberDoc"
          Me.nuDiditosNUmberDoc.Size = New System.Drawing.Size(52, 25)
          Me.nuDiditosNUmberDoc.TabIndex = 47
          '
          'chkrecuadros
          '
          Me.chkrecuadros.AutoSize = True
          Me.chkrecuadros.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkrecuadros.Location = New System.Drawing.Point(3, 31)
          Me.chkrecuadros.Name = "chkrecuadros"
          Me.chkrecuadros.Size = New System.Drawing.Size(133, 17)
          Me.chkrecuadros.TabIndex = 50
          Me.chkrecuadros.Text = "Mostrar Rectangulos"
          Me.chkrecuadros.UseVisualStyleBackColor = True
          '
          'Label1
          '
          Me.Label1.AutoSize = True
          Me.Label1.Dock = System.Windows.Forms.DockStyle.Right
          Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.Label1.Location = New System.Drawing.Point(297, 56)
          Me.Label1.Name = "Label1"
          Me.Label1.Size = New System.Drawing.Size(100, 30)
          Me.Label1.TabIndex = 51
          Me.Label1.Text = "Tamaño de Letras"
          Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
          '
          'nuEncabezadoSize
          '
          Me.nuEncabezadoSize.Location = New System.Drawing.Point(403, 59)
          Me.nuEncabezadoSize.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
          Me.nuEncabezadoSize.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
          Me.nuEncabezadoSize.Name = "nuEncabezadoSize"
          Me.nuEncabezadoSize.Size = New System.Drawing.Size(52, 25)
          Me.nuEncabezadoSize.TabIndex = 52
          Me.nuEncabezadoSize.Value = New Decimal(New Integer() {8, 0, 0, 0})
          '
          'chkGnericWord
          '
          Me.chkGnericWord.AutoSize = True
          Me.chkGnericWord.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkGnericWord.Location = New System.Drawing.Point(3, 59)
          Me.chkGnericWord.Name = "chkGnericWord"
          Me.chkGnericWord.Size = New System.Drawing.Size(167, 17)
          Me.chkGnericWord.TabIndex = 54
          Me.chkGnericWord.Text = "Formato de Letras Genérico"
          Me.chkGnericWord.UseVisualStyleBackColor = True
          '
          'txtCodeCustomer
          '
          Me.txtCodeCustomer.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.txtCodeCustomer.Location = New System.Drawing.Point(663, 3)
          Me.txtCodeCustomer.MaxLength = 15
          Me.txtCodeCustomer.Name = "txtCodeCustomer"
          Me.txtCodeCustomer.Size = New System.Drawing.Size(144, 22)
          Me.txtCodeCustomer.TabIndex = 56
          Me.txtCodeCustomer.Text = "Código Cliente"
          Me.txtCodeCustomer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
          '
          'txtCodeEmterprise
          '
          Me.txtCodeEmterprise.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.txtCodeEmterprise.Location = New System.Drawing.Point(663, 31)
          Me.txtCodeEmterprise.MaxLength = 15
          Me.txtCodeEmterprise.Name = "txtCodeEmterprise"
          Me.txtCodeEmterprise.Size = New System.Drawing.Size(144, 22)
          Me.txtCodeEmterprise.TabIndex = 57
          Me.txtCodeEmterprise.Text = "Código Empresa"
          Me.txtCodeEmterprise.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
          '
          'TableLayoutPanel3
          '
          Me.TableLayoutPanel3.ColumnCount = 3
          Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
          Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 756.0!))
          Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
          Me.TableLayoutPanel3.Controls.Add(Me.Label6, 0, 0)
          Me.TableLayoutPanel3.Controls.Add(Me.Label4, 2, 0)
          Me.TableLayoutPanel3.Controls.Add(Me.PHeaders, 1, 0)
          Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
          Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 95)
          Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
          Me.TableLayoutPanel3.RowCount = 1
          Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
          Me.TableLayoutPanel3.Size = New System.Drawing.Size(864, 429)
          Me.TableLayoutPanel3.TabIndex = 37
          '
          'Label6
          '
          Me.Label6.AutoSize = True
          Me.Label6.Dock = System.Windows.Forms.DockStyle.Right
          Me.Label6.Font = New System.Drawing.Font("Segoe UI", 6.0!)
          Me.Label6.Location = New System.Drawing.Point(42, 0)
          Me.Label6.Name = "Label6"
          Me.Label6.Size = New System.Drawing.Size(9, 429)
          Me.Label6.TabIndex = 37
          Me.Label6.Text = "0"
          '
          'Label4
          '
          Me.Label4.AutoSize = True
          Me.Label4.Font = New System.Drawing.Font("Segoe UI", 6.0!)
          Me.Label4.Location = New System.Drawing.Point(813, 0)
          Me.Label4.Name = "Label4"
          Me.Label4.Size = New System.Drawing.Size(17, 11)
          Me.Label4.TabIndex = 36
          Me.Label4.Text = "800"
          '
          'PHeaders
          '
          Me.PHeaders.BackColor = System.Drawing.Color.White
          Me.PHeaders.Controls.Add(Me.chkPlanillaImportShow)
          Me.PHeaders.Controls.Add(Me.chkPlanillaImport)
          Me.PHeaders.Controls.Add(Me.chkDetallesCondicionShow)
          Me.PHeaders.Controls.Add(Me.chkFechaEmiteShow)
          Me.PHeaders.Controls.Add(Me.chkFechaEmite)
          Me.PHeaders.Controls.Add(Me.chkCodeEmpresaShow)
          Me.PHeaders.Controls.Add(Me.chkCodeEmpresa)
          Me.PHeaders.Controls.Add(Me.chkCodeCustomerShow)
          Me.PHeaders.Controls.Add(Me.chkCodeCustomer)
          Me.PHeaders.Controls.Add(Me.chkCondicionShow)
          Me.PHeaders.Controls.Add(Me.chkCondicion)
          Me.PHeaders.Controls.Add(Me.chkInicioItems)
          Me.PHeaders.Controls.Add(Me.chkOrdenCompraShow)
          Me.PHeaders.Controls.Add(Me.chkOrdenCompra)
          Me.PHeaders.Controls.Add(Me.chkValorCifShow)
          Me.PHeaders.Controls.Add(Me.chkValorCif)
          Me.PHeaders.Controls.Add(Me.chkPesoTotalShow)
          Me.PHeaders.Controls.Add(Me.chkPesoTotal)
          Me.PHeaders.Controls.Add(Me.chkContenidoShow)
          Me.PHeaders.Controls.Add(Me.chkContenido)
          Me.PHeaders.Controls.Add(Me.chkremiteShow)
          Me.PHeaders.Controls.Add(Me.chkRemite)
          Me.PHeaders.Controls.Add(Me.chkPuertoArribedShow)
          Me.PHeaders.Controls.Add(Me.chkPuertoArribed)
          Me.PHeaders.Controls.Add(Me.chkFechaArribedShow)
          Me.PHeaders.Controls.Add(Me.chkFechaArribed)
          Me.PHeaders.Controls.Add(Me.chkGuiaShow)
          Me.PHeaders.Controls.Add(Me.chkGuia)
          Me.PHeaders.Controls.Add(Me.chkEmailShow)
          Me.PHeaders.Controls.Add(Me.chkEmail)
          Me.PHeaders.Controls.Add(Me.ChkBultosShow)
          Me.PHeaders.Controls.Add(Me.chkTransporteShow)
          Me.PHeaders.Controls.Add(Me.ChkSerieShow)
          Me.PHeaders.Controls.Add(Me.ChkNroDocShow)
          Me.PHeaders.Controls.Add(Me.ChkBultos)
          Me.PHeaders.Controls.Add(Me.ChkNroPedidoShow)
          Me.PHeaders.Controls.Add(Me.chkVendedoresShow)
          Me.PHeaders.Controls.Add(Me.chkDirShow)
          Me.PHeaders.Controls.Add(Me.chkDir)
          Me.PHeaders.Controls.Add(Me.chkTelefShow)
          Me.PHeaders.Controls.Add(Me.chkTelel)
          Me.PHeaders.Controls.Add(Me.chkRifShow)
          Me.PHeaders.Controls.Add(Me.chkRif)
          Me.PHeaders.Controls.Add(Me.chkClienteShow)
          Me.PHeaders.Controls.Add(Me.chkCliente)
          Me.PHeaders.Controls.Add(Me.ChkSerie)
          Me.PHeaders.Controls.Add(Me.ChkTransporte)
          Me.PHeaders.Controls.Add(Me.ChkNroDoc)
          Me.PHeaders.Controls.Add(Me.chkVendedores)
          Me.PHeaders.Controls.Add(Me.ChkNroPedido)
          Me.PHeaders.Dock = System.Windows.Forms.DockStyle.Fill
          Me.PHeaders.Location = New System.Drawing.Point(57, 3)
          Me.PHeaders.Name = "PHeaders"
          Me.PHeaders.Size = New System.Drawing.Size(750, 423)
          Me.PHeaders.TabIndex = 0
          '
          'chkPlanillaImportShow
          '
          Me.chkPlanillaImportShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkPlanillaImportShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkPlanillaImportShow.Location = New System.Drawing.Point(126, 243)
          Me.chkPlanillaImportShow.Name = "chkPlanillaImportShow"
          Me.chkPlanillaImportShow.Size = New System.Drawing.Size(183, 17)
          Me.chkPlanillaImportShow.TabIndex = 486
          Me.chkPlanillaImportShow.Text = "Datos Expediente Import"
          Me.chkPlanillaImportShow.UseVisualStyleBackColor = False
          '
          'chkPlanillaImport
          '
          Me.chkPlanillaImport.AutoSize = True
          Me.chkPlanillaImport.BackColor = System.Drawing.Color.Gainsboro
          Me.chkPlanillaImport.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkPlanillaImport.Location = New System.Drawing.Point(13, 242)
          Me.chkPlanillaImport.Name = "chkPlanillaImport"
          Me.chkPlanillaImport.Size = New System.Drawing.Size(101, 17)
          Me.chkPlanillaImport.TabIndex = 485
          Me.chkPlanillaImport.Text = "Nro Exped Imp"
          Me.chkPlanillaImport.UseVisualStyleBackColor = False
          '
          'chkDetallesCondicionShow
          '
          Me.chkDetallesCondicionShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkDetallesCondicionShow.Checked = True
          Me.chkDetallesCondicionShow.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkDetallesCondicionShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkDetallesCondicionShow.Location = New System.Drawing.Point(471, 197)
          Me.chkDetallesCondicionShow.Name = "chkDetallesCondicionShow"
          Me.chkDetallesCondicionShow.Size = New System.Drawing.Size(252, 17)
          Me.chkDetallesCondicionShow.TabIndex = 484
          Me.chkDetallesCondicionShow.Text = "Vence a los xx días"
          Me.chkDetallesCondicionShow.UseVisualStyleBackColor = False
          '
          'chkFechaEmiteShow
          '
          Me.chkFechaEmiteShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkFechaEmiteShow.Checked = True
          Me.chkFechaEmiteShow.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkFechaEmiteShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkFechaEmiteShow.Location = New System.Drawing.Point(529, 13)
          Me.chkFechaEmiteShow.Name = "chkFechaEmiteShow"
          Me.chkFechaEmiteShow.Size = New System.Drawing.Size(135, 17)
          Me.chkFechaEmiteShow.TabIndex = 482
          Me.chkFechaEmiteShow.Text = "FechaEmite"
          Me.chkFechaEmiteShow.UseVisualStyleBackColor = False
          '
          'chkFechaEmite
          '
          Me.chkFechaEmite.AutoSize = True
          Me.chkFechaEmite.Checked = True
          Me.chkFechaEmite.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkFechaEmite.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkFechaEmite.Location = New System.Drawing.Point(471, 13)
          Me.chkFechaEmite.Name = "chkFechaEmite"
          Me.chkFechaEmite.Size = New System.Drawing.Size(56, 17)
          Me.chkFechaEmite.TabIndex = 481
          Me.chkFechaEmite.Text = "Fecha"
          Me.chkFechaEmite.UseVisualStyleBackColor = True
          '
          'chkCodeEmpresaShow
          '
          Me.chkCodeEmpresaShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkCodeEmpresaShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkCodeEmpresaShow.Location = New System.Drawing.Point(585, 267)
          Me.chkCodeEmpresaShow.Name = "chkCodeEmpresaShow"
          Me.chkCodeEmpresaShow.Size = New System.Drawing.Size(135, 17)
          Me.chkCodeEmpresaShow.TabIndex = 480
          Me.chkCodeEmpresaShow.Text = "Código Empresa 12.."
          Me.chkCodeEmpresaShow.UseVisualStyleBackColor = False
          '
          'chkCodeEmpresa
          '
          Me.chkCodeEmpresa.AutoSize = True
          Me.chkCodeEmpresa.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkCodeEmpresa.Location = New System.Drawing.Point(469, 267)
          Me.chkCodeEmpresa.Name = "chkCodeEmpresa"
          Me.chkCodeEmpresa.Size = New System.Drawing.Size(110, 17)
          Me.chkCodeEmpresa.TabIndex = 479
          Me.chkCodeEmpresa.Text = "Código Empresa"
          Me.chkCodeEmpresa.UseVisualStyleBackColor = True
          '
          'chkCodeCustomerShow
          '
          Me.chkCodeCustomerShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkCodeCustomerShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkCodeCustomerShow.Location = New System.Drawing.Point(303, 267)
          Me.chkCodeCustomerShow.Name = "chkCodeCustomerShow"
          Me.chkCodeCustomerShow.Size = New System.Drawing.Size(135, 17)
          Me.chkCodeCustomerShow.TabIndex = 478
          Me.chkCodeCustomerShow.Text = "Código Cliente 12.."
          Me.chkCodeCustomerShow.UseVisualStyleBackColor = False
          '
          'chkCodeCustomer
          '
          Me.chkCodeCustomer.AutoSize = True
          Me.chkCodeCustomer.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkCodeCustomer.Location = New System.Drawing.Point(194, 267)
          Me.chkCodeCustomer.Name = "chkCodeCustomer"
          Me.chkCodeCustomer.Size = New System.Drawing.Size(103, 17)
          Me.chkCodeCustomer.TabIndex = 477
          Me.chkCodeCustomer.Text = "Código Cliente"
          Me.chkCodeCustomer.UseVisualStyleBackColor = True
          '
          'chkCondicionShow
          '
          Me.chkCondicionShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkCondicionShow.Checked = True
          Me.chkCondicionShow.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkCondicionShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkCondicionShow.Location = New System.Drawing.Point(588, 174)
          Me.chkCondicionShow.Name = "chkCondicionShow"
          Me.chkCondicionShow.Size = New System.Drawing.Size(135, 17)
          Me.chkCondicionShow.TabIndex = 476
          Me.chkCondicionShow.Text = "Contado"
          Me.chkCondicionShow.UseVisualStyleBackColor = False
          '
          'chkCondicion
          '
          Me.chkCondicion.AutoSize = True
          Me.chkCondicion.Checked = True
          Me.chkCondicion.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkCondicion.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkCondicion.Location = New System.Drawing.Point(471, 174)
          Me.chkCondicion.Name = "chkCondicion"
          Me.chkCondicion.Size = New System.Drawing.Size(108, 17)
          Me.chkCondicion.TabIndex = 475
          Me.chkCondicion.Text = "Condición Pago"
          Me.chkCondicion.UseVisualStyleBackColor = True
          '
          'chkInicioItems
          '
          Me.chkInicioItems.AutoSize = True
          Me.chkInicioItems.BackColor = System.Drawing.Color.Transparent
          Me.chkInicioItems.Checked = True
          Me.chkInicioItems.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkInicioItems.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
          Me.chkInicioItems.Location = New System.Drawing.Point(14, 290)
          Me.chkInicioItems.Name = "chkInicioItems"
          Me.chkInicioItems.Size = New System.Drawing.Size(231, 19)
          Me.chkInicioItems.TabIndex = 474
          Me.chkInicioItems.Text = "Los Items Comienzan a Partir de Aqui"
          Me.chkInicioItems.UseVisualStyleBackColor = False
          '
          'chkOrdenCompraShow
          '
          Me.chkOrdenCompraShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkOrdenCompraShow.Checked = True
          Me.chkOrdenCompraShow.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkOrdenCompraShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkOrdenCompraShow.Location = New System.Drawing.Point(588, 151)
          Me.chkOrdenCompraShow.Name = "chkOrdenCompraShow"
          Me.chkOrdenCompraShow.Size = New System.Drawing.Size(135, 17)
          Me.chkOrdenCompraShow.TabIndex = 473
          Me.chkOrdenCompraShow.Text = "Orden Nro 00"
          Me.chkOrdenCompraShow.UseVisualStyleBackColor = False
          '
          'chkOrdenCompra
          '
          Me.chkOrdenCompra.AutoSize = True
          Me.chkOrdenCompra.Checked = True
          Me.chkOrdenCompra.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkOrdenCompra.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkOrdenCompra.Location = New System.Drawing.Point(471, 151)
          Me.chkOrdenCompra.Name = "chkOrdenCompra"
          Me.chkOrdenCompra.Size = New System.Drawing.Size(118, 17)
          Me.chkOrdenCompra.TabIndex = 472
          Me.chkOrdenCompra.Text = "Orden de Compra"
          Me.chkOrdenCompra.UseVisualStyleBackColor = True
          '
          'chkValorCifShow
          '
          Me.chkValorCifShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkValorCifShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkValorCifShow.Location = New System.Drawing.Point(616, 242)
          Me.chkValorCifShow.Name = "chkValorCifShow"
          Me.chkValorCifShow.Size = New System.Drawing.Size(107, 17)
          Me.chkValorCifShow.TabIndex = 471
          Me.chkValorCifShow.Text = "Valor Cif"
          Me.chkValorCifShow.UseVisualStyleBackColor = False
          '
          'chkValorCif
          '
          Me.chkValorCif.AutoSize = True
          Me.chkValorCif.BackColor = System.Drawing.Color.Gainsboro
          Me.chkValorCif.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkValorCif.Location = New System.Drawing.Point(539, 242)
          Me.chkValorCif.Name = "chkValorCif"
          Me.chkValorCif.Size = New System.Drawing.Size(71, 17)
          Me.chkValorCif.TabIndex = 470
          Me.chkValorCif.Text = "Valor CIF"
          Me.chkValorCif.UseVisualStyleBackColor = False
          '
          'chkPesoTotalShow
          '
          Me.chkPesoTotalShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkPesoTotalShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkPesoTotalShow.Location = New System.Drawing.Point(411, 242)
          Me.chkPesoTotalShow.Name = "chkPesoTotalShow"
          Me.chkPesoTotalShow.Size = New System.Drawing.Size(122, 17)
          Me.chkPesoTotalShow.TabIndex = 469
          Me.chkPesoTotalShow.Text = "Peso Total Kgs / Ton"
          Me.chkPesoTotalShow.UseVisualStyleBackColor = False
          '
          'chkPesoTotal
          '
          Me.chkPesoTotal.AutoSize = True
          Me.chkPesoTotal.BackColor = System.Drawing.Color.Gainsboro
          Me.chkPesoTotal.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkPesoTotal.Location = New System.Drawing.Point(327, 242)
          Me.chkPesoTotal.Name = "chkPesoTotal"
          Me.chkPesoTotal.Size = New System.Drawing.Size(77, 17)
          Me.chkPesoTotal.TabIndex = 468
          Me.chkPesoTotal.Text = "Peso Total"
          Me.chkPesoTotal.UseVisualStyleBackColor = False
          '
          'chkContenidoShow
          '
          Me.chkContenidoShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkContenidoShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkContenidoShow.Location = New System.Drawing.Point(121, 197)
          Me.chkContenidoShow.Name = "chkContenidoShow"
          Me.chkContenidoShow.Size = New System.Drawing.Size(207, 17)
          Me.chkContenidoShow.TabIndex = 467
          Me.chkContenidoShow.Text = "Contiene"
          Me.chkContenidoShow.UseVisualStyleBackColor = False
          '
          'chkContenido
          '
          Me.chkContenido.AutoSize = True
          Me.chkContenido.BackColor = System.Drawing.Color.Gainsboro
          Me.chkContenido.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkContenido.Location = New System.Drawing.Point(14, 197)
          Me.chkContenido.Name = "chkContenido"
          Me.chkContenido.Size = New System.Drawing.Size(81, 17)
          Me.chkContenido.TabIndex = 466
          Me.chkContenido.Text = "Contenido"
          Me.chkContenido.UseVisualStyleBackColor = False
          '
          'chkremiteShow
          '
          Me.chkremiteShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkremiteShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkremiteShow.Location = New System.Drawing.Point(356, 220)
          Me.chkremiteShow.Name = "chkremiteShow"
          Me.chkremiteShow.Size = New System.Drawing.Size(367, 16)
          Me.chkremiteShow.TabIndex = 465
          Me.chkremiteShow.Text = "quien remite"
          Me.chkremiteShow.UseVisualStyleBackColor = False
          '
          'chkRemite
          '
          Me.chkRemite.AutoSize = True
          Me.chkRemite.BackColor = System.Drawing.Color.Gainsboro
          Me.chkRemite.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkRemite.Location = New System.Drawing.Point(272, 220)
          Me.chkRemite.Name = "chkRemite"
          Me.chkRemite.Size = New System.Drawing.Size(78, 17)
          Me.chkRemite.TabIndex = 464
          Me.chkRemite.Text = "Remitente"
          Me.chkRemite.UseVisualStyleBackColor = False
          '
          'chkPuertoArribedShow
          '
          Me.chkPuertoArribedShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkPuertoArribedShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkPuertoArribedShow.Location = New System.Drawing.Point(121, 174)
          Me.chkPuertoArribedShow.Name = "chkPuertoArribedShow"
          Me.chkPuertoArribedShow.Size = New System.Drawing.Size(152, 17)
          Me.chkPuertoArribedShow.TabIndex = 463
          Me.chkPuertoArribedShow.Text = "Puerto Llegada"
          Me.chkPuertoArribedShow.UseVisualStyleBackColor = False
          '
          'chkPuertoArribed
          '
          Me.chkPuertoArribed.AutoSize = True
          Me.chkPuertoArribed.BackColor = System.Drawing.Color.Gainsboro
          Me.chkPuertoArribed.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkPuertoArribed.Location = New System.Drawing.Point(14, 174)
          Me.chkPuertoArribed.Name = "chkPuertoArribed"
          Me.chkPuertoArribed.Size = New System.Drawing.Size(101, 17)
          Me.chkPuertoArribed.TabIndex = 462
          Me.chkPuertoArribed.Text = "Puerto llegada"
          Me.chkPuertoArribed.UseVisualStyleBackColor = False
          '
          'chkFechaArribedShow
          '
          Me.chkFechaArribedShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkFechaArribedShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkFechaArribedShow.Location = New System.Drawing.Point(114, 220)
          Me.chkFechaArribedShow.Name = "chkFechaArribedShow"
          Me.chkFechaArribedShow.Size = New System.Drawing.Size(152, 17)
          Me.chkFechaArribedShow.TabIndex = 461
          Me.chkFechaArribedShow.Text = "Fecha Llegada Emabrque"
          Me.chkFechaArribedShow.UseVisualStyleBackColor = False
          '
          'chkFechaArribed
          '
          Me.chkFechaArribed.AutoSize = True
          Me.chkFechaArribed.BackColor = System.Drawing.Color.Gainsboro
          Me.chkFechaArribed.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkFechaArribed.Location = New System.Drawing.Point(14, 220)
          Me.chkFechaArribed.Name = "chkFechaArribed"
          Me.chkFechaArribed.Size = New System.Drawing.Size(97, 17)
          Me.chkFechaArribed.TabIndex = 460
          Me.chkFechaArribed.Text = "Fecha llegada"
          Me.chkFechaArribed.UseVisualStyleBackColor = False
          '
          'chkGuiaShow
          '
          Me.chkGuiaShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkGuiaShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkGuiaShow.Location = New System.Drawing.Point(107, 151)
          Me.chkGuiaShow.Name = "chkGuiaShow"
          Me.chkGuiaShow.Size = New System.Drawing.Size(183, 17)
          Me.chkGuiaShow.TabIndex = 459
          Me.chkGuiaShow.Text = "Datos de Guía"
          Me.chkGuiaShow.UseVisualStyleBackColor = False
          '
          'chkGuia
          '
          Me.chkGuia.AutoSize = True
          Me.chkGuia.BackColor = System.Drawing.Color.Gainsboro
          Me.chkGuia.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkGuia.Location = New System.Drawing.Point(14, 151)
          Me.chkGuia.Name = "chkGuia"
          Me.chkGuia.Size = New System.Drawing.Size(88, 17)
          Me.chkGuia.TabIndex = 458
          Me.chkGuia.Text = "Nro de Guía"
          Me.chkGuia.UseVisualStyleBackColor = False
          '
          'chkEmailShow
          '
          Me.chkEmailShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkEmailShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkEmailShow.Location = New System.Drawing.Point(107, 128)
          Me.chkEmailShow.Name = "chkEmailShow"
          Me.chkEmailShow.Size = New System.Drawing.Size(340, 17)
          Me.chkEmailShow.TabIndex = 457
          Me.chkEmailShow.Text = "Email soporte@xxx.cxx"
          Me.chkEmailShow.UseVisualStyleBackColor = False
          '
          'chkEmail
          '
          Me.chkEmail.AutoSize = True
          Me.chkEmail.BackColor = System.Drawing.Color.Gainsboro
          Me.chkEmail.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkEmail.Location = New System.Drawing.Point(14, 128)
          Me.chkEmail.Name = "chkEmail"
          Me.chkEmail.Size = New System.Drawing.Size(53, 17)
          Me.chkEmail.TabIndex = 456
          Me.chkEmail.Text = "Email"
          Me.chkEmail.UseVisualStyleBackColor = False
          '
          'ChkBultosShow
          '
          Me.ChkBultosShow.BackColor = System.Drawing.Color.LightCyan
          Me.ChkBultosShow.Checked = True
          Me.ChkBultosShow.CheckState = System.Windows.Forms.CheckState.Checked
          Me.ChkBultosShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.ChkBultosShow.Location = New System.Drawing.Point(564, 128)
          Me.ChkBultosShow.Name = "ChkBultosShow"
          Me.ChkBultosShow.Size = New System.Drawing.Size(159, 17)
          Me.ChkBultosShow.TabIndex = 454
          Me.ChkBultosShow.Text = "Cajas Bultos 5"
          Me.ChkBultosShow.UseVisualStyleBackColor = False
          '
          'chkTransporteShow
          '
          Me.chkTransporteShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkTransporteShow.Checked = True
          Me.chkTransporteShow.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkTransporteShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkTransporteShow.Location = New System.Drawing.Point(564, 105)
          Me.chkTransporteShow.Name = "chkTransporteShow"
          Me.chkTransporteShow.Size = New System.Drawing.Size(159, 17)
          Me.chkTransporteShow.TabIndex = 64
          Me.chkTransporteShow.Text = "Transporte Camión X"
          Me.chkTransporteShow.UseVisualStyleBackColor = False
          '
          'ChkSerieShow
          '
          Me.ChkSerieShow.BackColor = System.Drawing.Color.LightCyan
          Me.ChkSerieShow.Checked = True
          Me.ChkSerieShow.CheckState = System.Windows.Forms.CheckState.Checked
          Me.ChkSerieShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.ChkSerieShow.Location = New System.Drawing.Point(621, 82)
          Me.ChkSerieShow.Name = "ChkSerieShow"
          Me.ChkSerieShow.Size = New System.Drawing.Size(102, 17)
          Me.ChkSerieShow.TabIndex = 62
          Me.ChkSerieShow.Text = "Serie A"
          Me.ChkSerieShow.UseVisualStyleBackColor = False
          '
          'ChkNroDocShow
          '
          Me.ChkNroDocShow.BackColor = System.Drawing.Color.LightCyan
          Me.ChkNroDocShow.Checked = True
          Me.ChkNroDocShow.CheckState = System.Windows.Forms.CheckState.Checked
          Me.ChkNroDocShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.ChkNroDocShow.Location = New System.Drawing.Point(621, 59)
          Me.ChkNroDocShow.Name = "ChkNroDocShow"
          Me.ChkNroDocShow.Size = New System.Drawing.Size(102, 17)
          Me.ChkNroDocShow.TabIndex = 61
          Me.ChkNroDocShow.Text = "Nro. Doc 123"
          Me.ChkNroDocShow.UseVisualStyleBackColor = False
          '
          'ChkBultos
          '
          Me.ChkBultos.AutoSize = True
          Me.ChkBultos.Checked = True
          Me.ChkBultos.CheckState = System.Windows.Forms.CheckState.Checked
          Me.ChkBultos.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.ChkBultos.Location = New System.Drawing.Point(471, 128)
          Me.ChkBultos.Name = "ChkBultos"
          Me.ChkBultos.Size = New System.Drawing.Size(93, 17)
          Me.ChkBultos.TabIndex = 32
          Me.ChkBultos.Text = "Cajas/ Bultos"
          Me.ChkBultos.UseVisualStyleBackColor = True
          '
          'ChkNroPedidoShow
          '
          Me.ChkNroPedidoShow.BackColor = System.Drawing.Color.LightCyan
          Me.ChkNroPedidoShow.Checked = True
          Me.ChkNroPedidoShow.CheckState = System.Windows.Forms.CheckState.Checked
          Me.ChkNroPedidoShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.ChkNroPedidoShow.Location = New System.Drawing.Point(621, 36)
          Me.ChkNroPedidoShow.Name = "ChkNroPedidoShow"
          Me.ChkNroPedidoShow.Size = New System.Drawing.Size(102, 17)
          Me.ChkNroPedidoShow.TabIndex = 60
          Me.ChkNroPedidoShow.Text = "Pedido 123"
          Me.ChkNroPedidoShow.UseVisualStyleBackColor = False
          '
          'chkVendedoresShow
          '
          Me.chkVendedoresShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkVendedoresShow.Checked = True
          Me.chkVendedoresShow.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkVendedoresShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkVendedoresShow.Location = New System.Drawing.Point(107, 105)
          Me.chkVendedoresShow.Name = "chkVendedoresShow"
          Me.chkVendedoresShow.Size = New System.Drawing.Size(340, 17)
          Me.chkVendedoresShow.TabIndex = 59
          Me.chkVendedoresShow.Text = "Vendedores"
          Me.chkVendedoresShow.UseVisualStyleBackColor = False
          '
          'chkDirShow
          '
          Me.chkDirShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkDirShow.Checked = True
          Me.chkDirShow.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkDirShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkDirShow.Location = New System.Drawing.Point(107, 82)
          Me.chkDirShow.Name = "chkDirShow"
          Me.chkDirShow.Size = New System.Drawing.Size(340, 17)
          Me.chkDirShow.TabIndex = 58
          Me.chkDirShow.Text = "Dirección Cliente"
          Me.chkDirShow.UseVisualStyleBackColor = False
          '
          'chkDir
          '
          Me.chkDir.AutoSize = True
          Me.chkDir.BackColor = System.Drawing.Color.Gainsboro
          Me.chkDir.Checked = True
          Me.chkDir.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkDir.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkDir.Location = New System.Drawing.Point(14, 82)
          Me.chkDir.Name = "chkDir"
          Me.chkDir.Size = New System.Drawing.Size(74, 17)
          Me.chkDir.TabIndex = 57
          Me.chkDir.Text = "Dirección"
          Me.chkDir.UseVisualStyleBackColor = False
          '
          'chkTelefShow
          '
          Me.chkTelefShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkTelefShow.Checked = True
          Me.chkTelefShow.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkTelefShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkTelefShow.Location = New System.Drawing.Point(107, 59)
          Me.chkTelefShow.Name = "chkTelefShow"
          Me.chkTelefShow.Size = New System.Drawing.Size(340, 17)
          Me.chkTelefShow.TabIndex = 56
          Me.chkTelefShow.Text = "055500000"
          Me.chkTelefShow.UseVisualStyleBackColor = False
          '
          'chkTelel
          '
          Me.chkTelel.AutoSize = True
          Me.chkTelel.BackColor = System.Drawing.Color.Gainsboro
          Me.chkTelel.Checked = True
          Me.chkTelel.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkTelel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkTelel.Location = New System.Drawing.Point(14, 59)
          Me.chkTelel.Name = "chkTelel"
          Me.chkTelel.Size = New System.Drawing.Size(70, 17)
          Me.chkTelel.TabIndex = 55
          Me.chkTelel.Text = "Teléfono"
          Me.chkTelel.UseVisualStyleBackColor = False
          '
          'chkRifShow
          '
          Me.chkRifShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkRifShow.Checked = True
          Me.chkRifShow.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkRifShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkRifShow.Location = New System.Drawing.Point(107, 36)
          Me.chkRifShow.Name = "chkRifShow"
          Me.chkRifShow.Size = New System.Drawing.Size(340, 17)
          Me.chkRifShow.TabIndex = 54
          Me.chkRifShow.Text = "RifCi 123456"
          Me.chkRifShow.UseVisualStyleBackColor = False
          '
          'chkRif
          '
          Me.chkRif.AutoSize = True
          Me.chkRif.BackColor = System.Drawing.Color.Gainsboro
          Me.chkRif.Checked = True
          Me.chkRif.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkRif.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkRif.Location = New System.Drawing.Point(14, 36)
          Me.chkRif.Name = "chkRif"
          Me.chkRif.Size = New System.Drawing.Size(54, 17)
          Me.chkRif.TabIndex = 53
          Me.chkRif.Text = "Rif/Ci"
          Me.chkRif.UseVisualStyleBackColor = False
          '
          'chkClienteShow
          '
          Me.chkClienteShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkClienteShow.Checked = True
          Me.chkClienteShow.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkClienteShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkClienteShow.Location = New System.Drawing.Point(107, 13)
          Me.chkClienteShow.Name = "chkClienteShow"
          Me.chkClienteShow.Size = New System.Drawing.Size(340, 17)
          Me.chkClienteShow.TabIndex = 52
          Me.chkClienteShow.Text = "Cliente Pedro Perez"
          Me.chkClienteShow.UseVisualStyleBackColor = False
          '
          'chkCliente
          '
          Me.chkCliente.AutoSize = True
          Me.chkCliente.BackColor = System.Drawing.Color.Gainsboro
          Me.chkCliente.Checked = True
          Me.chkCliente.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkCliente.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkCliente.Location = New System.Drawing.Point(14, 13)
          Me.chkCliente.Name = "chkCliente"
          Me.chkCliente.Size = New System.Drawing.Size(62, 17)
          Me.chkCliente.TabIndex = 51
          Me.chkCliente.Text = "Cliente"
          Me.chkCliente.UseVisualStyleBackColor = False
          '
          'ChkSerie
          '
          Me.ChkSerie.AutoSize = True
          Me.ChkSerie.Checked = True
          Me.ChkSerie.CheckState = System.Windows.Forms.CheckState.Checked
          Me.ChkSerie.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.ChkSerie.Location = New System.Drawing.Point(471, 82)
          Me.ChkSerie.Name = "ChkSerie"
          Me.ChkSerie.Size = New System.Drawing.Size(114, 17)
          Me.ChkSerie.TabIndex = 25
          Me.ChkSerie.Text = "Numero de Serie "
          Me.ChkSerie.UseVisualStyleBackColor = True
          '
          'ChkTransporte
          '
          Me.ChkTransporte.AutoSize = True
          Me.ChkTransporte.Checked = True
          Me.ChkTransporte.CheckState = System.Windows.Forms.CheckState.Checked
          Me.ChkTransporte.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.ChkTransporte.Location = New System.Drawing.Point(471, 105)
          Me.ChkTransporte.Name = "ChkTransporte"
          Me.ChkTransporte.Size = New System.Drawing.Size(80, 17)
          Me.ChkTransporte.TabIndex = 33
          Me.ChkTransporte.Text = "Transporte"
          Me.ChkTransporte.UseVisualStyleBackColor = True
          '
          'ChkNroDoc
          '
          Me.ChkNroDoc.AutoSize = True
          Me.ChkNroDoc.Checked = True
          Me.ChkNroDoc.CheckState = System.Windows.Forms.CheckState.Checked
          Me.ChkNroDoc.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.ChkNroDoc.Location = New System.Drawing.Point(471, 59)
          Me.ChkNroDoc.Name = "ChkNroDoc"
          Me.ChkNroDoc.Size = New System.Drawing.Size(146, 17)
          Me.ChkNroDoc.TabIndex = 34
          Me.ChkNroDoc.Text = "Numero de Documento"
          Me.ChkNroDoc.UseVisualStyleBackColor = True
          '
          'chkVendedores
          '
          Me.chkVendedores.AutoSize = True
          Me.chkVendedores.BackColor = System.Drawing.Color.Gainsboro
          Me.chkVendedores.Checked = True
          Me.chkVendedores.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkVendedores.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkVendedores.Location = New System.Drawing.Point(14, 105)
          Me.chkVendedores.Name = "chkVendedores"
          Me.chkVendedores.Size = New System.Drawing.Size(87, 17)
          Me.chkVendedores.TabIndex = 31
          Me.chkVendedores.Text = "Vendedores"
          Me.chkVendedores.UseVisualStyleBackColor = False
          '
          'ChkNroPedido
          '
          Me.ChkNroPedido.AutoSize = True
          Me.ChkNroPedido.Checked = True
          Me.ChkNroPedido.CheckState = System.Windows.Forms.CheckState.Checked
          Me.ChkNroPedido.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.ChkNroPedido.Location = New System.Drawing.Point(471, 36)
          Me.ChkNroPedido.Name = "ChkNroPedido"
          Me.ChkNroPedido.Size = New System.Drawing.Size(122, 17)
          Me.ChkNroPedido.TabIndex = 50
          Me.ChkNroPedido.Text = "Numero de Pedido"
          Me.ChkNroPedido.UseVisualStyleBackColor = True
          '
          'TabPage2
          '
          Me.TabPage2.Controls.Add(Me.TableLayoutPanel4)
          Me.TabPage2.Location = New System.Drawing.Point(4, 26)
          Me.TabPage2.Name = "TabPage2"
          Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
          Me.TabPage2.Size = New System.Drawing.Size(876, 533)
          Me.TabPage2.TabIndex = 1
          Me.TabPage2.Text = "Items"
          Me.TabPage2.UseVisualStyleBackColor = True
          '
          'TableLayoutPanel4
          '
          Me.TableLayoutPanel4.ColumnCount = 1
          Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
          Me.TableLayoutPanel4.Controls.Add(Me.TbItems, 0, 0)
          Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel6, 0, 1)
          Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
          Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 3)
          Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
          Me.TableLayoutPanel4.RowCount = 3
          Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 145.0!))
          Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 234.0!))
          Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
          Me.TableLayoutPanel4.Size = New System.Drawing.Size(870, 527)
          Me.TableLayoutPanel4.TabIndex = 39
          '
          'TbItems
          '
          Me.TbItems.ColumnCount = 5
          Me.TbItems.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 224.0!))
          Me.TbItems.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 176.0!))
          Me.TbItems.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
          Me.TbItems.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
          Me.TbItems.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
          Me.TbItems.Controls.Add(Me.chkTituloItems, 0, 0)
          Me.TbItems.Controls.Add(Me.chktipouni, 0, 1)
          Me.TbItems.Controls.Add(Me.Label16, 1, 0)
          Me.TbItems.Controls.Add(Me.nuItemsMaximos, 2, 0)
          Me.TbItems.Controls.Add(Me.nuItemLetra, 2, 1)
          Me.TbItems.Controls.Add(Me.Label7, 1, 1)
          Me.TbItems.Controls.Add(Me.chklotes, 0, 2)
          Me.TbItems.Controls.Add(Me.ChkDescribeAmplia, 0, 4)
          Me.TbItems.Dock = System.Windows.Forms.DockStyle.Fill
          Me.TbItems.Location = New System.Drawing.Point(3, 3)
          Me.TbItems.Name = "TbItems"
          Me.TbItems.RowCount = 6
          Me.TbItems.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
          Me.TbItems.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
          Me.TbItems.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
          Me.TbItems.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
          Me.TbItems.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
          Me.TbItems.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
          Me.TbItems.Size = New System.Drawing.Size(864, 139)
          Me.TbItems.TabIndex = 38
          '
          'chkTituloItems
          '
          Me.chkTituloItems.AutoSize = True
          Me.chkTituloItems.Checked = True
          Me.chkTituloItems.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkTituloItems.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkTituloItems.Location = New System.Drawing.Point(3, 3)
          Me.chkTituloItems.Name = "chkTituloItems"
          Me.chkTituloItems.Size = New System.Drawing.Size(144, 17)
          Me.chkTituloItems.TabIndex = 514
          Me.chkTituloItems.Text = "Mostrar Titulo de Items"
          Me.chkTituloItems.UseVisualStyleBackColor = True
          '
          'chktipouni
          '
          Me.chktipouni.AutoSize = True
          Me.chktipouni.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chktipouni.Location = New System.Drawing.Point(3, 26)
          Me.chktipouni.Name = "chktipouni"
          Me.chktipouni.Size = New System.Drawing.Size(123, 17)
          Me.chktipouni.TabIndex = 457
          Me.chktipouni.Text = "Tipo Unidad / Cant"
          Me.chktipouni.UseVisualStyleBackColor = True
          '
          'Label16
          '
          Me.Label16.AutoSize = True
          Me.Label16.Dock = System.Windows.Forms.DockStyle.Right
          Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.Label16.Location = New System.Drawing.Point(301, 0)
          Me.Label16.Name = "Label16"
          Me.Label16.Size = New System.Drawing.Size(96, 23)
          Me.Label16.TabIndex = 455
          Me.Label16.Text = "Items Maximos"
          Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
          '
          'nuItemsMaximos
          '
          Me.nuItemsMaximos.Location = New System.Drawing.Point(403, 3)
          Me.nuItemsMaximos.Name = "nuItemsMaximos"
          Me.nuItemsMaximos.Size = New System.Drawing.Size(52, 25)
          Me.nuItemsMaximos.TabIndex = 454
          Me.nuItemsMaximos.Value = New Decimal(New Integer() {10, 0, 0, 0})
          '
          'nuItemLetra
          '
          Me.nuItemLetra.Location = New System.Drawing.Point(403, 26)
          Me.nuItemLetra.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
          Me.nuItemLetra.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
          Me.nuItemLetra.Name = "nuItemLetra"
          Me.nuItemLetra.Size = New System.Drawing.Size(52, 25)
          Me.nuItemLetra.TabIndex = 478
          Me.nuItemLetra.Value = New Decimal(New Integer() {8, 0, 0, 0})
          '
          'Label7
          '
          Me.Label7.AutoSize = True
          Me.Label7.Dock = System.Windows.Forms.DockStyle.Right
          Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.Label7.Location = New System.Drawing.Point(297, 23)
          Me.Label7.Name = "Label7"
          Me.Label7.Size = New System.Drawing.Size(100, 23)
          Me.Label7.TabIndex = 479
          Me.Label7.Text = "Tamaño de Letras"
          Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
          '
          'chklotes
          '
          Me.chklotes.AutoSize = True
          Me.chklotes.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chklotes.Location = New System.Drawing.Point(3, 49)
          Me.chklotes.Name = "chklotes"
          Me.chklotes.Size = New System.Drawing.Size(170, 17)
          Me.chklotes.TabIndex = 458
          Me.chklotes.Text = "Mostrar Lotes y Vencimiento"
          Me.chklotes.UseVisualStyleBackColor = True
          '
          'ChkDescribeAmplia
          '
          Me.ChkDescribeAmplia.AutoSize = True
          Me.ChkDescribeAmplia.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.ChkDescribeAmplia.Location = New System.Drawing.Point(3, 95)
          Me.ChkDescribeAmplia.Name = "ChkDescribeAmplia"
          Me.ChkDescribeAmplia.Size = New System.Drawing.Size(199, 17)
          Me.ChkDescribeAmplia.TabIndex = 513
          Me.ChkDescribeAmplia.Text = "Ampliar descripción proxima linea"
          Me.ChkDescribeAmplia.UseVisualStyleBackColor = True
          '
          'TableLayoutPanel6
          '
          Me.TableLayoutPanel6.ColumnCount = 3
          Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
          Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 756.0!))
          Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
          Me.TableLayoutPanel6.Controls.Add(Me.Label10, 2, 0)
          Me.TableLayoutPanel6.Controls.Add(Me.PItems, 1, 0)
          Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
          Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 148)
          Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
          Me.TableLayoutPanel6.RowCount = 1
          Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
          Me.TableLayoutPanel6.Size = New System.Drawing.Size(864, 228)
          Me.TableLayoutPanel6.TabIndex = 37
          '
          'Label10
          '
          Me.Label10.AutoSize = True
          Me.Label10.Font = New System.Drawing.Font("Segoe UI", 8.0!)
          Me.Label10.Location = New System.Drawing.Point(813, 0)
          Me.Label10.Name = "Label10"
          Me.Label10.Size = New System.Drawing.Size(34, 13)
          Me.Label10.TabIndex = 36
          Me.Label10.Text = "21.59"
          '
          'PItems
          '
          Me.PItems.BackColor = System.Drawing.Color.White
          Me.PItems.Controls.Add(Me.chkPiezasItem)
          Me.PItems.Controls.Add(Me.chkTaxItem)
          Me.PItems.Controls.Add(Me.chkSubTotalItem)
          Me.PItems.Controls.Add(Me.chkDescPriceAjustItem)
          Me.PItems.Controls.Add(Me.chkPriceUnitItem)
          Me.PItems.Controls.Add(Me.chkGarantItem)
          Me.PItems.Controls.Add(Me.chkDescribeItem)
          Me.PItems.Controls.Add(Me.chkCodigoItem)
          Me.PItems.Controls.Add(Me.chkCantidadItem)
          Me.PItems.Dock = System.Windows.Forms.DockStyle.Fill
          Me.PItems.Location = New System.Drawing.Point(57, 3)
          Me.PItems.Name = "PItems"
          Me.PItems.Size = New System.Drawing.Size(750, 222)
          Me.PItems.TabIndex = 0
          '
          'chkPiezasItem
          '
          Me.chkPiezasItem.BackColor = System.Drawing.Color.LightSteelBlue
          Me.chkPiezasItem.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkPiezasItem.Location = New System.Drawing.Point(702, 3)
          Me.chkPiezasItem.Name = "chkPiezasItem"
          Me.chkPiezasItem.Size = New System.Drawing.Size(45, 216)
          Me.chkPiezasItem.TabIndex = 513
          Me.chkPiezasItem.Text = "Nro Piezas"
          Me.chkPiezasItem.UseVisualStyleBackColor = False
          '
          'chkTaxItem
          '
          Me.chkTaxItem.BackColor = System.Drawing.Color.LightSteelBlue
          Me.chkTaxItem.Checked = True
          Me.chkTaxItem.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkTaxItem.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkTaxItem.Location = New System.Drawing.Point(665, 3)
          Me.chkTaxItem.Name = "chkTaxItem"
          Me.chkTaxItem.Size = New System.Drawing.Size(31, 216)
          Me.chkTaxItem.TabIndex = 512
          Me.chkTaxItem.Text = "Impuesto"
          Me.chkTaxItem.UseVisualStyleBackColor = False
          '
          'chkSubTotalItem
          '
          Me.chkSubTotalItem.BackColor = System.Drawing.Color.PaleGreen
          Me.chkSubTotalItem.Checked = True
          Me.chkSubTotalItem.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkSubTotalItem.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkSubTotalItem.Location = New System.Drawing.Point(583, 3)
          Me.chkSubTotalItem.Name = "chkSubTotalItem"
          Me.chkSubTotalItem.Size = New System.Drawing.Size(76, 216)
          Me.chkSubTotalItem.TabIndex = 511
          Me.chkSubTotalItem.Text = "Sub Total"
          Me.chkSubTotalItem.UseVisualStyleBackColor = False
          '
          'chkDescPriceAjustItem
          '
          Me.chkDescPriceAjustItem.BackColor = System.Drawing.Color.LightSteelBlue
          Me.chkDescPriceAjustItem.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkDescPriceAjustItem.Location = New System.Drawing.Point(501, 3)
          Me.chkDescPriceAjustItem.Name = "chkDescPriceAjustItem"
          Me.chkDescPriceAjustItem.Size = New System.Drawing.Size(76, 216)
          Me.chkDescPriceAjustItem.TabIndex = 510
          Me.chkDescPriceAjustItem.Text = "% Desc y Precio Ajustado"
          Me.chkDescPriceAjustItem.UseVisualStyleBackColor = False
          '
          'chkPriceUnitItem
          '
          Me.chkPriceUnitItem.BackColor = System.Drawing.Color.PaleGreen
          Me.chkPriceUnitItem.Checked = True
          Me.chkPriceUnitItem.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkPriceUnitItem.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkPriceUnitItem.Location = New System.Drawing.Point(419, 3)
          Me.chkPriceUnitItem.Name = "chkPriceUnitItem"
          Me.chkPriceUnitItem.Size = New System.Drawing.Size(76, 216)
          Me.chkPriceUnitItem.TabIndex = 509
          Me.chkPriceUnitItem.Text = "Precio Uni"
          Me.chkPriceUnitItem.UseVisualStyleBackColor = False
          '
          'chkGarantItem
          '
          Me.chkGarantItem.BackColor = System.Drawing.Color.LightSteelBlue
          Me.chkGarantItem.Checked = True
          Me.chkGarantItem.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkGarantItem.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkGarantItem.Location = New System.Drawing.Point(348, 3)
          Me.chkGarantItem.Name = "chkGarantItem"
          Me.chkGarantItem.Size = New System.Drawing.Size(65, 216)
          Me.chkGarantItem.TabIndex = 508
          Me.chkGarantItem.Text = "Garantía"
          Me.chkGarantItem.UseVisualStyleBackColor = False
          '
          'chkDescribeItem
          '
          Me.chkDescribeItem.BackColor = System.Drawing.Color.PaleGreen
          Me.chkDescribeItem.Checked = True
          Me.chkDescribeItem.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkDescribeItem.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkDescribeItem.Location = New System.Drawing.Point(144, 3)
          Me.chkDescribeItem.Name = "chkDescribeItem"
          Me.chkDescribeItem.Size = New System.Drawing.Size(198, 216)
          Me.chkDescribeItem.TabIndex = 507
          Me.chkDescribeItem.Text = "Descripción"
          Me.chkDescribeItem.UseVisualStyleBackColor = False
          '
          'chkCodigoItem
          '
          Me.chkCodigoItem.BackColor = System.Drawing.Color.LightSteelBlue
          Me.chkCodigoItem.Checked = True
          Me.chkCodigoItem.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkCodigoItem.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkCodigoItem.Location = New System.Drawing.Point(72, 3)
          Me.chkCodigoItem.Name = "chkCodigoItem"
          Me.chkCodigoItem.Size = New System.Drawing.Size(68, 216)
          Me.chkCodigoItem.TabIndex = 506
          Me.chkCodigoItem.Text = "Código"
          Me.chkCodigoItem.UseVisualStyleBackColor = False
          '
          'chkCantidadItem
          '
          Me.chkCantidadItem.BackColor = System.Drawing.Color.PaleGreen
          Me.chkCantidadItem.Checked = True
          Me.chkCantidadItem.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkCantidadItem.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkCantidadItem.Location = New System.Drawing.Point(3, 3)
          Me.chkCantidadItem.Name = "chkCantidadItem"
          Me.chkCantidadItem.Size = New System.Drawing.Size(63, 216)
          Me.chkCantidadItem.TabIndex = 505
          Me.chkCantidadItem.Text = "Cantidad"
          Me.chkCantidadItem.UseVisualStyleBackColor = False
          '
          'TabPage3
          '
          Me.TabPage3.Controls.Add(Me.TableLayoutPanel7)
          Me.TabPage3.Location = New System.Drawing.Point(4, 26)
          Me.TabPage3.Name = "TabPage3"
          Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
          Me.TabPage3.Size = New System.Drawing.Size(876, 533)
          Me.TabPage3.TabIndex = 2
          Me.TabPage3.Text = "Finales"
          Me.TabPage3.UseVisualStyleBackColor = True
          '
          'TableLayoutPanel7
          '
          Me.TableLayoutPanel7.ColumnCount = 1
          Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
          Me.TableLayoutPanel7.Controls.Add(Me.TbFinals, 0, 0)
          Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel9, 0, 1)
          Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
          Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 3)
          Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
          Me.TableLayoutPanel7.RowCount = 2
          Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 98.0!))
          Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
          Me.TableLayoutPanel7.Size = New System.Drawing.Size(870, 527)
          Me.TableLayoutPanel7.TabIndex = 39
          '
          'TbFinals
          '
          Me.TbFinals.ColumnCount = 5
          Me.TbFinals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
          Me.TbFinals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 204.0!))
          Me.TbFinals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
          Me.TbFinals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
          Me.TbFinals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
          Me.TbFinals.Controls.Add(Me.Label3, 1, 0)
          Me.TbFinals.Controls.Add(Me.nuLetrasDetalles, 2, 0)
          Me.TbFinals.Controls.Add(Me.Label2, 1, 1)
          Me.TbFinals.Controls.Add(Me.Label5, 1, 2)
          Me.TbFinals.Controls.Add(Me.nuLetrasSubTotal, 2, 1)
          Me.TbFinals.Controls.Add(Me.nuLetrasTotalaPagar, 2, 2)
          Me.TbFinals.Dock = System.Windows.Forms.DockStyle.Fill
          Me.TbFinals.Location = New System.Drawing.Point(3, 3)
          Me.TbFinals.Name = "TbFinals"
          Me.TbFinals.RowCount = 3
          Me.TbFinals.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
          Me.TbFinals.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
          Me.TbFinals.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
          Me.TbFinals.Size = New System.Drawing.Size(864, 92)
          Me.TbFinals.TabIndex = 39
          '
          'Label3
          '
          Me.Label3.AutoSize = True
          Me.Label3.Dock = System.Windows.Forms.DockStyle.Right
          Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.Label3.Location = New System.Drawing.Point(254, 0)
          Me.Label3.Name = "Label3"
          Me.Label3.Size = New System.Drawing.Size(143, 30)
          Me.Label3.TabIndex = 480
          Me.Label3.Text = "Tamaño de Letras detalles"
          Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
          '
          'nuLetrasDetalles
          '
          Me.nuLetrasDetalles.Location = New System.Drawing.Point(403, 3)
          Me.nuLetrasDetalles.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
          Me.nuLetrasDetalles.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
          Me.nuLetrasDetalles.Name = "nuLetrasDetalles"
          Me.nuLetrasDetalles.Size = New System.Drawing.Size(52, 25)
          Me.nuLetrasDetalles.TabIndex = 478
          Me.nuLetrasDetalles.Value = New Decimal(New Integer() {8, 0, 0, 0})
          '
          'Label2
          '
          Me.Label2.AutoSize = True
          Me.Label2.Dock = System.Windows.Forms.DockStyle.Right
          Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.Label2.Location = New System.Drawing.Point(235, 30)
          Me.Label2.Name = "Label2"
          Me.Label2.Size = New System.Drawing.Size(162, 30)
          Me.Label2.TabIndex = 481
          Me.Label2.Text = "Tamaño de Letras sub Totales"
          Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
          '
          'Label5
          '
          Me.Label5.AutoSize = True
          Me.Label5.Dock = System.Windows.Forms.DockStyle.Right
          Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.Label5.Location = New System.Drawing.Point(226, 60)
          Me.Label5.Name = "Label5"
          Me.Label5.Size = New System.Drawing.Size(171, 32)
          Me.Label5.TabIndex = 482
          Me.Label5.Text = "Tamaño de Letras Total a Pagar"
          Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
          '
          'nuLetrasSubTotal
          '
          Me.nuLetrasSubTotal.Location = New System.Drawing.Point(403, 33)
          Me.nuLetrasSubTotal.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
          Me.nuLetrasSubTotal.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
          Me.nuLetrasSubTotal.Name = "nuLetrasSubTotal"
          Me.nuLetrasSubTotal.Size = New System.Drawing.Size(52, 25)
          Me.nuLetrasSubTotal.TabIndex = 483
          Me.nuLetrasSubTotal.Value = New Decimal(New Integer() {8, 0, 0, 0})
          '
          'nuLetrasTotalaPagar
          '
          Me.nuLetrasTotalaPagar.Location = New System.Drawing.Point(403, 63)
          Me.nuLetrasTotalaPagar.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
          Me.nuLetrasTotalaPagar.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
          Me.nuLetrasTotalaPagar.Name = "nuLetrasTotalaPagar"
          Me.nuLetrasTotalaPagar.Size = New System.Drawing.Size(52, 25)
          Me.nuLetrasTotalaPagar.TabIndex = 484
          Me.nuLetrasTotalaPagar.Value = New Decimal(New Integer() {8, 0, 0, 0})
          '
          'TableLayoutPanel9
          '
          Me.TableLayoutPanel9.ColumnCount = 3
          Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
          Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 756.0!))
          Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
          Me.TableLayoutPanel9.Controls.Add(Me.Label15, 2, 0)
          Me.TableLayoutPanel9.Controls.Add(Me.Pfinal, 1, 0)
          Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
          Me.TableLayoutPanel9.Location = New System.Drawing.Point(3, 101)
          Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
          Me.TableLayoutPanel9.RowCount = 1
          Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
          Me.TableLayoutPanel9.Size = New System.Drawing.Size(864, 423)
          Me.TableLayoutPanel9.TabIndex = 37
          '
          'Label15
          '
          Me.Label15.AutoSize = True
          Me.Label15.Font = New System.Drawing.Font("Segoe UI", 8.0!)
          Me.Label15.Location = New System.Drawing.Point(813, 0)
          Me.Label15.Name = "Label15"
          Me.Label15.Size = New System.Drawing.Size(34, 13)
          Me.Label15.TabIndex = 36
          Me.Label15.Text = "21.59"
          '
          'Pfinal
          '
          Me.Pfinal.BackColor = System.Drawing.Color.White
          Me.Pfinal.Controls.Add(Me.chkGastosReemb)
          Me.Pfinal.Controls.Add(Me.chkTotalTShow)
          Me.Pfinal.Controls.Add(Me.chkTotalT)
          Me.Pfinal.Controls.Add(Me.chkImpuestoShowT4)
          Me.Pfinal.Controls.Add(Me.chkBi4T)
          Me.Pfinal.Controls.Add(Me.chkBiPorcentT3)
          Me.Pfinal.Controls.Add(Me.chkImpuestoShowT3)
          Me.Pfinal.Controls.Add(Me.chkBi3T)
          Me.Pfinal.Controls.Add(Me.chkBiPorcentT2)
          Me.Pfinal.Controls.Add(Me.chkImpuestoShowT2)
          Me.Pfinal.Controls.Add(Me.chkBi2T)
          Me.Pfinal.Controls.Add(Me.chkBiPorcentT1)
          Me.Pfinal.Controls.Add(Me.chkImpuestoShowT1)
          Me.Pfinal.Controls.Add(Me.chkBi1T)
          Me.Pfinal.Controls.Add(Me.ChkExentoTShow)
          Me.Pfinal.Controls.Add(Me.chkExentoT)
          Me.Pfinal.Controls.Add(Me.ChkRetISLR)
          Me.Pfinal.Controls.Add(Me.ChkRetTax)
          Me.Pfinal.Controls.Add(Me.chkImpuestoPercShow)
          Me.Pfinal.Controls.Add(Me.chkBaseImp4)
          Me.Pfinal.Controls.Add(Me.chkBaseImpPorcent3)
          Me.Pfinal.Controls.Add(Me.chkImpuestoShow3)
          Me.Pfinal.Controls.Add(Me.chkBaseImp3)
          Me.Pfinal.Controls.Add(Me.chkBaseImpPorcent2)
          Me.Pfinal.Controls.Add(Me.chkImpuestoShow2)
          Me.Pfinal.Controls.Add(Me.chkBaseImp2)
          Me.Pfinal.Controls.Add(Me.chkGastosReembShow)
          Me.Pfinal.Controls.Add(Me.chkVacio5)
          Me.Pfinal.Controls.Add(Me.chkVacio4)
          Me.Pfinal.Controls.Add(Me.chkVacio3)
          Me.Pfinal.Controls.Add(Me.chkPiezasShow)
          Me.Pfinal.Controls.Add(Me.chkPiezas)
          Me.Pfinal.Controls.Add(Me.ChkObservacionesShow)
          Me.Pfinal.Controls.Add(Me.chkMsgextraOrdinaryShow)
          Me.Pfinal.Controls.Add(Me.chkLeyendaTerceShow)
          Me.Pfinal.Controls.Add(Me.chkTotalaPagarShow)
          Me.Pfinal.Controls.Add(Me.chkTotalaPagar)
          Me.Pfinal.Controls.Add(Me.chkIgetfporcent)
          Me.Pfinal.Controls.Add(Me.chkIgtfShow)
          Me.Pfinal.Controls.Add(Me.chkIgtf)
          Me.Pfinal.Controls.Add(Me.chkOperacionesTotalShow)
          Me.Pfinal.Controls.Add(Me.chkOperacionesTotal)
          Me.Pfinal.Controls.Add(Me.chkBaseImpPorcent1)
          Me.Pfinal.Controls.Add(Me.chkImpuestoShow1)
          Me.Pfinal.Controls.Add(Me.chkBaseImp1)
          Me.Pfinal.Controls.Add(Me.chkExentoShow)
          Me.Pfinal.Controls.Add(Me.chkExento)
          Me.Pfinal.Controls.Add(Me.chkRecargoPorcent)
          Me.Pfinal.Controls.Add(Me.ChkRecargoShow)
          Me.Pfinal.Controls.Add(Me.chkRecargo)
          Me.Pfinal.Controls.Add(Me.chkDctoPOrcent)
          Me.Pfinal.Controls.Add(Me.chkDctoShow)
          Me.Pfinal.Controls.Add(Me.chkDcto)
          Me.Pfinal.Controls.Add(Me.chkTotalLetrasShow)
          Me.Pfinal.Controls.Add(Me.chkSubTotalShow)
          Me.Pfinal.Controls.Add(Me.chkLeyendaMonedaShow)
          Me.Pfinal.Controls.Add(Me.chkLineafirmaShow)
          Me.Pfinal.Controls.Add(Me.chkCodigoBarraShow)
          Me.Pfinal.Controls.Add(Me.chkMediosShow)
          Me.Pfinal.Controls.Add(Me.chkItemsShow)
          Me.Pfinal.Controls.Add(Me.chkItems)
          Me.Pfinal.Controls.Add(Me.chkSubTotal)
          Me.Pfinal.Dock = System.Windows.Forms.DockStyle.Fill
          Me.Pfinal.Location = New System.Drawing.Point(57, 3)
          Me.Pfinal.Name = "Pfinal"
          Me.Pfinal.Size = New System.Drawing.Size(750, 417)
          Me.Pfinal.TabIndex = 0
          '
          'chkGastosReemb
          '
          Me.chkGastosReemb.AutoSize = True
          Me.chkGastosReemb.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkGastosReemb.Location = New System.Drawing.Point(394, 111)
          Me.chkGastosReemb.Name = "chkGastosReemb"
          Me.chkGastosReemb.Size = New System.Drawing.Size(110, 17)
          Me.chkGastosReemb.TabIndex = 570
          Me.chkGastosReemb.Text = "T. Gastos Reemb"
          Me.chkGastosReemb.UseVisualStyleBackColor = True
          '
          'chkTotalTShow
          '
          Me.chkTotalTShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkTotalTShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkTotalTShow.Location = New System.Drawing.Point(250, 194)
          Me.chkTotalTShow.Name = "chkTotalTShow"
          Me.chkTotalTShow.Size = New System.Drawing.Size(128, 19)
          Me.chkTotalTShow.TabIndex = 569
          Me.chkTotalTShow.Text = "Total a Pagar Terceros"
          Me.chkTotalTShow.UseVisualStyleBackColor = False
          '
          'chkTotalT
          '
          Me.chkTotalT.AutoSize = True
          Me.chkTotalT.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkTotalT.Location = New System.Drawing.Point(102, 196)
          Me.chkTotalT.Name = "chkTotalT"
          Me.chkTotalT.Size = New System.Drawing.Size(103, 17)
          Me.chkTotalT.TabIndex = 568
          Me.chkTotalT.Text = "Total a Terceros"
          Me.chkTotalT.UseVisualStyleBackColor = True
          '
          'chkImpuestoShowT4
          '
          Me.chkImpuestoShowT4.BackColor = System.Drawing.Color.LightCyan
          Me.chkImpuestoShowT4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkImpuestoShowT4.Location = New System.Drawing.Point(250, 170)
          Me.chkImpuestoShowT4.Name = "chkImpuestoShowT4"
          Me.chkImpuestoShowT4.Size = New System.Drawing.Size(128, 22)
          Me.chkImpuestoShowT4.TabIndex = 567
          Me.chkImpuestoShowT4.Text = "Total Impuesto Percibido"
          Me.chkImpuestoShowT4.UseVisualStyleBackColor = False
          '
          'chkBi4T
          '
          Me.chkBi4T.AutoSize = True
          Me.chkBi4T.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkBi4T.Location = New System.Drawing.Point(102, 172)
          Me.chkBi4T.Name = "chkBi4T"
          Me.chkBi4T.Size = New System.Drawing.Size(137, 17)
          Me.chkBi4T.TabIndex = 566
          Me.chkBi4T.Text = "T. Base Imp. Percibido"
          Me.chkBi4T.UseVisualStyleBackColor = True
          '
          'chkBiPorcentT3
          '
          Me.chkBiPorcentT3.AutoSize = True
          Me.chkBiPorcentT3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkBiPorcentT3.Location = New System.Drawing.Point(214, 153)
          Me.chkBiPorcentT3.Name = "chkBiPorcentT3"
          Me.chkBiPorcentT3.Size = New System.Drawing.Size(35, 17)
          Me.chkBiPorcentT3.TabIndex = 565
          Me.chkBiPorcentT3.Text = "%"
          Me.chkBiPorcentT3.UseVisualStyleBackColor = True
          '
          'chkImpuestoShowT3
          '
          Me.chkImpuestoShowT3.BackColor = System.Drawing.Color.LightCyan
          Me.chkImpuestoShowT3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkImpuestoShowT3.Location = New System.Drawing.Point(250, 148)
          Me.chkImpuestoShowT3.Name = "chkImpuestoShowT3"
          Me.chkImpuestoShowT3.Size = New System.Drawing.Size(128, 22)
          Me.chkImpuestoShowT3.TabIndex = 564
          Me.chkImpuestoShowT3.Text = "Total Impuesto 3"
          Me.chkImpuestoShowT3.UseVisualStyleBackColor = False
          '
          'chkBi3T
          '
          Me.chkBi3T.AutoSize = True
          Me.chkBi3T.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkBi3T.Location = New System.Drawing.Point(102, 151)
          Me.chkBi3T.Name = "chkBi3T"
          Me.chkBi3T.Size = New System.Drawing.Size(117, 17)
          Me.chkBi3T.TabIndex = 563
          Me.chkBi3T.Text = "T. Base Imp. Imp 3"
          Me.chkBi3T.UseVisualStyleBackColor = True
          '
          'chkBiPorcentT2
          '
          Me.chkBiPorcentT2.AutoSize = True
          Me.chkBiPorcentT2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkBiPorcentT2.Location = New System.Drawing.Point(214, 134)
          Me.chkBiPorcentT2.Name = "chkBiPorcentT2"
          Me.chkBiPorcentT2.Size = New System.Drawing.Size(35, 17)
          Me.chkBiPorcentT2.TabIndex = 562
          Me.chkBiPorcentT2.Text = "%"
          Me.chkBiPorcentT2.UseVisualStyleBackColor = True
          '
          'chkImpuestoShowT2
          '
          Me.chkImpuestoShowT2.BackColor = System.Drawing.Color.LightCyan
          Me.chkImpuestoShowT2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkImpuestoShowT2.Location = New System.Drawing.Point(250, 129)
          Me.chkImpuestoShowT2.Name = "chkImpuestoShowT2"
          Me.chkImpuestoShowT2.Size = New System.Drawing.Size(128, 22)
          Me.chkImpuestoShowT2.TabIndex = 561
          Me.chkImpuestoShowT2.Text = "Total Impuesto 2"
          Me.chkImpuestoShowT2.UseVisualStyleBackColor = False
          '
          'chkBi2T
          '
          Me.chkBi2T.AutoSize = True
          Me.chkBi2T.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkBi2T.Location = New System.Drawing.Point(102, 132)
          Me.chkBi2T.Name = "chkBi2T"
          Me.chkBi2T.Size = New System.Drawing.Size(120, 17)
          Me.chkBi2T.TabIndex = 560
          Me.chkBi2T.Text = "T. Base Imp. Imp 2 "
          Me.chkBi2T.UseVisualStyleBackColor = True
          '
          'chkBiPorcentT1
          '
          Me.chkBiPorcentT1.AutoSize = True
          Me.chkBiPorcentT1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkBiPorcentT1.Location = New System.Drawing.Point(214, 113)
          Me.chkBiPorcentT1.Name = "chkBiPorcentT1"
          Me.chkBiPorcentT1.Size = New System.Drawing.Size(35, 17)
          Me.chkBiPorcentT1.TabIndex = 559
          Me.chkBiPorcentT1.Text = "%"
          Me.chkBiPorcentT1.UseVisualStyleBackColor = True
          '
          'chkImpuestoShowT1
          '
          Me.chkImpuestoShowT1.BackColor = System.Drawing.Color.LightCyan
          Me.chkImpuestoShowT1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkImpuestoShowT1.Location = New System.Drawing.Point(250, 108)
          Me.chkImpuestoShowT1.Name = "chkImpuestoShowT1"
          Me.chkImpuestoShowT1.Size = New System.Drawing.Size(128, 22)
          Me.chkImpuestoShowT1.TabIndex = 558
          Me.chkImpuestoShowT1.Text = "Total Impuesto 1"
          Me.chkImpuestoShowT1.UseVisualStyleBackColor = False
          '
          'chkBi1T
          '
          Me.chkBi1T.AutoSize = True
          Me.chkBi1T.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkBi1T.Location = New System.Drawing.Point(102, 111)
          Me.chkBi1T.Name = "chkBi1T"
          Me.chkBi1T.Size = New System.Drawing.Size(117, 17)
          Me.chkBi1T.TabIndex = 557
          Me.chkBi1T.Text = "T. Base Imp. Imp 1"
          Me.chkBi1T.UseVisualStyleBackColor = True
          '
          'ChkExentoTShow
          '
          Me.ChkExentoTShow.BackColor = System.Drawing.Color.LightCyan
          Me.ChkExentoTShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.ChkExentoTShow.Location = New System.Drawing.Point(250, 85)
          Me.ChkExentoTShow.Name = "ChkExentoTShow"
          Me.ChkExentoTShow.Size = New System.Drawing.Size(128, 22)
          Me.ChkExentoTShow.TabIndex = 556
          Me.ChkExentoTShow.Text = "Monto Exento"
          Me.ChkExentoTShow.UseVisualStyleBackColor = False
          '
          'chkExentoT
          '
          Me.chkExentoT.AutoSize = True
          Me.chkExentoT.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkExentoT.Location = New System.Drawing.Point(102, 88)
          Me.chkExentoT.Name = "chkExentoT"
          Me.chkExentoT.Size = New System.Drawing.Size(88, 17)
          Me.chkExentoT.TabIndex = 555
          Me.chkExentoT.Text = "Total Exento"
          Me.chkExentoT.UseVisualStyleBackColor = True
          '
          'ChkRetISLR
          '
          Me.ChkRetISLR.BackColor = System.Drawing.Color.LightCyan
          Me.ChkRetISLR.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.ChkRetISLR.Location = New System.Drawing.Point(15, 243)
          Me.ChkRetISLR.Name = "ChkRetISLR"
          Me.ChkRetISLR.Size = New System.Drawing.Size(153, 16)
          Me.ChkRetISLR.TabIndex = 554
          Me.ChkRetISLR.Text = "Total Retención ISLR"
          Me.ChkRetISLR.UseVisualStyleBackColor = False
          '
          'ChkRetTax
          '
          Me.ChkRetTax.BackColor = System.Drawing.Color.LightCyan
          Me.ChkRetTax.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.ChkRetTax.Location = New System.Drawing.Point(15, 221)
          Me.ChkRetTax.Name = "ChkRetTax"
          Me.ChkRetTax.Size = New System.Drawing.Size(153, 16)
          Me.ChkRetTax.TabIndex = 553
          Me.ChkRetTax.Text = "Total Retención Imp"
          Me.ChkRetTax.UseVisualStyleBackColor = False
          '
          'chkImpuestoPercShow
          '
          Me.chkImpuestoPercShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkImpuestoPercShow.Checked = True
          Me.chkImpuestoPercShow.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkImpuestoPercShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkImpuestoPercShow.Location = New System.Drawing.Point(542, 196)
          Me.chkImpuestoPercShow.Name = "chkImpuestoPercShow"
          Me.chkImpuestoPercShow.Size = New System.Drawing.Size(128, 22)
          Me.chkImpuestoPercShow.TabIndex = 552
          Me.chkImpuestoPercShow.Text = "Total Impuesto Percibido"
          Me.chkImpuestoPercShow.UseVisualStyleBackColor = False
          '
          'chkBaseImp4
          '
          Me.chkBaseImp4.AutoSize = True
          Me.chkBaseImp4.Checked = True
          Me.chkBaseImp4.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkBaseImp4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkBaseImp4.Location = New System.Drawing.Point(394, 198)
          Me.chkBaseImp4.Name = "chkBaseImp4"
          Me.chkBaseImp4.Size = New System.Drawing.Size(137, 17)
          Me.chkBaseImp4.TabIndex = 551
          Me.chkBaseImp4.Text = "T. Base Imp. Percibido"
          Me.chkBaseImp4.UseVisualStyleBackColor = True
          '
          'chkBaseImpPorcent3
          '
          Me.chkBaseImpPorcent3.AutoSize = True
          Me.chkBaseImpPorcent3.Checked = True
          Me.chkBaseImpPorcent3.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkBaseImpPorcent3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkBaseImpPorcent3.Location = New System.Drawing.Point(506, 179)
          Me.chkBaseImpPorcent3.Name = "chkBaseImpPorcent3"
          Me.chkBaseImpPorcent3.Size = New System.Drawing.Size(35, 17)
          Me.chkBaseImpPorcent3.TabIndex = 550
          Me.chkBaseImpPorcent3.Text = "%"
          Me.chkBaseImpPorcent3.UseVisualStyleBackColor = True
          '
          'chkImpuestoShow3
          '
          Me.chkImpuestoShow3.BackColor = System.Drawing.Color.LightCyan
          Me.chkImpuestoShow3.Checked = True
          Me.chkImpuestoShow3.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkImpuestoShow3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkImpuestoShow3.Location = New System.Drawing.Point(542, 174)
          Me.chkImpuestoShow3.Name = "chkImpuestoShow3"
          Me.chkImpuestoShow3.Size = New System.Drawing.Size(128, 22)
          Me.chkImpuestoShow3.TabIndex = 549
          Me.chkImpuestoShow3.Text = "Total Impuesto 3"
          Me.chkImpuestoShow3.UseVisualStyleBackColor = False
          '
          'chkBaseImp3
          '
          Me.chkBaseImp3.AutoSize = True
          Me.chkBaseImp3.Checked = True
          Me.chkBaseImp3.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkBaseImp3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkBaseImp3.Location = New System.Drawing.Point(394, 177)
          Me.chkBaseImp3.Name = "chkBaseImp3"
          Me.chkBaseImp3.Size = New System.Drawing.Size(117, 17)
          Me.chkBaseImp3.TabIndex = 548
          Me.chkBaseImp3.Text = "T. Base Imp. Imp 3"
          Me.chkBaseImp3.UseVisualStyleBackColor = True
          '
          'chkBaseImpPorcent2
          '
          Me.chkBaseImpPorcent2.AutoSize = True
          Me.chkBaseImpPorcent2.Checked = True
          Me.chkBaseImpPorcent2.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkBaseImpPorcent2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkBaseImpPorcent2.Location = New System.Drawing.Point(506, 160)
          Me.chkBaseImpPorcent2.Name = "chkBaseImpPorcent2"
          Me.chkBaseImpPorcent2.Size = New System.Drawing.Size(35, 17)
          Me.chkBaseImpPorcent2.TabIndex = 547
          Me.chkBaseImpPorcent2.Text = "%"
          Me.chkBaseImpPorcent2.UseVisualStyleBackColor = True
          '
          'chkImpuestoShow2
          '
          Me.chkImpuestoShow2.BackColor = System.Drawing.Color.LightCyan
          Me.chkImpuestoShow2.Checked = True
          Me.chkImpuestoShow2.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkImpuestoShow2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkImpuestoShow2.Location = New System.Drawing.Point(542, 155)
          Me.chkImpuestoShow2.Name = "chkImpuestoShow2"
          Me.chkImpuestoShow2.Size = New System.Drawing.Size(128, 22)
          Me.chkImpuestoShow2.TabIndex = 546
          Me.chkImpuestoShow2.Text = "Total Impuesto 2"
          Me.chkImpuestoShow2.UseVisualStyleBackColor = False
          '
          'chkBaseImp2
          '
          Me.chkBaseImp2.AutoSize = True
          Me.chkBaseImp2.Checked = True
          Me.chkBaseImp2.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkBaseImp2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkBaseImp2.Location = New System.Drawing.Point(394, 158)
          Me.chkBaseImp2.Name = "chkBaseImp2"
          Me.chkBaseImp2.Size = New System.Drawing.Size(120, 17)
          Me.chkBaseImp2.TabIndex = 545
          Me.chkBaseImp2.Text = "T. Base Imp. Imp 2 "
          Me.chkBaseImp2.UseVisualStyleBackColor = True
          '
          'chkGastosReembShow
          '
          Me.chkGastosReembShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkGastosReembShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkGastosReembShow.Location = New System.Drawing.Point(542, 111)
          Me.chkGastosReembShow.Name = "chkGastosReembShow"
          Me.chkGastosReembShow.Size = New System.Drawing.Size(140, 16)
          Me.chkGastosReembShow.TabIndex = 544
          Me.chkGastosReembShow.Text = "Total Gastos Reemb"
          Me.chkGastosReembShow.UseVisualStyleBackColor = False
          '
          'chkVacio5
          '
          Me.chkVacio5.BackColor = System.Drawing.Color.LightBlue
          Me.chkVacio5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkVacio5.Location = New System.Drawing.Point(576, 398)
          Me.chkVacio5.Name = "chkVacio5"
          Me.chkVacio5.Size = New System.Drawing.Size(66, 16)
          Me.chkVacio5.TabIndex = 543
          Me.chkVacio5.Text = "Leyenda Moneda"
          Me.chkVacio5.UseVisualStyleBackColor = False
          Me.chkVacio5.Visible = False
          '
          'chkVacio4
          '
          Me.chkVacio4.BackColor = System.Drawing.Color.LightBlue
          Me.chkVacio4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkVacio4.Location = New System.Drawing.Point(648, 398)
          Me.chkVacio4.Name = "chkVacio4"
          Me.chkVacio4.Size = New System.Drawing.Size(66, 16)
          Me.chkVacio4.TabIndex = 542
          Me.chkVacio4.Text = "Leyenda Moneda"
          Me.chkVacio4.UseVisualStyleBackColor = False
          Me.chkVacio4.Visible = False
          '
          'chkVacio3
          '
          Me.chkVacio3.BackColor = System.Drawing.Color.LightBlue
          Me.chkVacio3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkVacio3.Location = New System.Drawing.Point(504, 398)
          Me.chkVacio3.Name = "chkVacio3"
          Me.chkVacio3.Size = New System.Drawing.Size(66, 16)
          Me.chkVacio3.TabIndex = 541
          Me.chkVacio3.Text = "Leyenda Moneda"
          Me.chkVacio3.UseVisualStyleBackColor = False
          Me.chkVacio3.Visible = False
          '
          'chkPiezasShow
          '
          Me.chkPiezasShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkPiezasShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkPiezasShow.Location = New System.Drawing.Point(279, 15)
          Me.chkPiezasShow.Name = "chkPiezasShow"
          Me.chkPiezasShow.Size = New System.Drawing.Size(95, 21)
          Me.chkPiezasShow.TabIndex = 538
          Me.chkPiezasShow.Text = "Cant Piezas"
          Me.chkPiezasShow.UseVisualStyleBackColor = False
          '
          'chkPiezas
          '
          Me.chkPiezas.AutoSize = True
          Me.chkPiezas.BackColor = System.Drawing.Color.Gainsboro
          Me.chkPiezas.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkPiezas.Location = New System.Drawing.Point(193, 15)
          Me.chkPiezas.Name = "chkPiezas"
          Me.chkPiezas.Size = New System.Drawing.Size(84, 17)
          Me.chkPiezas.TabIndex = 537
          Me.chkPiezas.Text = "Total Piezas"
          Me.chkPiezas.UseVisualStyleBackColor = False
          '
          'ChkObservacionesShow
          '
          Me.ChkObservacionesShow.BackColor = System.Drawing.Color.LightCyan
          Me.ChkObservacionesShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.ChkObservacionesShow.Location = New System.Drawing.Point(15, 290)
          Me.ChkObservacionesShow.Name = "ChkObservacionesShow"
          Me.ChkObservacionesShow.Size = New System.Drawing.Size(363, 24)
          Me.ChkObservacionesShow.TabIndex = 536
          Me.ChkObservacionesShow.Text = "Observaciones"
          Me.ChkObservacionesShow.UseVisualStyleBackColor = False
          '
          'chkMsgextraOrdinaryShow
          '
          Me.chkMsgextraOrdinaryShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkMsgextraOrdinaryShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkMsgextraOrdinaryShow.Location = New System.Drawing.Point(15, 317)
          Me.chkMsgextraOrdinaryShow.Name = "chkMsgextraOrdinaryShow"
          Me.chkMsgextraOrdinaryShow.Size = New System.Drawing.Size(710, 24)
          Me.chkMsgextraOrdinaryShow.TabIndex = 535
          Me.chkMsgextraOrdinaryShow.Text = "Mensaje extraordinario"
          Me.chkMsgextraOrdinaryShow.UseVisualStyleBackColor = False
          '
          'chkLeyendaTerceShow
          '
          Me.chkLeyendaTerceShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkLeyendaTerceShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkLeyendaTerceShow.Location = New System.Drawing.Point(103, 62)
          Me.chkLeyendaTerceShow.Name = "chkLeyendaTerceShow"
          Me.chkLeyendaTerceShow.Size = New System.Drawing.Size(202, 24)
          Me.chkLeyendaTerceShow.TabIndex = 534
          Me.chkLeyendaTerceShow.Text = "Leyenda Facturación a terceros"
          Me.chkLeyendaTerceShow.UseVisualStyleBackColor = False
          '
          'chkTotalaPagarShow
          '
          Me.chkTotalaPagarShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkTotalaPagarShow.Checked = True
          Me.chkTotalaPagarShow.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkTotalaPagarShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkTotalaPagarShow.Location = New System.Drawing.Point(542, 269)
          Me.chkTotalaPagarShow.Name = "chkTotalaPagarShow"
          Me.chkTotalaPagarShow.Size = New System.Drawing.Size(128, 22)
          Me.chkTotalaPagarShow.TabIndex = 533
          Me.chkTotalaPagarShow.Text = "Total a Pagar Monto"
          Me.chkTotalaPagarShow.UseVisualStyleBackColor = False
          '
          'chkTotalaPagar
          '
          Me.chkTotalaPagar.AutoSize = True
          Me.chkTotalaPagar.Checked = True
          Me.chkTotalaPagar.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkTotalaPagar.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkTotalaPagar.Location = New System.Drawing.Point(394, 274)
          Me.chkTotalaPagar.Name = "chkTotalaPagar"
          Me.chkTotalaPagar.Size = New System.Drawing.Size(91, 17)
          Me.chkTotalaPagar.TabIndex = 532
          Me.chkTotalaPagar.Text = "Total a Pagar"
          Me.chkTotalaPagar.UseVisualStyleBackColor = True
          '
          'chkIgetfporcent
          '
          Me.chkIgetfporcent.AutoSize = True
          Me.chkIgetfporcent.Checked = True
          Me.chkIgetfporcent.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkIgetfporcent.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkIgetfporcent.Location = New System.Drawing.Point(506, 251)
          Me.chkIgetfporcent.Name = "chkIgetfporcent"
          Me.chkIgetfporcent.Size = New System.Drawing.Size(35, 17)
          Me.chkIgetfporcent.TabIndex = 531
          Me.chkIgetfporcent.Text = "%"
          Me.chkIgetfporcent.UseVisualStyleBackColor = True
          '
          'chkIgtfShow
          '
          Me.chkIgtfShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkIgtfShow.Checked = True
          Me.chkIgtfShow.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkIgtfShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkIgtfShow.Location = New System.Drawing.Point(542, 246)
          Me.chkIgtfShow.Name = "chkIgtfShow"
          Me.chkIgtfShow.Size = New System.Drawing.Size(128, 22)
          Me.chkIgtfShow.TabIndex = 530
          Me.chkIgtfShow.Text = "Otro Impuesto"
          Me.chkIgtfShow.UseVisualStyleBackColor = False
          '
          'chkIgtf
          '
          Me.chkIgtf.AutoSize = True
          Me.chkIgtf.Checked = True
          Me.chkIgtf.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkIgtf.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkIgtf.Location = New System.Drawing.Point(394, 249)
          Me.chkIgtf.Name = "chkIgtf"
          Me.chkIgtf.Size = New System.Drawing.Size(99, 17)
          Me.chkIgtf.TabIndex = 529
          Me.chkIgtf.Text = "Impuesto IGTF"
          Me.chkIgtf.UseVisualStyleBackColor = True
          '
          'chkOperacionesTotalShow
          '
          Me.chkOperacionesTotalShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkOperacionesTotalShow.Checked = True
          Me.chkOperacionesTotalShow.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkOperacionesTotalShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkOperacionesTotalShow.Location = New System.Drawing.Point(542, 222)
          Me.chkOperacionesTotalShow.Name = "chkOperacionesTotalShow"
          Me.chkOperacionesTotalShow.Size = New System.Drawing.Size(128, 22)
          Me.chkOperacionesTotalShow.TabIndex = 527
          Me.chkOperacionesTotalShow.Text = "Total Operaciones"
          Me.chkOperacionesTotalShow.UseVisualStyleBackColor = False
          '
          'chkOperacionesTotal
          '
          Me.chkOperacionesTotal.AutoSize = True
          Me.chkOperacionesTotal.Checked = True
          Me.chkOperacionesTotal.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkOperacionesTotal.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkOperacionesTotal.Location = New System.Drawing.Point(394, 225)
          Me.chkOperacionesTotal.Name = "chkOperacionesTotal"
          Me.chkOperacionesTotal.Size = New System.Drawing.Size(118, 17)
          Me.chkOperacionesTotal.TabIndex = 526
          Me.chkOperacionesTotal.Text = "Total Operaciones"
          Me.chkOperacionesTotal.UseVisualStyleBackColor = True
          '
          'chkBaseImpPorcent1
          '
          Me.chkBaseImpPorcent1.AutoSize = True
          Me.chkBaseImpPorcent1.Checked = True
          Me.chkBaseImpPorcent1.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkBaseImpPorcent1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkBaseImpPorcent1.Location = New System.Drawing.Point(506, 139)
          Me.chkBaseImpPorcent1.Name = "chkBaseImpPorcent1"
          Me.chkBaseImpPorcent1.Size = New System.Drawing.Size(35, 17)
          Me.chkBaseImpPorcent1.TabIndex = 525
          Me.chkBaseImpPorcent1.Text = "%"
          Me.chkBaseImpPorcent1.UseVisualStyleBackColor = True
          '
          'chkImpuestoShow1
          '
          Me.chkImpuestoShow1.BackColor = System.Drawing.Color.LightCyan
          Me.chkImpuestoShow1.Checked = True
          Me.chkImpuestoShow1.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkImpuestoShow1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkImpuestoShow1.Location = New System.Drawing.Point(542, 134)
          Me.chkImpuestoShow1.Name = "chkImpuestoShow1"
          Me.chkImpuestoShow1.Size = New System.Drawing.Size(128, 22)
          Me.chkImpuestoShow1.TabIndex = 524
          Me.chkImpuestoShow1.Text = "Total Impuesto 1"
          Me.chkImpuestoShow1.UseVisualStyleBackColor = False
          '
          'chkBaseImp1
          '
          Me.chkBaseImp1.AutoSize = True
          Me.chkBaseImp1.Checked = True
          Me.chkBaseImp1.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkBaseImp1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkBaseImp1.Location = New System.Drawing.Point(394, 137)
          Me.chkBaseImp1.Name = "chkBaseImp1"
          Me.chkBaseImp1.Size = New System.Drawing.Size(117, 17)
          Me.chkBaseImp1.TabIndex = 523
          Me.chkBaseImp1.Text = "T. Base Imp. Imp 1"
          Me.chkBaseImp1.UseVisualStyleBackColor = True
          '
          'chkExentoShow
          '
          Me.chkExentoShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkExentoShow.Checked = True
          Me.chkExentoShow.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkExentoShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkExentoShow.Location = New System.Drawing.Point(542, 85)
          Me.chkExentoShow.Name = "chkExentoShow"
          Me.chkExentoShow.Size = New System.Drawing.Size(128, 22)
          Me.chkExentoShow.TabIndex = 521
          Me.chkExentoShow.Text = "Monto Exento"
          Me.chkExentoShow.UseVisualStyleBackColor = False
          '
          'chkExento
          '
          Me.chkExento.AutoSize = True
          Me.chkExento.Checked = True
          Me.chkExento.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkExento.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkExento.Location = New System.Drawing.Point(394, 88)
          Me.chkExento.Name = "chkExento"
          Me.chkExento.Size = New System.Drawing.Size(88, 17)
          Me.chkExento.TabIndex = 520
          Me.chkExento.Text = "Total Exento"
          Me.chkExento.UseVisualStyleBackColor = True
          '
          'chkRecargoPorcent
          '
          Me.chkRecargoPorcent.AutoSize = True
          Me.chkRecargoPorcent.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkRecargoPorcent.Location = New System.Drawing.Point(481, 70)
          Me.chkRecargoPorcent.Name = "chkRecargoPorcent"
          Me.chkRecargoPorcent.Size = New System.Drawing.Size(35, 17)
          Me.chkRecargoPorcent.TabIndex = 519
          Me.chkRecargoPorcent.Text = "%"
          Me.chkRecargoPorcent.UseVisualStyleBackColor = True
          '
          'ChkRecargoShow
          '
          Me.ChkRecargoShow.BackColor = System.Drawing.Color.LightCyan
          Me.ChkRecargoShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.ChkRecargoShow.Location = New System.Drawing.Point(542, 63)
          Me.ChkRecargoShow.Name = "ChkRecargoShow"
          Me.ChkRecargoShow.Size = New System.Drawing.Size(128, 22)
          Me.ChkRecargoShow.TabIndex = 518
          Me.ChkRecargoShow.Text = "Recargo Monto"
          Me.ChkRecargoShow.UseVisualStyleBackColor = False
          '
          'chkRecargo
          '
          Me.chkRecargo.AutoSize = True
          Me.chkRecargo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkRecargo.Location = New System.Drawing.Point(394, 68)
          Me.chkRecargo.Name = "chkRecargo"
          Me.chkRecargo.Size = New System.Drawing.Size(68, 17)
          Me.chkRecargo.TabIndex = 517
          Me.chkRecargo.Text = "Recargo"
          Me.chkRecargo.UseVisualStyleBackColor = True
          '
          'chkDctoPOrcent
          '
          Me.chkDctoPOrcent.AutoSize = True
          Me.chkDctoPOrcent.Checked = True
          Me.chkDctoPOrcent.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkDctoPOrcent.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkDctoPOrcent.Location = New System.Drawing.Point(481, 45)
          Me.chkDctoPOrcent.Name = "chkDctoPOrcent"
          Me.chkDctoPOrcent.Size = New System.Drawing.Size(35, 17)
          Me.chkDctoPOrcent.TabIndex = 516
          Me.chkDctoPOrcent.Text = "%"
          Me.chkDctoPOrcent.UseVisualStyleBackColor = True
          '
          'chkDctoShow
          '
          Me.chkDctoShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkDctoShow.Checked = True
          Me.chkDctoShow.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkDctoShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkDctoShow.Location = New System.Drawing.Point(542, 38)
          Me.chkDctoShow.Name = "chkDctoShow"
          Me.chkDctoShow.Size = New System.Drawing.Size(128, 22)
          Me.chkDctoShow.TabIndex = 515
          Me.chkDctoShow.Text = "Descuento Monto"
          Me.chkDctoShow.UseVisualStyleBackColor = False
          '
          'chkDcto
          '
          Me.chkDcto.AutoSize = True
          Me.chkDcto.Checked = True
          Me.chkDcto.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkDcto.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkDcto.Location = New System.Drawing.Point(394, 43)
          Me.chkDcto.Name = "chkDcto"
          Me.chkDcto.Size = New System.Drawing.Size(81, 17)
          Me.chkDcto.TabIndex = 514
          Me.chkDcto.Text = "Descuento"
          Me.chkDcto.UseVisualStyleBackColor = True
          '
          'chkTotalLetrasShow
          '
          Me.chkTotalLetrasShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkTotalLetrasShow.Checked = True
          Me.chkTotalLetrasShow.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkTotalLetrasShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkTotalLetrasShow.Location = New System.Drawing.Point(384, 294)
          Me.chkTotalLetrasShow.Name = "chkTotalLetrasShow"
          Me.chkTotalLetrasShow.Size = New System.Drawing.Size(310, 17)
          Me.chkTotalLetrasShow.TabIndex = 513
          Me.chkTotalLetrasShow.Text = "Total en Letras"
          Me.chkTotalLetrasShow.UseVisualStyleBackColor = False
          '
          'chkSubTotalShow
          '
          Me.chkSubTotalShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkSubTotalShow.Checked = True
          Me.chkSubTotalShow.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkSubTotalShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkSubTotalShow.Location = New System.Drawing.Point(542, 15)
          Me.chkSubTotalShow.Name = "chkSubTotalShow"
          Me.chkSubTotalShow.Size = New System.Drawing.Size(128, 17)
          Me.chkSubTotalShow.TabIndex = 489
          Me.chkSubTotalShow.Text = "Sub Total Monto"
          Me.chkSubTotalShow.UseVisualStyleBackColor = False
          '
          'chkLeyendaMonedaShow
          '
          Me.chkLeyendaMonedaShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkLeyendaMonedaShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkLeyendaMonedaShow.Location = New System.Drawing.Point(15, 347)
          Me.chkLeyendaMonedaShow.Name = "chkLeyendaMonedaShow"
          Me.chkLeyendaMonedaShow.Size = New System.Drawing.Size(153, 16)
          Me.chkLeyendaMonedaShow.TabIndex = 488
          Me.chkLeyendaMonedaShow.Text = "Leyenda Moneda"
          Me.chkLeyendaMonedaShow.UseVisualStyleBackColor = False
          '
          'chkLineafirmaShow
          '
          Me.chkLineafirmaShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkLineafirmaShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkLineafirmaShow.Location = New System.Drawing.Point(17, 268)
          Me.chkLineafirmaShow.Name = "chkLineafirmaShow"
          Me.chkLineafirmaShow.Size = New System.Drawing.Size(340, 17)
          Me.chkLineafirmaShow.TabIndex = 487
          Me.chkLineafirmaShow.Text = "Linea de Firma"
          Me.chkLineafirmaShow.UseVisualStyleBackColor = False
          '
          'chkCodigoBarraShow
          '
          Me.chkCodigoBarraShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkCodigoBarraShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkCodigoBarraShow.Location = New System.Drawing.Point(227, 220)
          Me.chkCodigoBarraShow.Name = "chkCodigoBarraShow"
          Me.chkCodigoBarraShow.Size = New System.Drawing.Size(151, 63)
          Me.chkCodigoBarraShow.TabIndex = 485
          Me.chkCodigoBarraShow.Text = "Código Barra Pedido"
          Me.chkCodigoBarraShow.UseVisualStyleBackColor = False
          '
          'chkMediosShow
          '
          Me.chkMediosShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkMediosShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkMediosShow.Location = New System.Drawing.Point(15, 42)
          Me.chkMediosShow.Name = "chkMediosShow"
          Me.chkMediosShow.Size = New System.Drawing.Size(310, 17)
          Me.chkMediosShow.TabIndex = 483
          Me.chkMediosShow.Text = "Medios de Pagos"
          Me.chkMediosShow.UseVisualStyleBackColor = False
          '
          'chkItemsShow
          '
          Me.chkItemsShow.BackColor = System.Drawing.Color.LightCyan
          Me.chkItemsShow.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkItemsShow.Location = New System.Drawing.Point(103, 15)
          Me.chkItemsShow.Name = "chkItemsShow"
          Me.chkItemsShow.Size = New System.Drawing.Size(84, 21)
          Me.chkItemsShow.TabIndex = 481
          Me.chkItemsShow.Text = "Cant Items"
          Me.chkItemsShow.UseVisualStyleBackColor = False
          '
          'chkItems
          '
          Me.chkItems.AutoSize = True
          Me.chkItems.BackColor = System.Drawing.Color.Gainsboro
          Me.chkItems.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkItems.Location = New System.Drawing.Point(17, 15)
          Me.chkItems.Name = "chkItems"
          Me.chkItems.Size = New System.Drawing.Size(80, 17)
          Me.chkItems.TabIndex = 480
          Me.chkItems.Text = "Total Items"
          Me.chkItems.UseVisualStyleBackColor = False
          '
          'chkSubTotal
          '
          Me.chkSubTotal.AutoSize = True
          Me.chkSubTotal.Checked = True
          Me.chkSubTotal.CheckState = System.Windows.Forms.CheckState.Checked
          Me.chkSubTotal.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
          Me.chkSubTotal.Location = New System.Drawing.Point(396, 19)
          Me.chkSubTotal.Name = "chkSubTotal"
          Me.chkSubTotal.Size = New System.Drawing.Size(73, 17)
          Me.chkSubTotal.TabIndex = 479
          Me.chkSubTotal.Text = "Sub Total"
          Me.chkSubTotal.UseVisualStyleBackColor = True
          '
          'Timer1
          '
          Me.Timer1.Interval = 10000
          '
          'PlantilladoSmart
          '
          Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
          Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
          Me.ClientSize = New System.Drawing.Size(884, 626)
          Me.Controls.Add(Me.TabControl1)
          Me.Controls.Add(Me.ToolStrip1)
          Me.Controls.Add(Me.MainMenu1)
          Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
          Me.Name = "PlantilladoSmart"
          Me.Text = "Configuración Personalizada"
          Me.ToolStrip1.ResumeLayout(False)
          Me.ToolStrip1.PerformLayout()
          Me.MainMenu1.ResumeLayout(False)
          Me.MainMenu1.PerformLayout()
          Me.TabControl1.ResumeLayout(False)
          Me.TabPage1.ResumeLayout(False)
          Me.TableLayoutPanel1.ResumeLayout(False)
          Me.TbHeaders.ResumeLayout(False)
          Me.TbHeaders.PerformLayout()
          CType(Me.nuDiditosNUmberDoc, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.nuEncabezadoSize, System.ComponentModel.ISupportInitialize).EndInit()
          Me.TableLayoutPanel3.ResumeLayout(False)
          Me.TableLayoutPanel3.PerformLayout()
          Me.PHeaders.ResumeLayout(False)
          Me.PHeaders.PerformLayout()
          Me.TabPage2.ResumeLayout(False)
          Me.TableLayoutPanel4.ResumeLayout(False)
          Me.TbItems.ResumeLayout(False)
          Me.TbItems.PerformLayout()
          CType(Me.nuItemsMaximos, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.nuItemLetra, System.ComponentModel.ISupportInitialize).EndInit()
          Me.TableLayoutPanel6.ResumeLayout(False)
          Me.TableLayoutPanel6.PerformLayout()
          Me.PItems.ResumeLayout(False)
          Me.TabPage3.ResumeLayout(False)
          Me.TableLayoutPanel7.ResumeLayout(False)
          Me.TbFinals.ResumeLayout(False)
          Me.TbFinals.PerformLayout()
          CType(Me.nuLetrasDetalles, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.nuLetrasSubTotal, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.nuLetrasTotalaPagar, System.ComponentModel.ISupportInitialize).EndInit()
          Me.TableLayoutPanel9.ResumeLayout(False)
          Me.TableLayoutPanel9.PerformLayout()
          Me.Pfinal.ResumeLayout(False)
          Me.Pfinal.PerformLayout()
          Me.ResumeLayout(False)
          Me.PerformLayout()

     End Sub

End Class
