Partial Class proveedor
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(proveedor))
        Me.mnuprovee = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevoProveedorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarDatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarProveedorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportarListadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoDeProveedoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProveedorActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.AvanzadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.AumentarSaldoAFavorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DevoluciónDeSaldoAFavorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.lblproveed = New System.Windows.Forms.Label()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LblMOnedaMain = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Lbllastdaybuy = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.NuDespFrec = New System.Windows.Forms.NumericUpDown()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.NuVisifrec = New System.Windows.Forms.NumericUpDown()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.NuCreditdays = New System.Windows.Forms.NumericUpDown()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtbanco2 = New System.Windows.Forms.TextBox()
        Me.txtcuenta2 = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtmaxaretener = New System.Windows.Forms.TextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.txtinternalcode = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblafavor2 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lblafavor1 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblafavor = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lblfact = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblDeuda = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblaccion = New System.Windows.Forms.Label()
        Me.txtimport = New System.Windows.Forms.TextBox()
        Me.txtbanco1 = New System.Windows.Forms.TextBox()
        Me.txtncuenta1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtvendedor = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtweb = New System.Windows.Forms.TextBox()
        Me.txtotros = New System.Windows.Forms.TextBox()
        Me.txtcorreo = New System.Windows.Forms.TextBox()
        Me.txttel = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtdir = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtobserva = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtrif = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtproveedor = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblIdProveedor = New System.Windows.Forms.ToolStripLabel()
        Me.TlActualizar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlCancel = New System.Windows.Forms.ToolStripButton()
        Me.TlSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tlanalizarcompras = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlaumentarsaldo = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tlincluirSaldoEnmoneda = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlincluirSaldoEnmoneda1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlincluirSaldoEnmoneda2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tldisminuyesaldo = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tldisminuirSaldoEnmoneda = New System.Windows.Forms.ToolStripMenuItem()
        Me.tldisminuirSaldoEnmoneda1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tldisminuirSaldoEnmoneda2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.DbFact = New System.Windows.Forms.DataGridView()
        Me.lblTitulDoc = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.PorCobrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CobradosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.lblsele = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ltas = New System.Windows.Forms.ToolStripLabel()
        Me.LblTasaCambioDeuda = New System.Windows.Forms.ToolStripLabel()
        Me.tlpagar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlSeeDocumentos = New System.Windows.Forms.ToolStripButton()
        Me.tlBeforPays = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbldocstotalClon = New System.Windows.Forms.Label()
        Me.lblpagadoinfClon = New System.Windows.Forms.Label()
        Me.lblsaldoinfClon = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lbldocstotal = New System.Windows.Forms.Label()
        Me.lblsaldoinf = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.lblpagadoinf = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlBuscar = New System.Windows.Forms.ToolStripButton()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.dbhistoricpay = New System.Windows.Forms.DataGridView()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tlwhere = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuHoyHistDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMesHistDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.RangoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.FacturasPagadasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentosPendientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TodosLosDocumentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblInforma = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlDetalles2 = New System.Windows.Forms.ToolStripButton()
        Me.TLPagosAnte2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton16 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton3 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetencionesMunicipalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblWhat = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlConsultReten = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlPrintReten = New System.Windows.Forms.ToolStripButton()
        Me.TlExportReten = New System.Windows.Forms.ToolStripButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.DateRet2 = New System.Windows.Forms.DateTimePicker()
        Me.DateRet1 = New System.Windows.Forms.DateTimePicker()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.cmbmovingReten = New System.Windows.Forms.ComboBox()
        Me.RbReten2 = New System.Windows.Forms.RadioButton()
        Me.RbReten1 = New System.Windows.Forms.RadioButton()
        Me.lblAcontece = New System.Windows.Forms.Label()
        Me.dbhistoric = New System.Windows.Forms.DataGridView()
        Me.LblDataProvee = New System.Windows.Forms.Label()
        Me.tc1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PagarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnuprovee.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.NuDespFrec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuVisifrec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuCreditdays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.DbFact, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.dbhistoricpay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dbhistoric, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tc1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuprovee
        '
        Me.mnuprovee.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.mnuprovee.Location = New System.Drawing.Point(0, 0)
        Me.mnuprovee.Name = "mnuprovee"
        Me.mnuprovee.Size = New System.Drawing.Size(841, 24)
        Me.mnuprovee.TabIndex = 0
        Me.mnuprovee.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoProveedorToolStripMenuItem, Me.EditarDatosToolStripMenuItem, Me.EliminarProveedorToolStripMenuItem, Me.ToolStripSeparator2, Me.ExportarListadoToolStripMenuItem, Me.ImprimirToolStripMenuItem, Me.ToolStripSeparator6, Me.AvanzadosToolStripMenuItem, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'NuevoProveedorToolStripMenuItem
        '
        Me.NuevoProveedorToolStripMenuItem.Name = "NuevoProveedorToolStripMenuItem"
        Me.NuevoProveedorToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.NuevoProveedorToolStripMenuItem.Text = "&Nuevo Proveedor"
        '
        'EditarDatosToolStripMenuItem
        '
        Me.EditarDatosToolStripMenuItem.Name = "EditarDatosToolStripMenuItem"
        Me.EditarDatosToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.EditarDatosToolStripMenuItem.Text = "Modificar Proveedor"
        '
        'EliminarProveedorToolStripMenuItem
        '
        Me.EliminarProveedorToolStripMenuItem.Name = "EliminarProveedorToolStripMenuItem"
        Me.EliminarProveedorToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.EliminarProveedorToolStripMenuItem.Text = "Eliminar Proveedor"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(181, 6)
        '
        'ExportarListadoToolStripMenuItem
        '
        Me.ExportarListadoToolStripMenuItem.Name = "ExportarListadoToolStripMenuItem"
        Me.ExportarListadoToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ExportarListadoToolStripMenuItem.Text = "&Exportar Listado"
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListadoDeProveedoresToolStripMenuItem, Me.ProveedorActualToolStripMenuItem})
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ImprimirToolStripMenuItem.Text = "&Imprimir"
        '
        'ListadoDeProveedoresToolStripMenuItem
        '
        Me.ListadoDeProveedoresToolStripMenuItem.Name = "ListadoDeProveedoresToolStripMenuItem"
        Me.ListadoDeProveedoresToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ListadoDeProveedoresToolStripMenuItem.Text = "Listado de proveedores"
        '
        'ProveedorActualToolStripMenuItem
        '
        Me.ProveedorActualToolStripMenuItem.Name = "ProveedorActualToolStripMenuItem"
        Me.ProveedorActualToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ProveedorActualToolStripMenuItem.Text = "Proveedor Actual"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(181, 6)
        '
        'AvanzadosToolStripMenuItem
        '
        Me.AvanzadosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator9, Me.AumentarSaldoAFavorToolStripMenuItem, Me.DevoluciónDeSaldoAFavorToolStripMenuItem})
        Me.AvanzadosToolStripMenuItem.Name = "AvanzadosToolStripMenuItem"
        Me.AvanzadosToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.AvanzadosToolStripMenuItem.Text = "Opciones Avanzados"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(220, 6)
        '
        'AumentarSaldoAFavorToolStripMenuItem
        '
        Me.AumentarSaldoAFavorToolStripMenuItem.Image = My.Resources.Resources.coins_add
        Me.AumentarSaldoAFavorToolStripMenuItem.Name = "AumentarSaldoAFavorToolStripMenuItem"
        Me.AumentarSaldoAFavorToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.AumentarSaldoAFavorToolStripMenuItem.Text = "Aumentar Saldo a Favor"
        '
        'DevoluciónDeSaldoAFavorToolStripMenuItem
        '
        Me.DevoluciónDeSaldoAFavorToolStripMenuItem.Image = My.Resources.Resources.coins_delete
        Me.DevoluciónDeSaldoAFavorToolStripMenuItem.Name = "DevoluciónDeSaldoAFavorToolStripMenuItem"
        Me.DevoluciónDeSaldoAFavorToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.DevoluciónDeSaldoAFavorToolStripMenuItem.Text = "Devolución de Saldo a Favor"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(181, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(841, 507)
        Me.TabControl1.TabIndex = 11
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(833, 477)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Listado de Proveedores"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblproveed, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.db1, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 88.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(827, 471)
        Me.TableLayoutPanel2.TabIndex = 8
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(821, 82)
        Me.Panel2.TabIndex = 12
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.SteelBlue
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(0, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(821, 26)
        Me.Label17.TabIndex = 135
        Me.Label17.Text = "Listado de Proveedores Registrados"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(475, 32)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(161, 17)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "Escriba y Presione Enter ..."
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(43, 59)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(413, 15)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "Para seleccionar un Proveedor Haga Doble click sobre la fila correspondiente."
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(41, 29)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(76, 25)
        Me.Label20.TabIndex = 15
        Me.Label20.Text = "Buscar"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(123, 29)
        Me.TextBox1.MaxLength = 70
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(346, 25)
        Me.TextBox1.TabIndex = 1
        '
        'lblproveed
        '
        Me.lblproveed.AutoSize = True
        Me.lblproveed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblproveed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblproveed.Location = New System.Drawing.Point(3, 449)
        Me.lblproveed.Name = "lblproveed"
        Me.lblproveed.Size = New System.Drawing.Size(139, 15)
        Me.lblproveed.TabIndex = 9
        Me.lblproveed.Text = "Listado de Proveedores "
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Location = New System.Drawing.Point(3, 91)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(821, 355)
        Me.db1.TabIndex = 7
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TabControl2)
        Me.TabPage3.Controls.Add(Me.LblDataProvee)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(833, 477)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "Proveedor Específico"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TabControl2.Location = New System.Drawing.Point(3, 29)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(827, 445)
        Me.TabControl2.TabIndex = 153
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(819, 415)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Datos generales"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 338.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(813, 409)
        Me.TableLayoutPanel1.TabIndex = 11
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.LblMOnedaMain)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.Label46)
        Me.Panel1.Controls.Add(Me.Label45)
        Me.Panel1.Controls.Add(Me.Lbllastdaybuy)
        Me.Panel1.Controls.Add(Me.Label44)
        Me.Panel1.Controls.Add(Me.NuDespFrec)
        Me.Panel1.Controls.Add(Me.Label43)
        Me.Panel1.Controls.Add(Me.NuVisifrec)
        Me.Panel1.Controls.Add(Me.Label42)
        Me.Panel1.Controls.Add(Me.NuCreditdays)
        Me.Panel1.Controls.Add(Me.Label41)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.txtbanco2)
        Me.Panel1.Controls.Add(Me.txtcuenta2)
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.txtmaxaretener)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.txtinternalcode)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.lblafavor2)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.lblafavor1)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.lblafavor)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label34)
        Me.Panel1.Controls.Add(Me.lblfact)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.lblDeuda)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.lblaccion)
        Me.Panel1.Controls.Add(Me.txtimport)
        Me.Panel1.Controls.Add(Me.txtbanco1)
        Me.Panel1.Controls.Add(Me.txtncuenta1)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.txtvendedor)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.txtweb)
        Me.Panel1.Controls.Add(Me.txtotros)
        Me.Panel1.Controls.Add(Me.txtcorreo)
        Me.Panel1.Controls.Add(Me.txttel)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtdir)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtobserva)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtrif)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtproveedor)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 43)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(807, 363)
        Me.Panel1.TabIndex = 12
        '
        'LblMOnedaMain
        '
        Me.LblMOnedaMain.BackColor = System.Drawing.Color.Gray
        Me.LblMOnedaMain.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.LblMOnedaMain.ForeColor = System.Drawing.Color.White
        Me.LblMOnedaMain.Location = New System.Drawing.Point(258, 465)
        Me.LblMOnedaMain.Name = "LblMOnedaMain"
        Me.LblMOnedaMain.Size = New System.Drawing.Size(72, 38)
        Me.LblMOnedaMain.TabIndex = 335
        Me.LblMOnedaMain.Text = "Bs."
        Me.LblMOnedaMain.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Gainsboro
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(42, 466)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(213, 37)
        Me.Label33.TabIndex = 334
        Me.Label33.Text = "Moneda Predeterminada"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Maroon
        Me.Label46.Location = New System.Drawing.Point(480, 320)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(215, 13)
        Me.Label46.TabIndex = 333
        Me.Label46.Text = "Despacha cada tantos días luego del pedido"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Maroon
        Me.Label45.Location = New System.Drawing.Point(280, 320)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(114, 13)
        Me.Label45.TabIndex = 332
        Me.Label45.Text = "Viene cada tantos días"
        '
        'Lbllastdaybuy
        '
        Me.Lbllastdaybuy.AutoSize = True
        Me.Lbllastdaybuy.BackColor = System.Drawing.Color.Transparent
        Me.Lbllastdaybuy.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Lbllastdaybuy.ForeColor = System.Drawing.Color.Navy
        Me.Lbllastdaybuy.Location = New System.Drawing.Point(652, 344)
        Me.Lbllastdaybuy.Name = "Lbllastdaybuy"
        Me.Lbllastdaybuy.Size = New System.Drawing.Size(85, 19)
        Me.Lbllastdaybuy.TabIndex = 331
        Me.Lbllastdaybuy.Text = "10/12/2022"
        Me.Lbllastdaybuy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label44
        '
        Me.Label44.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label44.Location = New System.Drawing.Point(483, 342)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(163, 22)
        Me.Label44.TabIndex = 330
        Me.Label44.Text = "Fecha de Ultima compra"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NuDespFrec
        '
        Me.NuDespFrec.Enabled = False
        Me.NuDespFrec.Location = New System.Drawing.Point(701, 299)
        Me.NuDespFrec.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NuDespFrec.Name = "NuDespFrec"
        Me.NuDespFrec.Size = New System.Drawing.Size(36, 25)
        Me.NuDespFrec.TabIndex = 329
        '
        'Label43
        '
        Me.Label43.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label43.Location = New System.Drawing.Point(484, 299)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(211, 22)
        Me.Label43.TabIndex = 328
        Me.Label43.Text = "Frecuencia de Despacho en días"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NuVisifrec
        '
        Me.NuVisifrec.Enabled = False
        Me.NuVisifrec.Location = New System.Drawing.Point(400, 298)
        Me.NuVisifrec.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NuVisifrec.Name = "NuVisifrec"
        Me.NuVisifrec.Size = New System.Drawing.Size(36, 25)
        Me.NuVisifrec.TabIndex = 327
        '
        'Label42
        '
        Me.Label42.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label42.Location = New System.Drawing.Point(214, 298)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(180, 22)
        Me.Label42.TabIndex = 326
        Me.Label42.Text = "Frecuencia de Visita en días"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NuCreditdays
        '
        Me.NuCreditdays.Enabled = False
        Me.NuCreditdays.Location = New System.Drawing.Point(157, 298)
        Me.NuCreditdays.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NuCreditdays.Name = "NuCreditdays"
        Me.NuCreditdays.Size = New System.Drawing.Size(36, 25)
        Me.NuCreditdays.TabIndex = 325
        '
        'Label41
        '
        Me.Label41.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label41.Location = New System.Drawing.Point(38, 298)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(113, 22)
        Me.Label41.TabIndex = 324
        Me.Label41.Text = "Días de crédito"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(32, 272)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 17)
        Me.Label2.TabIndex = 323
        Me.Label2.Text = "Analisis de compras"
        '
        'Label38
        '
        Me.Label38.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label38.Location = New System.Drawing.Point(29, 400)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(113, 22)
        Me.Label38.TabIndex = 322
        Me.Label38.Text = "Banco 2"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtbanco2
        '
        Me.txtbanco2.Location = New System.Drawing.Point(146, 399)
        Me.txtbanco2.MaxLength = 70
        Me.txtbanco2.Name = "txtbanco2"
        Me.txtbanco2.ReadOnly = True
        Me.txtbanco2.Size = New System.Drawing.Size(226, 25)
        Me.txtbanco2.TabIndex = 15
        '
        'txtcuenta2
        '
        Me.txtcuenta2.Location = New System.Drawing.Point(497, 399)
        Me.txtcuenta2.MaxLength = 20
        Me.txtcuenta2.Name = "txtcuenta2"
        Me.txtcuenta2.ReadOnly = True
        Me.txtcuenta2.Size = New System.Drawing.Size(240, 25)
        Me.txtcuenta2.TabIndex = 16
        '
        'Label39
        '
        Me.Label39.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label39.Location = New System.Drawing.Point(378, 400)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(113, 22)
        Me.Label39.TabIndex = 321
        Me.Label39.Text = "Nro de Cuenta"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(32, 356)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(107, 17)
        Me.Label37.TabIndex = 318
        Me.Label37.Text = "Datos Bancarios"
        '
        'Label35
        '
        Me.Label35.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label35.Location = New System.Drawing.Point(15, 233)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(247, 22)
        Me.Label35.TabIndex = 317
        Me.Label35.Text = "Porcentaje de Retención de Impuesto"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmaxaretener
        '
        Me.txtmaxaretener.Location = New System.Drawing.Point(268, 233)
        Me.txtmaxaretener.MaxLength = 5
        Me.txtmaxaretener.Name = "txtmaxaretener"
        Me.txtmaxaretener.ReadOnly = True
        Me.txtmaxaretener.Size = New System.Drawing.Size(80, 25)
        Me.txtmaxaretener.TabIndex = 11
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.help_here
        Me.PictureBox2.Location = New System.Drawing.Point(238, 28)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 315
        Me.PictureBox2.TabStop = False
        '
        'txtinternalcode
        '
        Me.txtinternalcode.Location = New System.Drawing.Point(134, 29)
        Me.txtinternalcode.MaxLength = 20
        Me.txtinternalcode.Name = "txtinternalcode"
        Me.txtinternalcode.ReadOnly = True
        Me.txtinternalcode.Size = New System.Drawing.Size(102, 25)
        Me.txtinternalcode.TabIndex = 3
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(18, 29)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(110, 23)
        Me.Label22.TabIndex = 314
        Me.Label22.Text = "Código Interno"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblafavor2
        '
        Me.lblafavor2.BackColor = System.Drawing.Color.Gray
        Me.lblafavor2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblafavor2.ForeColor = System.Drawing.Color.White
        Me.lblafavor2.Location = New System.Drawing.Point(540, 563)
        Me.lblafavor2.Name = "lblafavor2"
        Me.lblafavor2.Size = New System.Drawing.Size(196, 34)
        Me.lblafavor2.TabIndex = 312
        Me.lblafavor2.Text = "0"
        Me.lblafavor2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.LightGray
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(540, 533)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(196, 30)
        Me.Label40.TabIndex = 311
        Me.Label40.Text = "Deuda Total"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblafavor1
        '
        Me.lblafavor1.BackColor = System.Drawing.Color.Gray
        Me.lblafavor1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblafavor1.ForeColor = System.Drawing.Color.White
        Me.lblafavor1.Location = New System.Drawing.Point(338, 563)
        Me.lblafavor1.Name = "lblafavor1"
        Me.lblafavor1.Size = New System.Drawing.Size(196, 34)
        Me.lblafavor1.TabIndex = 310
        Me.lblafavor1.Text = "0"
        Me.lblafavor1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.LightGray
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(338, 533)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(196, 30)
        Me.Label36.TabIndex = 309
        Me.Label36.Text = "Deuda Total"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblafavor
        '
        Me.lblafavor.BackColor = System.Drawing.Color.Gray
        Me.lblafavor.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblafavor.ForeColor = System.Drawing.Color.White
        Me.lblafavor.Location = New System.Drawing.Point(134, 562)
        Me.lblafavor.Name = "lblafavor"
        Me.lblafavor.Size = New System.Drawing.Size(196, 34)
        Me.lblafavor.TabIndex = 308
        Me.lblafavor.Text = "0"
        Me.lblafavor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.LightGray
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(134, 533)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(196, 30)
        Me.Label19.TabIndex = 307
        Me.Label19.Text = "Deuda Total"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(32, 512)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(150, 17)
        Me.Label34.TabIndex = 306
        Me.Label34.Text = "Total de saldos a Favor"
        '
        'lblfact
        '
        Me.lblfact.AutoSize = True
        Me.lblfact.BackColor = System.Drawing.Color.Transparent
        Me.lblfact.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblfact.ForeColor = System.Drawing.Color.Navy
        Me.lblfact.Location = New System.Drawing.Point(539, 439)
        Me.lblfact.Name = "lblfact"
        Me.lblfact.Size = New System.Drawing.Size(17, 19)
        Me.lblfact.TabIndex = 305
        Me.lblfact.Text = "0"
        Me.lblfact.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(32, 441)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(175, 17)
        Me.Label32.TabIndex = 302
        Me.Label32.Text = "Total de Cuentas Por Pagar"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(32, 213)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(161, 17)
        Me.Label14.TabIndex = 301
        Me.Label14.Text = "Otros Datos Importantes"
        '
        'lblDeuda
        '
        Me.lblDeuda.BackColor = System.Drawing.Color.Gray
        Me.lblDeuda.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblDeuda.ForeColor = System.Drawing.Color.White
        Me.lblDeuda.Location = New System.Drawing.Point(539, 464)
        Me.lblDeuda.Name = "lblDeuda"
        Me.lblDeuda.Size = New System.Drawing.Size(198, 38)
        Me.lblDeuda.TabIndex = 149
        Me.lblDeuda.Text = "0"
        Me.lblDeuda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(392, 436)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(144, 26)
        Me.Label11.TabIndex = 146
        Me.Label11.Text = "Documentos Vencidos"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Gainsboro
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(340, 465)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(196, 37)
        Me.Label13.TabIndex = 142
        Me.Label13.Text = "Deuda Total"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Location = New System.Drawing.Point(29, 373)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(113, 22)
        Me.Label12.TabIndex = 139
        Me.Label12.Text = "Banco 1"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(354, 233)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(107, 22)
        Me.Label9.TabIndex = 138
        Me.Label9.Text = "Observaciones"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(15, 185)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(113, 22)
        Me.Label8.TabIndex = 137
        Me.Label8.Text = "Web Site"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Location = New System.Drawing.Point(15, 159)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(113, 22)
        Me.Label16.TabIndex = 136
        Me.Label16.Text = "Otros"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(45, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 22)
        Me.Label7.TabIndex = 135
        Me.Label7.Text = "Correos"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblaccion
        '
        Me.lblaccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblaccion.ForeColor = System.Drawing.Color.Navy
        Me.lblaccion.Location = New System.Drawing.Point(26, 3)
        Me.lblaccion.Name = "lblaccion"
        Me.lblaccion.Size = New System.Drawing.Size(10, 18)
        Me.lblaccion.TabIndex = 73
        Me.lblaccion.Text = "0"
        Me.lblaccion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblaccion.Visible = False
        '
        'txtimport
        '
        Me.txtimport.Location = New System.Drawing.Point(467, 233)
        Me.txtimport.MaxLength = 50
        Me.txtimport.Name = "txtimport"
        Me.txtimport.ReadOnly = True
        Me.txtimport.Size = New System.Drawing.Size(291, 25)
        Me.txtimport.TabIndex = 12
        '
        'txtbanco1
        '
        Me.txtbanco1.Location = New System.Drawing.Point(146, 373)
        Me.txtbanco1.MaxLength = 70
        Me.txtbanco1.Name = "txtbanco1"
        Me.txtbanco1.ReadOnly = True
        Me.txtbanco1.Size = New System.Drawing.Size(226, 25)
        Me.txtbanco1.TabIndex = 13
        '
        'txtncuenta1
        '
        Me.txtncuenta1.Location = New System.Drawing.Point(497, 373)
        Me.txtncuenta1.MaxLength = 20
        Me.txtncuenta1.Name = "txtncuenta1"
        Me.txtncuenta1.ReadOnly = True
        Me.txtncuenta1.Size = New System.Drawing.Size(240, 25)
        Me.txtncuenta1.TabIndex = 14
        '
        'Label10
        '
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Location = New System.Drawing.Point(378, 374)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(113, 22)
        Me.Label10.TabIndex = 54
        Me.Label10.Text = "Nro de Cuenta"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtvendedor
        '
        Me.txtvendedor.Location = New System.Drawing.Point(487, 159)
        Me.txtvendedor.MaxLength = 70
        Me.txtvendedor.Name = "txtvendedor"
        Me.txtvendedor.ReadOnly = True
        Me.txtvendedor.Size = New System.Drawing.Size(271, 25)
        Me.txtvendedor.TabIndex = 9
        '
        'Label15
        '
        Me.Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Location = New System.Drawing.Point(409, 161)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 22)
        Me.Label15.TabIndex = 52
        Me.Label15.Text = "Vendedor"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtweb
        '
        Me.txtweb.Location = New System.Drawing.Point(134, 185)
        Me.txtweb.MaxLength = 100
        Me.txtweb.Name = "txtweb"
        Me.txtweb.ReadOnly = True
        Me.txtweb.Size = New System.Drawing.Size(269, 25)
        Me.txtweb.TabIndex = 10
        '
        'txtotros
        '
        Me.txtotros.Location = New System.Drawing.Point(134, 159)
        Me.txtotros.MaxLength = 100
        Me.txtotros.Name = "txtotros"
        Me.txtotros.ReadOnly = True
        Me.txtotros.Size = New System.Drawing.Size(269, 25)
        Me.txtotros.TabIndex = 8
        '
        'txtcorreo
        '
        Me.txtcorreo.Location = New System.Drawing.Point(134, 81)
        Me.txtcorreo.MaxLength = 100
        Me.txtcorreo.Name = "txtcorreo"
        Me.txtcorreo.ReadOnly = True
        Me.txtcorreo.Size = New System.Drawing.Size(501, 25)
        Me.txtcorreo.TabIndex = 5
        '
        'txttel
        '
        Me.txttel.Location = New System.Drawing.Point(134, 107)
        Me.txttel.MaxLength = 150
        Me.txttel.Name = "txttel"
        Me.txttel.ReadOnly = True
        Me.txttel.Size = New System.Drawing.Size(501, 25)
        Me.txttel.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(15, 107)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 22)
        Me.Label6.TabIndex = 44
        Me.Label6.Text = "Teléfonos "
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdir
        '
        Me.txtdir.Location = New System.Drawing.Point(134, 55)
        Me.txtdir.MaxLength = 150
        Me.txtdir.Name = "txtdir"
        Me.txtdir.ReadOnly = True
        Me.txtdir.Size = New System.Drawing.Size(624, 25)
        Me.txtdir.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(15, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 22)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "Dirección"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtobserva
        '
        Me.txtobserva.Location = New System.Drawing.Point(134, 133)
        Me.txtobserva.MaxLength = 200
        Me.txtobserva.Name = "txtobserva"
        Me.txtobserva.ReadOnly = True
        Me.txtobserva.Size = New System.Drawing.Size(624, 25)
        Me.txtobserva.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(15, 133)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 22)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Observaciones"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtrif
        '
        Me.txtrif.Location = New System.Drawing.Point(134, 3)
        Me.txtrif.MaxLength = 22
        Me.txtrif.Name = "txtrif"
        Me.txtrif.ReadOnly = True
        Me.txtrif.Size = New System.Drawing.Size(102, 25)
        Me.txtrif.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(57, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 23)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Rif"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtproveedor
        '
        Me.txtproveedor.Location = New System.Drawing.Point(312, 3)
        Me.txtproveedor.MaxLength = 140
        Me.txtproveedor.Name = "txtproveedor"
        Me.txtproveedor.ReadOnly = True
        Me.txtproveedor.Size = New System.Drawing.Size(446, 25)
        Me.txtproveedor.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(221, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 23)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Nombre"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton3, Me.ToolStripButton7, Me.ToolStripSeparator7, Me.ToolStripLabel1, Me.lblIdProveedor, Me.TlActualizar, Me.ToolStripSeparator3, Me.ToolStripSeparator13, Me.TlCancel, Me.TlSave, Me.ToolStripSeparator5, Me.Tlanalizarcompras, Me.ToolStripButton2, Me.ToolStripSeparator8, Me.tlaumentarsaldo, Me.tldisminuyesaldo, Me.ToolStripSeparator12, Me.ToolStripButton12})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(813, 39)
        Me.ToolStrip1.TabIndex = 17
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.page_white
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Nuevo Proveedor"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.style_edit
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton3.ToolTipText = "Modificar Editar Proveedor"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = My.Resources.Resources.cross
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton7.ToolTipText = "Eliminar Proveedor"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Maroon
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(20, 36)
        Me.ToolStripLabel1.Text = "ID"
        '
        'lblIdProveedor
        '
        Me.lblIdProveedor.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblIdProveedor.Name = "lblIdProveedor"
        Me.lblIdProveedor.Size = New System.Drawing.Size(15, 36)
        Me.lblIdProveedor.Text = "0"
        '
        'TlActualizar
        '
        Me.TlActualizar.Image = My.Resources.Resources.control_repeat
        Me.TlActualizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlActualizar.Name = "TlActualizar"
        Me.TlActualizar.Size = New System.Drawing.Size(36, 36)
        Me.TlActualizar.ToolTipText = "Actualiza los Datos del Proveedor"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 39)
        '
        'TlCancel
        '
        Me.TlCancel.Enabled = False
        Me.TlCancel.Image = My.Resources.Resources.diskcancel
        Me.TlCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlCancel.Name = "TlCancel"
        Me.TlCancel.Size = New System.Drawing.Size(89, 36)
        Me.TlCancel.Text = "&Cancelar"
        Me.TlCancel.ToolTipText = "Cancelar Creación e Edición"
        '
        'TlSave
        '
        Me.TlSave.Enabled = False
        Me.TlSave.Image = My.Resources.Resources.disk
        Me.TlSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlSave.Name = "TlSave"
        Me.TlSave.Size = New System.Drawing.Size(85, 36)
        Me.TlSave.Text = "&Guardar"
        Me.TlSave.ToolTipText = "Guardar"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'Tlanalizarcompras
        '
        Me.Tlanalizarcompras.Image = My.Resources.Resources.addinv
        Me.Tlanalizarcompras.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tlanalizarcompras.Name = "Tlanalizarcompras"
        Me.Tlanalizarcompras.Size = New System.Drawing.Size(166, 36)
        Me.Tlanalizarcompras.Text = "Asistente para compras"
        Me.Tlanalizarcompras.ToolTipText = "Inicia las recomendaciones en compras"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'tlaumentarsaldo
        '
        Me.tlaumentarsaldo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlincluirSaldoEnmoneda, Me.tlincluirSaldoEnmoneda1, Me.tlincluirSaldoEnmoneda2})
        Me.tlaumentarsaldo.Image = My.Resources.Resources.coins_add
        Me.tlaumentarsaldo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlaumentarsaldo.Name = "tlaumentarsaldo"
        Me.tlaumentarsaldo.Size = New System.Drawing.Size(45, 36)
        Me.tlaumentarsaldo.ToolTipText = "Agregar o Aumentar Saldo a Favor"
        '
        'tlincluirSaldoEnmoneda
        '
        Me.tlincluirSaldoEnmoneda.Name = "tlincluirSaldoEnmoneda"
        Me.tlincluirSaldoEnmoneda.Size = New System.Drawing.Size(180, 22)
        Me.tlincluirSaldoEnmoneda.Text = "aa"
        '
        'tlincluirSaldoEnmoneda1
        '
        Me.tlincluirSaldoEnmoneda1.Name = "tlincluirSaldoEnmoneda1"
        Me.tlincluirSaldoEnmoneda1.Size = New System.Drawing.Size(180, 22)
        Me.tlincluirSaldoEnmoneda1.Text = "aa"
        '
        'tlincluirSaldoEnmoneda2
        '
        Me.tlincluirSaldoEnmoneda2.Name = "tlincluirSaldoEnmoneda2"
        Me.tlincluirSaldoEnmoneda2.Size = New System.Drawing.Size(180, 22)
        Me.tlincluirSaldoEnmoneda2.Text = "aa"
        '
        'tldisminuyesaldo
        '
        Me.tldisminuyesaldo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tldisminuirSaldoEnmoneda, Me.tldisminuirSaldoEnmoneda1, Me.tldisminuirSaldoEnmoneda2})
        Me.tldisminuyesaldo.Image = My.Resources.Resources.coins_delete
        Me.tldisminuyesaldo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tldisminuyesaldo.Name = "tldisminuyesaldo"
        Me.tldisminuyesaldo.Size = New System.Drawing.Size(45, 36)
        Me.tldisminuyesaldo.ToolTipText = "Devolucion de Saldo a Favor"
        '
        'tldisminuirSaldoEnmoneda
        '
        Me.tldisminuirSaldoEnmoneda.Name = "tldisminuirSaldoEnmoneda"
        Me.tldisminuirSaldoEnmoneda.Size = New System.Drawing.Size(180, 22)
        Me.tldisminuirSaldoEnmoneda.Text = "aa"
        '
        'tldisminuirSaldoEnmoneda1
        '
        Me.tldisminuirSaldoEnmoneda1.Name = "tldisminuirSaldoEnmoneda1"
        Me.tldisminuirSaldoEnmoneda1.Size = New System.Drawing.Size(180, 22)
        Me.tldisminuirSaldoEnmoneda1.Text = "aa"
        '
        'tldisminuirSaldoEnmoneda2
        '
        Me.tldisminuirSaldoEnmoneda2.Name = "tldisminuirSaldoEnmoneda2"
        Me.tldisminuirSaldoEnmoneda2.Size = New System.Drawing.Size(180, 22)
        Me.tldisminuirSaldoEnmoneda2.Text = "aa"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Image = My.Resources.Resources.door_out
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(65, 36)
        Me.ToolStripButton12.Text = "Salir"
        Me.ToolStripButton12.ToolTipText = "Cerrar esta Ventana"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPage6.Location = New System.Drawing.Point(4, 26)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(819, 415)
        Me.TabPage6.TabIndex = 3
        Me.TabPage6.Text = "Documentos por Pagar"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.DbFact, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.lblTitulDoc, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.ToolStrip3, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel7, 0, 3)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 4
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 88.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(813, 409)
        Me.TableLayoutPanel5.TabIndex = 41
        '
        'DbFact
        '
        Me.DbFact.AllowUserToAddRows = False
        Me.DbFact.AllowUserToDeleteRows = False
        Me.DbFact.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DbFact.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbFact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbFact.Location = New System.Drawing.Point(3, 68)
        Me.DbFact.MultiSelect = False
        Me.DbFact.Name = "DbFact"
        Me.DbFact.ReadOnly = True
        Me.DbFact.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbFact.Size = New System.Drawing.Size(807, 250)
        Me.DbFact.TabIndex = 12
        '
        'lblTitulDoc
        '
        Me.lblTitulDoc.BackColor = System.Drawing.Color.DimGray
        Me.lblTitulDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitulDoc.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitulDoc.ForeColor = System.Drawing.Color.White
        Me.lblTitulDoc.Location = New System.Drawing.Point(3, 41)
        Me.lblTitulDoc.Name = "lblTitulDoc"
        Me.lblTitulDoc.Size = New System.Drawing.Size(807, 24)
        Me.lblTitulDoc.TabIndex = 107
        Me.lblTitulDoc.Text = "Documentos por Pagar"
        Me.lblTitulDoc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip3
        '
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.ToolStripLabel2, Me.lblsele, Me.ToolStripSeparator18, Me.ToolStripSeparator19, Me.ltas, Me.LblTasaCambioDeuda, Me.tlpagar, Me.ToolStripSeparator10, Me.TlSeeDocumentos, Me.tlBeforPays, Me.ToolStripSeparator20, Me.ToolStripButton4, Me.ToolStripButton11})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(813, 41)
        Me.ToolStrip3.TabIndex = 42
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PorCobrarToolStripMenuItem, Me.CobradosToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.application_form_magnify
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(45, 38)
        Me.ToolStripDropDownButton1.Text = "Opciones de Consulta"
        '
        'PorCobrarToolStripMenuItem
        '
        Me.PorCobrarToolStripMenuItem.Name = "PorCobrarToolStripMenuItem"
        Me.PorCobrarToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.PorCobrarToolStripMenuItem.Text = "Por Cobrar"
        '
        'CobradosToolStripMenuItem
        '
        Me.CobradosToolStripMenuItem.Name = "CobradosToolStripMenuItem"
        Me.CobradosToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.CobradosToolStripMenuItem.Text = "Cobrados"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(80, 38)
        Me.ToolStripLabel2.Text = "Seleccionados"
        '
        'lblsele
        '
        Me.lblsele.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblsele.Name = "lblsele"
        Me.lblsele.Size = New System.Drawing.Size(14, 38)
        Me.lblsele.Text = "0"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 41)
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 41)
        '
        'ltas
        '
        Me.ltas.Name = "ltas"
        Me.ltas.Size = New System.Drawing.Size(122, 38)
        Me.ltas.Text = "Tasa Cambio Moneda"
        '
        'LblTasaCambioDeuda
        '
        Me.LblTasaCambioDeuda.AutoSize = False
        Me.LblTasaCambioDeuda.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTasaCambioDeuda.Name = "LblTasaCambioDeuda"
        Me.LblTasaCambioDeuda.Size = New System.Drawing.Size(80, 38)
        Me.LblTasaCambioDeuda.Text = "0.00"
        '
        'tlpagar
        '
        Me.tlpagar.Enabled = False
        Me.tlpagar.Image = My.Resources.Resources.money
        Me.tlpagar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlpagar.Name = "tlpagar"
        Me.tlpagar.Size = New System.Drawing.Size(125, 38)
        Me.tlpagar.Text = "Pagar o Abonar"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 41)
        '
        'TlSeeDocumentos
        '
        Me.TlSeeDocumentos.Enabled = False
        Me.TlSeeDocumentos.Image = My.Resources.Resources.preview
        Me.TlSeeDocumentos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlSeeDocumentos.Name = "TlSeeDocumentos"
        Me.TlSeeDocumentos.Size = New System.Drawing.Size(84, 38)
        Me.TlSeeDocumentos.Text = "Detalles"
        Me.TlSeeDocumentos.ToolTipText = "Muestra el contenido del documento"
        '
        'tlBeforPays
        '
        Me.tlBeforPays.Image = My.Resources.Resources.preview
        Me.tlBeforPays.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlBeforPays.Name = "tlBeforPays"
        Me.tlBeforPays.Size = New System.Drawing.Size(132, 38)
        Me.tlBeforPays.Text = "Pagos Anteriores"
        Me.tlBeforPays.ToolTipText = "Mostrar Todos los Pagos Vinculados al Proveedor"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(6, 41)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(36, 38)
        Me.ToolStripButton4.ToolTipText = "Imprimir"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(36, 38)
        Me.ToolStripButton11.ToolTipText = "Exportar"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 3
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel7.Controls.Add(Me.lbldocstotalClon, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.lblpagadoinfClon, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.lblsaldoinfClon, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label48, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label53, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.lbldocstotal, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.lblsaldoinf, 2, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label51, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.lblpagadoinf, 1, 1)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 324)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 3
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(807, 82)
        Me.TableLayoutPanel7.TabIndex = 44
        '
        'lbldocstotalClon
        '
        Me.lbldocstotalClon.BackColor = System.Drawing.Color.Silver
        Me.lbldocstotalClon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldocstotalClon.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbldocstotalClon.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbldocstotalClon.Location = New System.Drawing.Point(3, 54)
        Me.lbldocstotalClon.Name = "lbldocstotalClon"
        Me.lbldocstotalClon.Size = New System.Drawing.Size(263, 28)
        Me.lbldocstotalClon.TabIndex = 110
        Me.lbldocstotalClon.Text = "0"
        Me.lbldocstotalClon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpagadoinfClon
        '
        Me.lblpagadoinfClon.BackColor = System.Drawing.Color.Silver
        Me.lblpagadoinfClon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpagadoinfClon.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblpagadoinfClon.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblpagadoinfClon.Location = New System.Drawing.Point(272, 54)
        Me.lblpagadoinfClon.Name = "lblpagadoinfClon"
        Me.lblpagadoinfClon.Size = New System.Drawing.Size(263, 28)
        Me.lblpagadoinfClon.TabIndex = 109
        Me.lblpagadoinfClon.Text = "0"
        Me.lblpagadoinfClon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblsaldoinfClon
        '
        Me.lblsaldoinfClon.BackColor = System.Drawing.Color.Silver
        Me.lblsaldoinfClon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblsaldoinfClon.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblsaldoinfClon.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblsaldoinfClon.Location = New System.Drawing.Point(541, 54)
        Me.lblsaldoinfClon.Name = "lblsaldoinfClon"
        Me.lblsaldoinfClon.Size = New System.Drawing.Size(263, 28)
        Me.lblsaldoinfClon.TabIndex = 108
        Me.lblsaldoinfClon.Text = "0"
        Me.lblsaldoinfClon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.Gainsboro
        Me.Label48.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label48.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label48.Location = New System.Drawing.Point(3, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(263, 27)
        Me.Label48.TabIndex = 58
        Me.Label48.Text = "Total doc. por Cobrar"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Gainsboro
        Me.Label53.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label53.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label53.Location = New System.Drawing.Point(541, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(263, 27)
        Me.Label53.TabIndex = 106
        Me.Label53.Text = "Total Saldo Actual"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldocstotal
        '
        Me.lbldocstotal.BackColor = System.Drawing.Color.Gray
        Me.lbldocstotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldocstotal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbldocstotal.ForeColor = System.Drawing.Color.Gold
        Me.lbldocstotal.Location = New System.Drawing.Point(3, 27)
        Me.lbldocstotal.Name = "lbldocstotal"
        Me.lbldocstotal.Size = New System.Drawing.Size(263, 27)
        Me.lbldocstotal.TabIndex = 103
        Me.lbldocstotal.Text = "0"
        Me.lbldocstotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblsaldoinf
        '
        Me.lblsaldoinf.BackColor = System.Drawing.Color.Gray
        Me.lblsaldoinf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblsaldoinf.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblsaldoinf.ForeColor = System.Drawing.Color.Gold
        Me.lblsaldoinf.Location = New System.Drawing.Point(541, 27)
        Me.lblsaldoinf.Name = "lblsaldoinf"
        Me.lblsaldoinf.Size = New System.Drawing.Size(263, 27)
        Me.lblsaldoinf.TabIndex = 107
        Me.lblsaldoinf.Text = "0"
        Me.lblsaldoinf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Gainsboro
        Me.Label51.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label51.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label51.Location = New System.Drawing.Point(272, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(263, 27)
        Me.Label51.TabIndex = 104
        Me.Label51.Text = "Total Pagado"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpagadoinf
        '
        Me.lblpagadoinf.BackColor = System.Drawing.Color.Gray
        Me.lblpagadoinf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpagadoinf.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblpagadoinf.ForeColor = System.Drawing.Color.Gold
        Me.lblpagadoinf.Location = New System.Drawing.Point(272, 27)
        Me.lblpagadoinf.Name = "lblpagadoinf"
        Me.lblpagadoinf.Size = New System.Drawing.Size(263, 27)
        Me.lblpagadoinf.TabIndex = 105
        Me.lblpagadoinf.Text = "0"
        Me.lblpagadoinf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage5.Location = New System.Drawing.Point(4, 26)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(819, 415)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "Histórico de Documentos"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel6, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.dbhistoricpay, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ToolStrip2, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(819, 415)
        Me.TableLayoutPanel3.TabIndex = 12
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 5
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 423.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.ToolStrip5, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.date1, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.date2, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label24, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label23, 2, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 43)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(813, 40)
        Me.TableLayoutPanel4.TabIndex = 22
        '
        'ToolStrip5
        '
        Me.ToolStrip5.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator4, Me.ToolStripSeparator21, Me.TlBuscar})
        Me.ToolStrip5.Location = New System.Drawing.Point(390, 0)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(423, 39)
        Me.ToolStrip5.TabIndex = 48
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(6, 39)
        '
        'TlBuscar
        '
        Me.TlBuscar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TlBuscar.Image = My.Resources.Resources.application_form_magnify
        Me.TlBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlBuscar.Name = "TlBuscar"
        Me.TlBuscar.Size = New System.Drawing.Size(95, 36)
        Me.TlBuscar.Text = "Consultar"
        Me.TlBuscar.ToolTipText = "Buscar Expediente"
        '
        'date1
        '
        Me.date1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.date1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date1.Location = New System.Drawing.Point(66, 3)
        Me.date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(123, 29)
        Me.date1.TabIndex = 46
        '
        'date2
        '
        Me.date2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.date2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date2.Location = New System.Drawing.Point(264, 3)
        Me.date2.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(123, 29)
        Me.date2.TabIndex = 47
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label24.Location = New System.Drawing.Point(3, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(57, 40)
        Me.Label24.TabIndex = 44
        Me.Label24.Text = "Desde"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Location = New System.Drawing.Point(195, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(63, 40)
        Me.Label23.TabIndex = 45
        Me.Label23.Text = "Hasta"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 6
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 98.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label25, 5, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label26, 4, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label27, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label28, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label29, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label30, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 385)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(813, 27)
        Me.TableLayoutPanel6.TabIndex = 19
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Gray
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Gold
        Me.Label25.Location = New System.Drawing.Point(753, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(57, 27)
        Me.Label25.TabIndex = 110
        Me.Label25.Text = "0"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Gainsboro
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label26.Location = New System.Drawing.Point(655, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(92, 27)
        Me.Label26.TabIndex = 107
        Me.Label26.Text = "Documentos"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Gray
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Gold
        Me.Label27.Location = New System.Drawing.Point(492, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(157, 27)
        Me.Label27.TabIndex = 109
        Me.Label27.Text = "0"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Gainsboro
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label28.Location = New System.Drawing.Point(3, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(157, 27)
        Me.Label28.TabIndex = 104
        Me.Label28.Text = "Total Deuda"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Gainsboro
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label29.Location = New System.Drawing.Point(329, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(157, 27)
        Me.Label29.TabIndex = 106
        Me.Label29.Text = "Total pagado"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Gray
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Gold
        Me.Label30.Location = New System.Drawing.Point(166, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(157, 27)
        Me.Label30.TabIndex = 105
        Me.Label30.Text = "0"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dbhistoricpay
        '
        Me.dbhistoricpay.AllowUserToAddRows = False
        Me.dbhistoricpay.AllowUserToDeleteRows = False
        Me.dbhistoricpay.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.dbhistoricpay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbhistoricpay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbhistoricpay.Location = New System.Drawing.Point(3, 89)
        Me.dbhistoricpay.MultiSelect = False
        Me.dbhistoricpay.Name = "dbhistoricpay"
        Me.dbhistoricpay.ReadOnly = True
        Me.dbhistoricpay.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbhistoricpay.Size = New System.Drawing.Size(813, 290)
        Me.dbhistoricpay.TabIndex = 17
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlwhere, Me.ToolStripButton9, Me.LblInforma, Me.ToolStripSeparator14, Me.TlDetalles2, Me.TLPagosAnte2, Me.ToolStripSeparator15, Me.ToolStripButton16, Me.ToolStripButton10})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(819, 39)
        Me.ToolStrip2.TabIndex = 14
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tlwhere
        '
        Me.tlwhere.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHoyHistDoc, Me.mnuMesHistDoc, Me.RangoToolStripMenuItem})
        Me.tlwhere.Image = My.Resources.Resources.date_magnify
        Me.tlwhere.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlwhere.Name = "tlwhere"
        Me.tlwhere.Size = New System.Drawing.Size(74, 36)
        Me.tlwhere.Text = "Hoy"
        Me.tlwhere.ToolTipText = "Parametros de consulta"
        '
        'mnuHoyHistDoc
        '
        Me.mnuHoyHistDoc.Name = "mnuHoyHistDoc"
        Me.mnuHoyHistDoc.Size = New System.Drawing.Size(133, 22)
        Me.mnuHoyHistDoc.Text = "Hoy"
        '
        'mnuMesHistDoc
        '
        Me.mnuMesHistDoc.Name = "mnuMesHistDoc"
        Me.mnuMesHistDoc.Size = New System.Drawing.Size(133, 22)
        Me.mnuMesHistDoc.Text = "Mes Actual"
        '
        'RangoToolStripMenuItem
        '
        Me.RangoToolStripMenuItem.Name = "RangoToolStripMenuItem"
        Me.RangoToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.RangoToolStripMenuItem.Text = "Rango"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FacturasPagadasToolStripMenuItem, Me.DocumentosPendientesToolStripMenuItem, Me.TodosLosDocumentosToolStripMenuItem})
        Me.ToolStripButton9.Image = My.Resources.Resources.page_white
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(102, 36)
        Me.ToolStripButton9.Text = "Opciones"
        Me.ToolStripButton9.ToolTipText = "Nuevo Proveedor"
        '
        'FacturasPagadasToolStripMenuItem
        '
        Me.FacturasPagadasToolStripMenuItem.Name = "FacturasPagadasToolStripMenuItem"
        Me.FacturasPagadasToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.FacturasPagadasToolStripMenuItem.Text = "Documentos Pagados"
        '
        'DocumentosPendientesToolStripMenuItem
        '
        Me.DocumentosPendientesToolStripMenuItem.Name = "DocumentosPendientesToolStripMenuItem"
        Me.DocumentosPendientesToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.DocumentosPendientesToolStripMenuItem.Text = "Documentos Pendientes"
        '
        'TodosLosDocumentosToolStripMenuItem
        '
        Me.TodosLosDocumentosToolStripMenuItem.Name = "TodosLosDocumentosToolStripMenuItem"
        Me.TodosLosDocumentosToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.TodosLosDocumentosToolStripMenuItem.Text = "Todos los Documentos"
        '
        'LblInforma
        '
        Me.LblInforma.AutoSize = False
        Me.LblInforma.BackColor = System.Drawing.Color.Transparent
        Me.LblInforma.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblInforma.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblInforma.Name = "LblInforma"
        Me.LblInforma.Size = New System.Drawing.Size(220, 36)
        Me.LblInforma.Text = "Sin Selección"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 39)
        '
        'TlDetalles2
        '
        Me.TlDetalles2.Enabled = False
        Me.TlDetalles2.Image = My.Resources.Resources.preview
        Me.TlDetalles2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlDetalles2.Name = "TlDetalles2"
        Me.TlDetalles2.Size = New System.Drawing.Size(84, 36)
        Me.TlDetalles2.Text = "Detalles"
        Me.TlDetalles2.ToolTipText = "Muestra el contenido del documento"
        '
        'TLPagosAnte2
        '
        Me.TLPagosAnte2.Enabled = False
        Me.TLPagosAnte2.Image = My.Resources.Resources.preview
        Me.TLPagosAnte2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLPagosAnte2.Name = "TLPagosAnte2"
        Me.TLPagosAnte2.Size = New System.Drawing.Size(136, 36)
        Me.TLPagosAnte2.Text = "Pagos Vinculados"
        Me.TLPagosAnte2.ToolTipText = "Muestra los pagos vinculados al documento"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton16
        '
        Me.ToolStripButton16.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton16.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton16.Name = "ToolStripButton16"
        Me.ToolStripButton16.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton16.ToolTipText = "Imprimir"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton10.ToolTipText = "Exportar Consulta"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.TableLayoutPanel8)
        Me.TabPage7.Location = New System.Drawing.Point(4, 26)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(819, 415)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Retenciones Aplicadas"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 1
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel9, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.lblAcontece, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.dbhistoric, 0, 2)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 3
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 78.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(813, 409)
        Me.TableLayoutPanel8.TabIndex = 41
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 448.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 359.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.ToolStrip4, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Panel4, 0, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(3, 26)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(807, 72)
        Me.TableLayoutPanel9.TabIndex = 118
        '
        'ToolStrip4
        '
        Me.ToolStrip4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton3, Me.lblWhat, Me.ToolStripSeparator22, Me.TlConsultReten, Me.ToolStripSeparator23, Me.ToolStripSeparator26, Me.TlPrintReten, Me.TlExportReten})
        Me.ToolStrip4.Location = New System.Drawing.Point(448, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(359, 72)
        Me.ToolStrip4.TabIndex = 128
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripDropDownButton3
        '
        Me.ToolStripDropDownButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem4, Me.RetencionesMunicipalesToolStripMenuItem})
        Me.ToolStripDropDownButton3.Image = My.Resources.Resources.application_form_magnify
        Me.ToolStripDropDownButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton3.Name = "ToolStripDropDownButton3"
        Me.ToolStripDropDownButton3.Size = New System.Drawing.Size(45, 69)
        Me.ToolStripDropDownButton3.Text = "ToolStripDropDownButton2"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(205, 22)
        Me.ToolStripMenuItem1.Text = "Retenciones de IVA"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(205, 22)
        Me.ToolStripMenuItem4.Text = "Retenciones de ISLR"
        '
        'RetencionesMunicipalesToolStripMenuItem
        '
        Me.RetencionesMunicipalesToolStripMenuItem.Name = "RetencionesMunicipalesToolStripMenuItem"
        Me.RetencionesMunicipalesToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.RetencionesMunicipalesToolStripMenuItem.Text = "Retenciones Municipales"
        '
        'lblWhat
        '
        Me.lblWhat.AutoSize = False
        Me.lblWhat.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblWhat.Name = "lblWhat"
        Me.lblWhat.Size = New System.Drawing.Size(50, 69)
        Me.lblWhat.Text = "IVA"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(6, 72)
        '
        'TlConsultReten
        '
        Me.TlConsultReten.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TlConsultReten.Image = My.Resources.Resources.accept
        Me.TlConsultReten.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlConsultReten.Name = "TlConsultReten"
        Me.TlConsultReten.Size = New System.Drawing.Size(108, 69)
        Me.TlConsultReten.Text = "Consultar"
        Me.TlConsultReten.ToolTipText = "Busca las Retenciones en el periodo"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(6, 72)
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(6, 72)
        '
        'TlPrintReten
        '
        Me.TlPrintReten.Image = My.Resources.Resources.printer_empty
        Me.TlPrintReten.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlPrintReten.Name = "TlPrintReten"
        Me.TlPrintReten.Size = New System.Drawing.Size(36, 69)
        Me.TlPrintReten.ToolTipText = "Imprimir"
        '
        'TlExportReten
        '
        Me.TlExportReten.Image = My.Resources.Resources.arrow_switch
        Me.TlExportReten.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlExportReten.Name = "TlExportReten"
        Me.TlExportReten.Size = New System.Drawing.Size(36, 69)
        Me.TlExportReten.ToolTipText = "Exportar Consulta"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.DateRet2)
        Me.Panel4.Controls.Add(Me.DateRet1)
        Me.Panel4.Controls.Add(Me.Label47)
        Me.Panel4.Controls.Add(Me.Label49)
        Me.Panel4.Controls.Add(Me.cmbmovingReten)
        Me.Panel4.Controls.Add(Me.RbReten2)
        Me.Panel4.Controls.Add(Me.RbReten1)
        Me.Panel4.Enabled = False
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(442, 66)
        Me.Panel4.TabIndex = 127
        '
        'DateRet2
        '
        Me.DateRet2.Enabled = False
        Me.DateRet2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateRet2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateRet2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DateRet2.Location = New System.Drawing.Point(326, 38)
        Me.DateRet2.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.DateRet2.Name = "DateRet2"
        Me.DateRet2.Size = New System.Drawing.Size(104, 22)
        Me.DateRet2.TabIndex = 32
        '
        'DateRet1
        '
        Me.DateRet1.Enabled = False
        Me.DateRet1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateRet1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateRet1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DateRet1.Location = New System.Drawing.Point(166, 38)
        Me.DateRet1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.DateRet1.Name = "DateRet1"
        Me.DateRet1.Size = New System.Drawing.Size(104, 22)
        Me.DateRet1.TabIndex = 31
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(276, 39)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(44, 19)
        Me.Label47.TabIndex = 4
        Me.Label47.Text = "Hasta"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(113, 39)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(47, 19)
        Me.Label49.TabIndex = 3
        Me.Label49.Text = "Desde"
        '
        'cmbmovingReten
        '
        Me.cmbmovingReten.FormattingEnabled = True
        Me.cmbmovingReten.Location = New System.Drawing.Point(117, 6)
        Me.cmbmovingReten.Name = "cmbmovingReten"
        Me.cmbmovingReten.Size = New System.Drawing.Size(313, 25)
        Me.cmbmovingReten.TabIndex = 2
        '
        'RbReten2
        '
        Me.RbReten2.AutoSize = True
        Me.RbReten2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.RbReten2.Location = New System.Drawing.Point(13, 35)
        Me.RbReten2.Name = "RbReten2"
        Me.RbReten2.Size = New System.Drawing.Size(98, 23)
        Me.RbReten2.TabIndex = 1
        Me.RbReten2.Text = "Por Rango"
        Me.RbReten2.UseVisualStyleBackColor = True
        '
        'RbReten1
        '
        Me.RbReten1.AutoSize = True
        Me.RbReten1.Checked = True
        Me.RbReten1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.RbReten1.Location = New System.Drawing.Point(13, 6)
        Me.RbReten1.Name = "RbReten1"
        Me.RbReten1.Size = New System.Drawing.Size(49, 23)
        Me.RbReten1.TabIndex = 0
        Me.RbReten1.TabStop = True
        Me.RbReten1.Text = "De "
        Me.RbReten1.UseVisualStyleBackColor = True
        '
        'lblAcontece
        '
        Me.lblAcontece.BackColor = System.Drawing.Color.SteelBlue
        Me.lblAcontece.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAcontece.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcontece.ForeColor = System.Drawing.Color.White
        Me.lblAcontece.Location = New System.Drawing.Point(3, 0)
        Me.lblAcontece.Name = "lblAcontece"
        Me.lblAcontece.Size = New System.Drawing.Size(807, 23)
        Me.lblAcontece.TabIndex = 116
        Me.lblAcontece.Text = "Historico de Retenciones Realizadas"
        '
        'dbhistoric
        '
        Me.dbhistoric.AllowUserToAddRows = False
        Me.dbhistoric.AllowUserToDeleteRows = False
        Me.dbhistoric.BackgroundColor = System.Drawing.Color.LightGray
        Me.dbhistoric.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbhistoric.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbhistoric.Location = New System.Drawing.Point(3, 104)
        Me.dbhistoric.MultiSelect = False
        Me.dbhistoric.Name = "dbhistoric"
        Me.dbhistoric.ReadOnly = True
        Me.dbhistoric.Size = New System.Drawing.Size(807, 302)
        Me.dbhistoric.TabIndex = 10
        '
        'LblDataProvee
        '
        Me.LblDataProvee.BackColor = System.Drawing.Color.SteelBlue
        Me.LblDataProvee.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblDataProvee.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LblDataProvee.ForeColor = System.Drawing.Color.White
        Me.LblDataProvee.Location = New System.Drawing.Point(3, 3)
        Me.LblDataProvee.Name = "LblDataProvee"
        Me.LblDataProvee.Size = New System.Drawing.Size(827, 26)
        Me.LblDataProvee.TabIndex = 154
        Me.LblDataProvee.Text = "Datos del Proveedor"
        Me.LblDataProvee.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tc1
        '
        Me.tc1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PagarToolStripMenuItem})
        Me.tc1.Name = "tc1"
        Me.tc1.Size = New System.Drawing.Size(157, 26)
        '
        'PagarToolStripMenuItem
        '
        Me.PagarToolStripMenuItem.Name = "PagarToolStripMenuItem"
        Me.PagarToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.PagarToolStripMenuItem.Text = "&Pagar o Abonar"
        '
        'proveedor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(841, 531)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.mnuprovee)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuprovee
        Me.Name = "proveedor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Proveedores"
        Me.mnuprovee.ResumeLayout(False)
        Me.mnuprovee.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NuDespFrec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuVisifrec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuCreditdays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.DbFact, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        CType(Me.dbhistoricpay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.dbhistoric, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tc1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
