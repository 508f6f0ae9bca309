Partial Class AjustesAll
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AjustesAll))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AvanzadosDeAjusteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AjusteATravesDeListadosDeProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecolectorDeDatosVirtualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerminalDeRecolecciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdministrarDatosRecolectadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarPr = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ExportarListadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarListadoYContenidoDeCadaAjusteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.LblOpciones = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdnuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdopen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.lblnu1 = New System.Windows.Forms.ToolStripLabel()
        Me.cmdcancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdsaves = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlimportar = New System.Windows.Forms.ToolStripDropDownButton()
        Me.MedianteListadoDeProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MedianteCódigoQRDeBalanzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.lbltodositems = New System.Windows.Forms.ToolStripLabel()
        Me.lblanuncia = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdproceder = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ImprimirActaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirListadoDeAjustesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.dbajuste = New System.Windows.Forms.DataGridView()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.dbprepara = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnagrega = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tledit1 = New System.Windows.Forms.ToolStripButton()
        Me.tlkill1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlkill2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlseriales = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.lblactivo = New System.Windows.Forms.ToolStripLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.lblPorcentualAjusteHecho = New System.Windows.Forms.Label()
        Me.lblexlocal = New System.Windows.Forms.Label()
        Me.lblex10 = New System.Windows.Forms.Label()
        Me.lblex9 = New System.Windows.Forms.Label()
        Me.lblex8 = New System.Windows.Forms.Label()
        Me.lblex7 = New System.Windows.Forms.Label()
        Me.lblex6 = New System.Windows.Forms.Label()
        Me.lblex5 = New System.Windows.Forms.Label()
        Me.lblyavantantos = New System.Windows.Forms.Label()
        Me.lbltotaltyc = New System.Windows.Forms.Label()
        Me.lbltotallote = New System.Windows.Forms.Label()
        Me.lblex4 = New System.Windows.Forms.Label()
        Me.lblex3 = New System.Windows.Forms.Label()
        Me.lblex2 = New System.Windows.Forms.Label()
        Me.lblex1 = New System.Windows.Forms.Label()
        Me.txttip = New System.Windows.Forms.Label()
        Me.lblserial = New System.Windows.Forms.Label()
        Me.lblcolores = New System.Windows.Forms.Label()
        Me.lbltallas = New System.Windows.Forms.Label()
        Me.lblnlote = New System.Windows.Forms.Label()
        Me.lblelcolor = New System.Windows.Forms.Label()
        Me.lblfechalote = New System.Windows.Forms.Label()
        Me.lbllATALLA = New System.Windows.Forms.Label()
        Me.lblcodigo1 = New System.Windows.Forms.Label()
        Me.lbllote = New System.Windows.Forms.Label()
        Me.lblpcosto = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbtipoajuste = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.lblmonedal = New System.Windows.Forms.Label()
        Me.txtbuscarajuste = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtcomentarios = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtfirmaajuste = New System.Windows.Forms.Label()
        Me.cmborigena = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblfechaajuste = New System.Windows.Forms.DateTimePicker()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.lbltipoprod = New System.Windows.Forms.Label()
        Me.lblelproducto = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbmotivo = New System.Windows.Forms.ComboBox()
        Me.lblpexiste = New System.Windows.Forms.Label()
        Me.txtcant = New System.Windows.Forms.TextBox()
        Me.txtresponsable = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.LbltotalsalidasX = New System.Windows.Forms.Label()
        Me.Lbltotalentradasx = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lbltentradas = New System.Windows.Forms.Label()
        Me.lbltotalsalidas = New System.Windows.Forms.Label()
        Me.lbltsalidas = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lbltottalentradas = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dbajuste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.dbprepara, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.ConsultasToolStripMenuItem, Me.EstadoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(834, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AvanzadosDeAjusteToolStripMenuItem, Me.ToolStripSeparator3, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'AvanzadosDeAjusteToolStripMenuItem
        '
        Me.AvanzadosDeAjusteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AjusteATravesDeListadosDeProductosToolStripMenuItem, Me.RecolectorDeDatosVirtualToolStripMenuItem})
        Me.AvanzadosDeAjusteToolStripMenuItem.Name = "AvanzadosDeAjusteToolStripMenuItem"
        Me.AvanzadosDeAjusteToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.AvanzadosDeAjusteToolStripMenuItem.Text = "Avanzados de Ajuste"
        '
        'AjusteATravesDeListadosDeProductosToolStripMenuItem
        '
        Me.AjusteATravesDeListadosDeProductosToolStripMenuItem.Name = "AjusteATravesDeListadosDeProductosToolStripMenuItem"
        Me.AjusteATravesDeListadosDeProductosToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.AjusteATravesDeListadosDeProductosToolStripMenuItem.Text = "Ajuste Mediante Listado de Productos"
        '
        'RecolectorDeDatosVirtualToolStripMenuItem
        '
        Me.RecolectorDeDatosVirtualToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TerminalDeRecolecciónToolStripMenuItem, Me.AdministrarDatosRecolectadosToolStripMenuItem})
        Me.RecolectorDeDatosVirtualToolStripMenuItem.Name = "RecolectorDeDatosVirtualToolStripMenuItem"
        Me.RecolectorDeDatosVirtualToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.RecolectorDeDatosVirtualToolStripMenuItem.Text = "Ajuste mediante recolección de Datos"
        '
        'TerminalDeRecolecciónToolStripMenuItem
        '
        Me.TerminalDeRecolecciónToolStripMenuItem.Name = "TerminalDeRecolecciónToolStripMenuItem"
        Me.TerminalDeRecolecciónToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.TerminalDeRecolecciónToolStripMenuItem.Text = "Terminal de Recolección"
        '
        'AdministrarDatosRecolectadosToolStripMenuItem
        '
        Me.AdministrarDatosRecolectadosToolStripMenuItem.Name = "AdministrarDatosRecolectadosToolStripMenuItem"
        Me.AdministrarDatosRecolectadosToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.AdministrarDatosRecolectadosToolStripMenuItem.Text = "Administrar Datos Recolectados"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(180, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'ConsultasToolStripMenuItem
        '
        Me.ConsultasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuscarPr})
        Me.ConsultasToolStripMenuItem.Name = "ConsultasToolStripMenuItem"
        Me.ConsultasToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.ConsultasToolStripMenuItem.Text = "Consultas"
        '
        'BuscarPr
        '
        Me.BuscarPr.Name = "BuscarPr"
        Me.BuscarPr.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.BuscarPr.Size = New System.Drawing.Size(185, 22)
        Me.BuscarPr.Text = "&Buscar Productos"
        '
        'EstadoToolStripMenuItem
        '
        Me.EstadoToolStripMenuItem.Name = "EstadoToolStripMenuItem"
        Me.EstadoToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.EstadoToolStripMenuItem.Text = "Estado"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TabControl1.Location = New System.Drawing.Point(0, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(834, 537)
        Me.TabControl1.TabIndex = 30
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(826, 509)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Histórico de Ajustes"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.db1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(826, 509)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Location = New System.Drawing.Point(3, 96)
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(820, 410)
        Me.db1.TabIndex = 7
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel1.Controls.Add(Me.ToolStrip3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(820, 87)
        Me.Panel1.TabIndex = 8
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 59.02439!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.97561!))
        Me.TableLayoutPanel2.Controls.Add(Me.ToolStrip2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 39)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(820, 48)
        Me.TableLayoutPanel2.TabIndex = 212
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton15, Me.ToolStripSeparator11, Me.ToolStripButton13, Me.ToolStripButton14, Me.ToolStripSeparator15})
        Me.ToolStrip2.Location = New System.Drawing.Point(484, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(336, 48)
        Me.ToolStrip2.TabIndex = 211
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ToolStripButton15.Image = My.Resources.Resources.application_form_magnify
        Me.ToolStripButton15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Size = New System.Drawing.Size(103, 45)
        Me.ToolStripButton15.Text = "Consultar"
        Me.ToolStripButton15.ToolTipText = "Ajuste mediante listado de productos"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 48)
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(36, 45)
        Me.ToolStripButton13.ToolTipText = "Imprimir Listado"
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportarListadoToolStripMenuItem, Me.ExportarListadoYContenidoDeCadaAjusteToolStripMenuItem})
        Me.ToolStripButton14.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripButton14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Size = New System.Drawing.Size(45, 45)
        Me.ToolStripButton14.ToolTipText = "Exportar Listado"
        '
        'ExportarListadoToolStripMenuItem
        '
        Me.ExportarListadoToolStripMenuItem.Name = "ExportarListadoToolStripMenuItem"
        Me.ExportarListadoToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.ExportarListadoToolStripMenuItem.Text = "Exportar Listado de Ajustes"
        '
        'ExportarListadoYContenidoDeCadaAjusteToolStripMenuItem
        '
        Me.ExportarListadoYContenidoDeCadaAjusteToolStripMenuItem.Name = "ExportarListadoYContenidoDeCadaAjusteToolStripMenuItem"
        Me.ExportarListadoYContenidoDeCadaAjusteToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.ExportarListadoYContenidoDeCadaAjusteToolStripMenuItem.Text = "Exportar Listado y contenido de cada Ajuste"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 48)
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.date2)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.date1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(478, 42)
        Me.Panel2.TabIndex = 212
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(12, 12)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(124, 17)
        Me.Label21.TabIndex = 211
        Me.Label21.Text = "Rango de Consulta"
        Me.Label21.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Gray
        Me.Label11.Location = New System.Drawing.Point(145, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 17)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "Desde"
        '
        'date2
        '
        Me.date2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date2.Location = New System.Drawing.Point(365, 9)
        Me.date2.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(104, 25)
        Me.date2.TabIndex = 43
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(321, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 17)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "Hasta"
        '
        'date1
        '
        Me.date1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date1.Location = New System.Drawing.Point(191, 9)
        Me.date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(104, 25)
        Me.date1.TabIndex = 42
        '
        'ToolStrip3
        '
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton6, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripSeparator13, Me.LblOpciones, Me.ToolStripSeparator1, Me.ToolStripButton12})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(820, 39)
        Me.ToolStrip3.TabIndex = 210
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = My.Resources.Resources.application_view_list
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton6.ToolTipText = "Ajuste mediante archivo"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.computer_add
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton4.ToolTipText = "Terminal de Recolección de Datos"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.computer_go
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton5.ToolTipText = "Administrar Datos recolectados"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 39)
        '
        'LblOpciones
        '
        Me.LblOpciones.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblOpciones.ForeColor = System.Drawing.Color.Navy
        Me.LblOpciones.Name = "LblOpciones"
        Me.LblOpciones.Size = New System.Drawing.Size(114, 36)
        Me.LblOpciones.Tag = "Ajustes Generales "
        Me.LblOpciones.Text = "Todos los ajustes"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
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
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(826, 509)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Detalle de Ajustes (Entradas y Salidas)"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.dbajuste, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel5, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 3)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 42.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 232.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 79.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(820, 503)
        Me.TableLayoutPanel3.TabIndex = 29
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdnuevo, Me.ToolStripSeparator8, Me.cmdopen, Me.ToolStripSeparator5, Me.ToolStripLabel3, Me.lblnu1, Me.cmdcancel, Me.cmdsaves, Me.ToolStripSeparator4, Me.tlimportar, Me.ToolStripSeparator12, Me.lbltodositems, Me.lblanuncia, Me.ToolStripSeparator6, Me.cmdproceder, Me.ToolStripSeparator7, Me.ToolStripButton1, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(820, 42)
        Me.ToolStrip1.TabIndex = 209
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdnuevo
        '
        Me.cmdnuevo.Image = My.Resources.Resources.page_white
        Me.cmdnuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdnuevo.Name = "cmdnuevo"
        Me.cmdnuevo.Size = New System.Drawing.Size(78, 39)
        Me.cmdnuevo.Text = "Nuevo"
        Me.cmdnuevo.ToolTipText = "Nuevo Ajuste"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 42)
        '
        'cmdopen
        '
        Me.cmdopen.Image = My.Resources.Resources.folder_table
        Me.cmdopen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdopen.Name = "cmdopen"
        Me.cmdopen.Size = New System.Drawing.Size(36, 39)
        Me.cmdopen.ToolTipText = "Abrir Ajuste guardado"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 42)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(27, 39)
        Me.ToolStripLabel3.Text = "Ref:"
        '
        'lblnu1
        '
        Me.lblnu1.Name = "lblnu1"
        Me.lblnu1.Size = New System.Drawing.Size(62, 39)
        Me.lblnu1.Text = "xxxxxxxxxxx"
        '
        'cmdcancel
        '
        Me.cmdcancel.Enabled = False
        Me.cmdcancel.Image = My.Resources.Resources.diskcancel
        Me.cmdcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(36, 39)
        Me.cmdcancel.ToolTipText = "Cancelar creación de Ajustes"
        '
        'cmdsaves
        '
        Me.cmdsaves.Enabled = False
        Me.cmdsaves.Image = My.Resources.Resources.disk
        Me.cmdsaves.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsaves.Name = "cmdsaves"
        Me.cmdsaves.Size = New System.Drawing.Size(36, 39)
        Me.cmdsaves.ToolTipText = "Guardar sin Aplicar Ajustes"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 42)
        '
        'tlimportar
        '
        Me.tlimportar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MedianteListadoDeProductosToolStripMenuItem, Me.MedianteCódigoQRDeBalanzaToolStripMenuItem})
        Me.tlimportar.Enabled = False
        Me.tlimportar.Image = My.Resources.Resources.addinv
        Me.tlimportar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlimportar.Name = "tlimportar"
        Me.tlimportar.Size = New System.Drawing.Size(98, 39)
        Me.tlimportar.Text = "Importar"
        Me.tlimportar.ToolTipText = "Importar un archivo con productos y acciones"
        '
        'MedianteListadoDeProductosToolStripMenuItem
        '
        Me.MedianteListadoDeProductosToolStripMenuItem.Name = "MedianteListadoDeProductosToolStripMenuItem"
        Me.MedianteListadoDeProductosToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.MedianteListadoDeProductosToolStripMenuItem.Text = "Mediante Listado de Productos"
        '
        'MedianteCódigoQRDeBalanzaToolStripMenuItem
        '
        Me.MedianteCódigoQRDeBalanzaToolStripMenuItem.Name = "MedianteCódigoQRDeBalanzaToolStripMenuItem"
        Me.MedianteCódigoQRDeBalanzaToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.MedianteCódigoQRDeBalanzaToolStripMenuItem.Text = "Mediante Ticket QR de Productos"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 42)
        '
        'lbltodositems
        '
        Me.lbltodositems.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltodositems.Name = "lbltodositems"
        Me.lbltodositems.Size = New System.Drawing.Size(18, 39)
        Me.lbltodositems.Text = "0"
        Me.lbltodositems.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblanuncia
        '
        Me.lblanuncia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblanuncia.Name = "lblanuncia"
        Me.lblanuncia.Size = New System.Drawing.Size(145, 39)
        Me.lblanuncia.Text = "Items listados para Ajustar"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 42)
        '
        'cmdproceder
        '
        Me.cmdproceder.Enabled = False
        Me.cmdproceder.Image = My.Resources.Resources.accept
        Me.cmdproceder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdproceder.Name = "cmdproceder"
        Me.cmdproceder.Size = New System.Drawing.Size(116, 39)
        Me.cmdproceder.Text = "Aplicar Ajuste"
        Me.cmdproceder.ToolTipText = "Aplicar Ajuste"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 42)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirActaToolStripMenuItem, Me.ImprimirListadoDeAjustesToolStripMenuItem})
        Me.ToolStripButton1.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(45, 39)
        Me.ToolStripButton1.ToolTipText = "Imprimir Listado"
        '
        'ImprimirActaToolStripMenuItem
        '
        Me.ImprimirActaToolStripMenuItem.Name = "ImprimirActaToolStripMenuItem"
        Me.ImprimirActaToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ImprimirActaToolStripMenuItem.Text = "Imprimir Acta"
        '
        'ImprimirListadoDeAjustesToolStripMenuItem
        '
        Me.ImprimirListadoDeAjustesToolStripMenuItem.Name = "ImprimirListadoDeAjustesToolStripMenuItem"
        Me.ImprimirListadoDeAjustesToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ImprimirListadoDeAjustesToolStripMenuItem.Text = "Imprimir Listado de Ajustes"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 39)
        Me.ToolStripButton2.ToolTipText = "Exportar Listado"
        '
        'dbajuste
        '
        Me.dbajuste.AllowUserToAddRows = False
        Me.dbajuste.AllowUserToDeleteRows = False
        Me.dbajuste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbajuste.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column13})
        Me.dbajuste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbajuste.Location = New System.Drawing.Point(3, 277)
        Me.dbajuste.Name = "dbajuste"
        Me.dbajuste.ReadOnly = True
        Me.dbajuste.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbajuste.Size = New System.Drawing.Size(814, 144)
        Me.dbajuste.TabIndex = 16
        '
        'Column13
        '
        Me.Column13.HeaderText = "Codigo"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.dbprepara)
        Me.Panel5.Controls.Add(Me.Label22)
        Me.Panel5.Controls.Add(Me.ToolStrip4)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.GroupBox7)
        Me.Panel5.Controls.Add(Me.lblpcosto)
        Me.Panel5.Controls.Add(Me.Label15)
        Me.Panel5.Controls.Add(Me.Label14)
        Me.Panel5.Controls.Add(Me.cmbtipoajuste)
        Me.Panel5.Controls.Add(Me.Label12)
        Me.Panel5.Controls.Add(Me.Label9)
        Me.Panel5.Controls.Add(Me.Button2)
        Me.Panel5.Controls.Add(Me.lblmonedal)
        Me.Panel5.Controls.Add(Me.txtbuscarajuste)
        Me.Panel5.Controls.Add(Me.Label17)
        Me.Panel5.Controls.Add(Me.Label10)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Controls.Add(Me.txtcomentarios)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Controls.Add(Me.txtfirmaajuste)
        Me.Panel5.Controls.Add(Me.cmborigena)
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Controls.Add(Me.lblfechaajuste)
        Me.Panel5.Controls.Add(Me.Label19)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Controls.Add(Me.Label120)
        Me.Panel5.Controls.Add(Me.lbltipoprod)
        Me.Panel5.Controls.Add(Me.lblelproducto)
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.cmbmotivo)
        Me.Panel5.Controls.Add(Me.lblpexiste)
        Me.Panel5.Controls.Add(Me.txtcant)
        Me.Panel5.Controls.Add(Me.txtresponsable)
        Me.Panel5.Controls.Add(Me.Label13)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 45)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(814, 226)
        Me.Panel5.TabIndex = 1
        '
        'dbprepara
        '
        Me.dbprepara.AllowUserToAddRows = False
        Me.dbprepara.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbprepara.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.dbprepara.Location = New System.Drawing.Point(709, 160)
        Me.dbprepara.Name = "dbprepara"
        Me.dbprepara.Size = New System.Drawing.Size(49, 43)
        Me.dbprepara.TabIndex = 393
        Me.dbprepara.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Varios"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "varios2"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Gray
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(634, 110)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(70, 23)
        Me.Label22.TabIndex = 392
        Me.Label22.Text = "Moneda"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip4
        '
        Me.ToolStrip4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator17, Me.btnagrega, Me.ToolStripSeparator9, Me.ToolStripSeparator10, Me.tledit1, Me.tlkill1, Me.ToolStripSeparator16, Me.tlkill2, Me.ToolStripSeparator18, Me.tlseriales, Me.ToolStripSeparator19, Me.ToolStripLabel7, Me.lblactivo})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 187)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(814, 39)
        Me.ToolStrip4.TabIndex = 391
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 39)
        '
        'btnagrega
        '
        Me.btnagrega.Enabled = False
        Me.btnagrega.Image = My.Resources.Resources._error
        Me.btnagrega.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnagrega.Name = "btnagrega"
        Me.btnagrega.Size = New System.Drawing.Size(133, 36)
        Me.btnagrega.Text = "Incluir en Listado"
        Me.btnagrega.ToolTipText = "Incluir en Listado"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 39)
        '
        'tledit1
        '
        Me.tledit1.Enabled = False
        Me.tledit1.Image = My.Resources.Resources.style_edit
        Me.tledit1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tledit1.Name = "tledit1"
        Me.tledit1.Size = New System.Drawing.Size(36, 36)
        Me.tledit1.ToolTipText = "Editar Registro"
        '
        'tlkill1
        '
        Me.tlkill1.Enabled = False
        Me.tlkill1.Image = My.Resources.Resources.delete1
        Me.tlkill1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlkill1.Name = "tlkill1"
        Me.tlkill1.Size = New System.Drawing.Size(36, 36)
        Me.tlkill1.ToolTipText = "Eliminar el registro seleccionado"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 39)
        '
        'tlkill2
        '
        Me.tlkill2.Enabled = False
        Me.tlkill2.Image = My.Resources.Resources.deleteii
        Me.tlkill2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlkill2.Name = "tlkill2"
        Me.tlkill2.Size = New System.Drawing.Size(36, 36)
        Me.tlkill2.ToolTipText = "Eliminar todos los registros"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 39)
        '
        'tlseriales
        '
        Me.tlseriales.Enabled = False
        Me.tlseriales.Image = My.Resources.Resources.table
        Me.tlseriales.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlseriales.Name = "tlseriales"
        Me.tlseriales.Size = New System.Drawing.Size(36, 36)
        Me.tlseriales.ToolTipText = "Editar Seriales"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        Me.ToolStripLabel7.Size = New System.Drawing.Size(66, 36)
        Me.ToolStripLabel7.Text = "Resumen"
        Me.ToolStripLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblactivo
        '
        Me.lblactivo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblactivo.Name = "lblactivo"
        Me.lblactivo.Size = New System.Drawing.Size(157, 36)
        Me.lblactivo.Text = "No se han definido los datos"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(549, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(107, 23)
        Me.Label5.TabIndex = 390
        Me.Label5.Text = "Aprobado por"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.lblPorcentualAjusteHecho)
        Me.GroupBox7.Controls.Add(Me.lblexlocal)
        Me.GroupBox7.Controls.Add(Me.lblex10)
        Me.GroupBox7.Controls.Add(Me.lblex9)
        Me.GroupBox7.Controls.Add(Me.lblex8)
        Me.GroupBox7.Controls.Add(Me.lblex7)
        Me.GroupBox7.Controls.Add(Me.lblex6)
        Me.GroupBox7.Controls.Add(Me.lblex5)
        Me.GroupBox7.Controls.Add(Me.lblyavantantos)
        Me.GroupBox7.Controls.Add(Me.lbltotaltyc)
        Me.GroupBox7.Controls.Add(Me.lbltotallote)
        Me.GroupBox7.Controls.Add(Me.lblex4)
        Me.GroupBox7.Controls.Add(Me.lblex3)
        Me.GroupBox7.Controls.Add(Me.lblex2)
        Me.GroupBox7.Controls.Add(Me.lblex1)
        Me.GroupBox7.Controls.Add(Me.txttip)
        Me.GroupBox7.Controls.Add(Me.lblserial)
        Me.GroupBox7.Controls.Add(Me.lblcolores)
        Me.GroupBox7.Controls.Add(Me.lbltallas)
        Me.GroupBox7.Controls.Add(Me.lblnlote)
        Me.GroupBox7.Controls.Add(Me.lblelcolor)
        Me.GroupBox7.Controls.Add(Me.lblfechalote)
        Me.GroupBox7.Controls.Add(Me.lbllATALLA)
        Me.GroupBox7.Controls.Add(Me.lblcodigo1)
        Me.GroupBox7.Controls.Add(Me.lbllote)
        Me.GroupBox7.Location = New System.Drawing.Point(588, 41)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(222, 68)
        Me.GroupBox7.TabIndex = 279
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "ocultos"
        Me.GroupBox7.Visible = False
        '
        'lblPorcentualAjusteHecho
        '
        Me.lblPorcentualAjusteHecho.BackColor = System.Drawing.Color.Gray
        Me.lblPorcentualAjusteHecho.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPorcentualAjusteHecho.ForeColor = System.Drawing.Color.Red
        Me.lblPorcentualAjusteHecho.Location = New System.Drawing.Point(27, 50)
        Me.lblPorcentualAjusteHecho.Name = "lblPorcentualAjusteHecho"
        Me.lblPorcentualAjusteHecho.Size = New System.Drawing.Size(15, 15)
        Me.lblPorcentualAjusteHecho.TabIndex = 404
        Me.lblPorcentualAjusteHecho.Text = "0"
        Me.lblPorcentualAjusteHecho.Visible = False
        '
        'lblexlocal
        '
        Me.lblexlocal.BackColor = System.Drawing.Color.Gainsboro
        Me.lblexlocal.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblexlocal.ForeColor = System.Drawing.Color.Black
        Me.lblexlocal.Location = New System.Drawing.Point(160, 37)
        Me.lblexlocal.Name = "lblexlocal"
        Me.lblexlocal.Size = New System.Drawing.Size(18, 23)
        Me.lblexlocal.TabIndex = 403
        Me.lblexlocal.Text = "0"
        Me.lblexlocal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblex10
        '
        Me.lblex10.BackColor = System.Drawing.Color.Gainsboro
        Me.lblex10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblex10.ForeColor = System.Drawing.Color.Black
        Me.lblex10.Location = New System.Drawing.Point(206, 23)
        Me.lblex10.Name = "lblex10"
        Me.lblex10.Size = New System.Drawing.Size(18, 23)
        Me.lblex10.TabIndex = 402
        Me.lblex10.Text = "0"
        Me.lblex10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblex9
        '
        Me.lblex9.BackColor = System.Drawing.Color.Gainsboro
        Me.lblex9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblex9.ForeColor = System.Drawing.Color.Black
        Me.lblex9.Location = New System.Drawing.Point(180, 22)
        Me.lblex9.Name = "lblex9"
        Me.lblex9.Size = New System.Drawing.Size(18, 23)
        Me.lblex9.TabIndex = 401
        Me.lblex9.Text = "0"
        Me.lblex9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblex8
        '
        Me.lblex8.BackColor = System.Drawing.Color.Gainsboro
        Me.lblex8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblex8.ForeColor = System.Drawing.Color.Black
        Me.lblex8.Location = New System.Drawing.Point(204, 11)
        Me.lblex8.Name = "lblex8"
        Me.lblex8.Size = New System.Drawing.Size(18, 23)
        Me.lblex8.TabIndex = 398
        Me.lblex8.Text = "0"
        Me.lblex8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblex7
        '
        Me.lblex7.BackColor = System.Drawing.Color.Gainsboro
        Me.lblex7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblex7.ForeColor = System.Drawing.Color.Black
        Me.lblex7.Location = New System.Drawing.Point(181, 11)
        Me.lblex7.Name = "lblex7"
        Me.lblex7.Size = New System.Drawing.Size(18, 23)
        Me.lblex7.TabIndex = 397
        Me.lblex7.Text = "0"
        Me.lblex7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblex6
        '
        Me.lblex6.BackColor = System.Drawing.Color.Gainsboro
        Me.lblex6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblex6.ForeColor = System.Drawing.Color.Black
        Me.lblex6.Location = New System.Drawing.Point(157, 11)
        Me.lblex6.Name = "lblex6"
        Me.lblex6.Size = New System.Drawing.Size(18, 23)
        Me.lblex6.TabIndex = 396
        Me.lblex6.Text = "0"
        Me.lblex6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblex5
        '
        Me.lblex5.BackColor = System.Drawing.Color.Gainsboro
        Me.lblex5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblex5.ForeColor = System.Drawing.Color.Black
        Me.lblex5.Location = New System.Drawing.Point(133, 32)
        Me.lblex5.Name = "lblex5"
        Me.lblex5.Size = New System.Drawing.Size(18, 23)
        Me.lblex5.TabIndex = 395
        Me.lblex5.Text = "0"
        Me.lblex5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblyavantantos
        '
        Me.lblyavantantos.BackColor = System.Drawing.Color.Gray
        Me.lblyavantantos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblyavantantos.ForeColor = System.Drawing.Color.Red
        Me.lblyavantantos.Location = New System.Drawing.Point(4, 40)
        Me.lblyavantantos.Name = "lblyavantantos"
        Me.lblyavantantos.Size = New System.Drawing.Size(15, 15)
        Me.lblyavantantos.TabIndex = 394
        Me.lblyavantantos.Text = "0"
        Me.lblyavantantos.Visible = False
        '
        'lbltotaltyc
        '
        Me.lbltotaltyc.BackColor = System.Drawing.Color.Gray
        Me.lbltotaltyc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotaltyc.ForeColor = System.Drawing.Color.Red
        Me.lbltotaltyc.Location = New System.Drawing.Point(75, 37)
        Me.lbltotaltyc.Name = "lbltotaltyc"
        Me.lbltotaltyc.Size = New System.Drawing.Size(15, 15)
        Me.lbltotaltyc.TabIndex = 393
        Me.lbltotaltyc.Visible = False
        '
        'lbltotallote
        '
        Me.lbltotallote.BackColor = System.Drawing.Color.Gray
        Me.lbltotallote.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotallote.ForeColor = System.Drawing.Color.Red
        Me.lbltotallote.Location = New System.Drawing.Point(74, 19)
        Me.lbltotallote.Name = "lbltotallote"
        Me.lbltotallote.Size = New System.Drawing.Size(15, 15)
        Me.lbltotallote.TabIndex = 392
        Me.lbltotallote.Visible = False
        '
        'lblex4
        '
        Me.lblex4.BackColor = System.Drawing.Color.Gainsboro
        Me.lblex4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblex4.ForeColor = System.Drawing.Color.Black
        Me.lblex4.Location = New System.Drawing.Point(204, 0)
        Me.lblex4.Name = "lblex4"
        Me.lblex4.Size = New System.Drawing.Size(18, 23)
        Me.lblex4.TabIndex = 391
        Me.lblex4.Text = "0"
        Me.lblex4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblex3
        '
        Me.lblex3.BackColor = System.Drawing.Color.Gainsboro
        Me.lblex3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblex3.ForeColor = System.Drawing.Color.Black
        Me.lblex3.Location = New System.Drawing.Point(181, 0)
        Me.lblex3.Name = "lblex3"
        Me.lblex3.Size = New System.Drawing.Size(18, 23)
        Me.lblex3.TabIndex = 390
        Me.lblex3.Text = "0"
        Me.lblex3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblex2
        '
        Me.lblex2.BackColor = System.Drawing.Color.Gainsboro
        Me.lblex2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblex2.ForeColor = System.Drawing.Color.Black
        Me.lblex2.Location = New System.Drawing.Point(157, 0)
        Me.lblex2.Name = "lblex2"
        Me.lblex2.Size = New System.Drawing.Size(18, 23)
        Me.lblex2.TabIndex = 389
        Me.lblex2.Text = "0"
        Me.lblex2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblex1
        '
        Me.lblex1.BackColor = System.Drawing.Color.Gainsboro
        Me.lblex1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblex1.ForeColor = System.Drawing.Color.Black
        Me.lblex1.Location = New System.Drawing.Point(137, 0)
        Me.lblex1.Name = "lblex1"
        Me.lblex1.Size = New System.Drawing.Size(18, 23)
        Me.lblex1.TabIndex = 388
        Me.lblex1.Text = "0"
        Me.lblex1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttip
        '
        Me.txttip.BackColor = System.Drawing.Color.DimGray
        Me.txttip.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txttip.ForeColor = System.Drawing.Color.Blue
        Me.txttip.Location = New System.Drawing.Point(102, 13)
        Me.txttip.Name = "txttip"
        Me.txttip.Size = New System.Drawing.Size(10, 14)
        Me.txttip.TabIndex = 287
        Me.txttip.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.txttip.Visible = False
        '
        'lblserial
        '
        Me.lblserial.BackColor = System.Drawing.Color.Gray
        Me.lblserial.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblserial.ForeColor = System.Drawing.Color.Red
        Me.lblserial.Location = New System.Drawing.Point(27, 20)
        Me.lblserial.Name = "lblserial"
        Me.lblserial.Size = New System.Drawing.Size(15, 15)
        Me.lblserial.TabIndex = 252
        Me.lblserial.Text = "0"
        Me.lblserial.Visible = False
        '
        'lblcolores
        '
        Me.lblcolores.BackColor = System.Drawing.Color.Gray
        Me.lblcolores.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolores.ForeColor = System.Drawing.Color.Red
        Me.lblcolores.Location = New System.Drawing.Point(48, 20)
        Me.lblcolores.Name = "lblcolores"
        Me.lblcolores.Size = New System.Drawing.Size(15, 15)
        Me.lblcolores.TabIndex = 254
        Me.lblcolores.Text = "0"
        Me.lblcolores.Visible = False
        '
        'lbltallas
        '
        Me.lbltallas.BackColor = System.Drawing.Color.Gray
        Me.lbltallas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltallas.ForeColor = System.Drawing.Color.Red
        Me.lbltallas.Location = New System.Drawing.Point(6, 20)
        Me.lbltallas.Name = "lbltallas"
        Me.lbltallas.Size = New System.Drawing.Size(15, 15)
        Me.lbltallas.TabIndex = 251
        Me.lbltallas.Text = "0"
        Me.lbltallas.Visible = False
        '
        'lblnlote
        '
        Me.lblnlote.BackColor = System.Drawing.Color.Gray
        Me.lblnlote.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnlote.ForeColor = System.Drawing.Color.Red
        Me.lblnlote.Location = New System.Drawing.Point(137, 40)
        Me.lblnlote.Name = "lblnlote"
        Me.lblnlote.Size = New System.Drawing.Size(15, 15)
        Me.lblnlote.TabIndex = 249
        Me.lblnlote.Visible = False
        '
        'lblelcolor
        '
        Me.lblelcolor.BackColor = System.Drawing.Color.Gray
        Me.lblelcolor.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblelcolor.ForeColor = System.Drawing.Color.Red
        Me.lblelcolor.Location = New System.Drawing.Point(97, 40)
        Me.lblelcolor.Name = "lblelcolor"
        Me.lblelcolor.Size = New System.Drawing.Size(15, 15)
        Me.lblelcolor.TabIndex = 253
        Me.lblelcolor.Visible = False
        '
        'lblfechalote
        '
        Me.lblfechalote.BackColor = System.Drawing.Color.Gray
        Me.lblfechalote.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfechalote.ForeColor = System.Drawing.Color.Red
        Me.lblfechalote.Location = New System.Drawing.Point(163, 40)
        Me.lblfechalote.Name = "lblfechalote"
        Me.lblfechalote.Size = New System.Drawing.Size(15, 15)
        Me.lblfechalote.TabIndex = 250
        Me.lblfechalote.Visible = False
        '
        'lbllATALLA
        '
        Me.lbllATALLA.BackColor = System.Drawing.Color.Gray
        Me.lbllATALLA.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllATALLA.ForeColor = System.Drawing.Color.Red
        Me.lbllATALLA.Location = New System.Drawing.Point(118, 40)
        Me.lbllATALLA.Name = "lbllATALLA"
        Me.lbllATALLA.Size = New System.Drawing.Size(15, 15)
        Me.lbllATALLA.TabIndex = 252
        Me.lbllATALLA.Visible = False
        '
        'lblcodigo1
        '
        Me.lblcodigo1.BackColor = System.Drawing.Color.Gray
        Me.lblcodigo1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblcodigo1.ForeColor = System.Drawing.Color.White
        Me.lblcodigo1.Location = New System.Drawing.Point(118, 13)
        Me.lblcodigo1.Name = "lblcodigo1"
        Me.lblcodigo1.Size = New System.Drawing.Size(13, 18)
        Me.lblcodigo1.TabIndex = 37
        Me.lblcodigo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcodigo1.Visible = False
        '
        'lbllote
        '
        Me.lbllote.BackColor = System.Drawing.Color.Gray
        Me.lbllote.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllote.ForeColor = System.Drawing.Color.Red
        Me.lbllote.Location = New System.Drawing.Point(48, 40)
        Me.lbllote.Name = "lbllote"
        Me.lbllote.Size = New System.Drawing.Size(15, 15)
        Me.lbllote.TabIndex = 250
        Me.lbllote.Text = "0"
        Me.lbllote.Visible = False
        '
        'lblpcosto
        '
        Me.lblpcosto.BackColor = System.Drawing.Color.Gainsboro
        Me.lblpcosto.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblpcosto.ForeColor = System.Drawing.Color.Black
        Me.lblpcosto.Location = New System.Drawing.Point(511, 110)
        Me.lblpcosto.Name = "lblpcosto"
        Me.lblpcosto.Size = New System.Drawing.Size(119, 23)
        Me.lblpcosto.TabIndex = 383
        Me.lblpcosto.Text = "0"
        Me.lblpcosto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Gray
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(429, 110)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(81, 23)
        Me.Label15.TabIndex = 382
        Me.Label15.Text = "Precio Costo"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(24, 135)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(95, 23)
        Me.Label14.TabIndex = 381
        Me.Label14.Text = "Tipo de Ajuste"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbtipoajuste
        '
        Me.cmbtipoajuste.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipoajuste.Enabled = False
        Me.cmbtipoajuste.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtipoajuste.FormattingEnabled = True
        Me.cmbtipoajuste.Location = New System.Drawing.Point(122, 135)
        Me.cmbtipoajuste.MaxLength = 70
        Me.cmbtipoajuste.Name = "cmbtipoajuste"
        Me.cmbtipoajuste.Size = New System.Drawing.Size(175, 23)
        Me.cmbtipoajuste.TabIndex = 380
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(3, 160)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(116, 23)
        Me.Label12.TabIndex = 379
        Me.Label12.Text = "Cantidad a Ajustar"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(24, 110)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(95, 23)
        Me.Label9.TabIndex = 378
        Me.Label9.Text = "Ubicación"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(255, 83)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(42, 26)
        Me.Button2.TabIndex = 255
        Me.Button2.Text = "..."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'lblmonedal
        '
        Me.lblmonedal.BackColor = System.Drawing.Color.Gainsboro
        Me.lblmonedal.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblmonedal.ForeColor = System.Drawing.Color.Black
        Me.lblmonedal.Location = New System.Drawing.Point(706, 110)
        Me.lblmonedal.Name = "lblmonedal"
        Me.lblmonedal.Size = New System.Drawing.Size(104, 23)
        Me.lblmonedal.TabIndex = 387
        Me.lblmonedal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtbuscarajuste
        '
        Me.txtbuscarajuste.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbuscarajuste.Location = New System.Drawing.Point(122, 84)
        Me.txtbuscarajuste.MaxLength = 15
        Me.txtbuscarajuste.Name = "txtbuscarajuste"
        Me.txtbuscarajuste.Size = New System.Drawing.Size(133, 25)
        Me.txtbuscarajuste.TabIndex = 258
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Gray
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(764, 67)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(46, 17)
        Me.Label17.TabIndex = 275
        Me.Label17.Text = "Tipo"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Gray
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(303, 67)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(460, 17)
        Me.Label10.TabIndex = 261
        Me.Label10.Text = "Descripción o detalle"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(0, 84)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(119, 25)
        Me.Label7.TabIndex = 376
        Me.Label7.Text = "Código de Producto"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcomentarios
        '
        Me.txtcomentarios.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcomentarios.Location = New System.Drawing.Point(637, 135)
        Me.txtcomentarios.MaxLength = 70
        Me.txtcomentarios.Name = "txtcomentarios"
        Me.txtcomentarios.Size = New System.Drawing.Size(173, 23)
        Me.txtcomentarios.TabIndex = 374
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(560, 135)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 23)
        Me.Label4.TabIndex = 373
        Me.Label4.Text = "Comentarios"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtfirmaajuste
        '
        Me.txtfirmaajuste.BackColor = System.Drawing.Color.Transparent
        Me.txtfirmaajuste.ForeColor = System.Drawing.Color.Maroon
        Me.txtfirmaajuste.Location = New System.Drawing.Point(658, 31)
        Me.txtfirmaajuste.Name = "txtfirmaajuste"
        Me.txtfirmaajuste.Size = New System.Drawing.Size(152, 24)
        Me.txtfirmaajuste.TabIndex = 11
        Me.txtfirmaajuste.Text = "Master"
        Me.txtfirmaajuste.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmborigena
        '
        Me.cmborigena.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmborigena.Enabled = False
        Me.cmborigena.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmborigena.FormattingEnabled = True
        Me.cmborigena.Location = New System.Drawing.Point(122, 110)
        Me.cmborigena.MaxLength = 70
        Me.cmborigena.Name = "cmborigena"
        Me.cmborigena.Size = New System.Drawing.Size(175, 23)
        Me.cmborigena.TabIndex = 372
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(303, 135)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 23)
        Me.Label1.TabIndex = 370
        Me.Label1.Text = "Motivo"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblfechaajuste
        '
        Me.lblfechaajuste.Enabled = False
        Me.lblfechaajuste.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfechaajuste.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.lblfechaajuste.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblfechaajuste.Location = New System.Drawing.Point(116, 33)
        Me.lblfechaajuste.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.lblfechaajuste.Name = "lblfechaajuste"
        Me.lblfechaajuste.Size = New System.Drawing.Size(101, 25)
        Me.lblfechaajuste.TabIndex = 369
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(223, 31)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(89, 23)
        Me.Label19.TabIndex = 366
        Me.Label19.Text = "Responsable"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(15, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 25)
        Me.Label3.TabIndex = 364
        Me.Label3.Text = "Fecha de Ajuste"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label120.ForeColor = System.Drawing.Color.Gray
        Me.Label120.Location = New System.Drawing.Point(66, 63)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(150, 17)
        Me.Label120.TabIndex = 324
        Me.Label120.Text = "Selección de productos"
        '
        'lbltipoprod
        '
        Me.lbltipoprod.BackColor = System.Drawing.Color.Gainsboro
        Me.lbltipoprod.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbltipoprod.ForeColor = System.Drawing.Color.Black
        Me.lbltipoprod.Location = New System.Drawing.Point(764, 84)
        Me.lbltipoprod.Name = "lbltipoprod"
        Me.lbltipoprod.Size = New System.Drawing.Size(46, 25)
        Me.lbltipoprod.TabIndex = 286
        Me.lbltipoprod.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblelproducto
        '
        Me.lblelproducto.BackColor = System.Drawing.Color.Gainsboro
        Me.lblelproducto.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblelproducto.ForeColor = System.Drawing.Color.Black
        Me.lblelproducto.Location = New System.Drawing.Point(303, 84)
        Me.lblelproducto.Name = "lblelproducto"
        Me.lblelproducto.Size = New System.Drawing.Size(460, 25)
        Me.lblelproducto.TabIndex = 284
        Me.lblelproducto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Silver
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(814, 29)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Condiciones del Ajuste"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbmotivo
        '
        Me.cmbmotivo.Enabled = False
        Me.cmbmotivo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbmotivo.FormattingEnabled = True
        Me.cmbmotivo.Location = New System.Drawing.Point(363, 135)
        Me.cmbmotivo.MaxLength = 70
        Me.cmbmotivo.Name = "cmbmotivo"
        Me.cmbmotivo.Size = New System.Drawing.Size(191, 23)
        Me.cmbmotivo.TabIndex = 3
        '
        'lblpexiste
        '
        Me.lblpexiste.BackColor = System.Drawing.Color.Gainsboro
        Me.lblpexiste.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblpexiste.ForeColor = System.Drawing.Color.Black
        Me.lblpexiste.Location = New System.Drawing.Point(363, 110)
        Me.lblpexiste.Name = "lblpexiste"
        Me.lblpexiste.Size = New System.Drawing.Size(60, 23)
        Me.lblpexiste.TabIndex = 280
        Me.lblpexiste.Text = "0"
        Me.lblpexiste.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcant
        '
        Me.txtcant.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcant.Location = New System.Drawing.Point(122, 159)
        Me.txtcant.MaxLength = 13
        Me.txtcant.Name = "txtcant"
        Me.txtcant.Size = New System.Drawing.Size(142, 25)
        Me.txtcant.TabIndex = 256
        Me.txtcant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtresponsable
        '
        Me.txtresponsable.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtresponsable.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtresponsable.Location = New System.Drawing.Point(318, 32)
        Me.txtresponsable.MaxLength = 70
        Me.txtresponsable.Name = "txtresponsable"
        Me.txtresponsable.Size = New System.Drawing.Size(225, 23)
        Me.txtresponsable.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Gray
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(303, 110)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 23)
        Me.Label13.TabIndex = 267
        Me.Label13.Text = "Existencia"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.LbltotalsalidasX, 3, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbltotalentradasx, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label26, 3, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label23, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label16, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbltentradas, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbltotalsalidas, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lbltsalidas, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label18, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lbltottalentradas, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label20, 2, 1)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 427)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(814, 73)
        Me.TableLayoutPanel4.TabIndex = 210
        '
        'LbltotalsalidasX
        '
        Me.LbltotalsalidasX.BackColor = System.Drawing.Color.DimGray
        Me.LbltotalsalidasX.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbltotalsalidasX.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LbltotalsalidasX.ForeColor = System.Drawing.Color.Gold
        Me.LbltotalsalidasX.Location = New System.Drawing.Point(612, 52)
        Me.LbltotalsalidasX.Name = "LbltotalsalidasX"
        Me.LbltotalsalidasX.Size = New System.Drawing.Size(199, 21)
        Me.LbltotalsalidasX.TabIndex = 388
        Me.LbltotalsalidasX.Text = "0"
        Me.LbltotalsalidasX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbltotalentradasx
        '
        Me.Lbltotalentradasx.BackColor = System.Drawing.Color.DimGray
        Me.Lbltotalentradasx.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbltotalentradasx.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbltotalentradasx.ForeColor = System.Drawing.Color.Gold
        Me.Lbltotalentradasx.Location = New System.Drawing.Point(206, 52)
        Me.Lbltotalentradasx.Name = "Lbltotalentradasx"
        Me.Lbltotalentradasx.Size = New System.Drawing.Size(197, 21)
        Me.Lbltotalentradasx.TabIndex = 388
        Me.Lbltotalentradasx.Text = "0"
        Me.Lbltotalentradasx.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Gray
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(612, 26)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(199, 26)
        Me.Label26.TabIndex = 387
        Me.Label26.Text = "Total de Salidas"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Gray
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(206, 26)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(197, 26)
        Me.Label23.TabIndex = 385
        Me.Label23.Text = "Total de entradas"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gainsboro
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(197, 26)
        Me.Label2.TabIndex = 382
        Me.Label2.Text = "Entradas"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Gainsboro
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(409, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(197, 26)
        Me.Label16.TabIndex = 383
        Me.Label16.Text = "Salidas"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltentradas
        '
        Me.lbltentradas.BackColor = System.Drawing.Color.Transparent
        Me.lbltentradas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltentradas.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbltentradas.ForeColor = System.Drawing.Color.Black
        Me.lbltentradas.Location = New System.Drawing.Point(206, 0)
        Me.lbltentradas.Name = "lbltentradas"
        Me.lbltentradas.Size = New System.Drawing.Size(197, 26)
        Me.lbltentradas.TabIndex = 389
        Me.lbltentradas.Text = "0"
        Me.lbltentradas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotalsalidas
        '
        Me.lbltotalsalidas.BackColor = System.Drawing.Color.Gainsboro
        Me.lbltotalsalidas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotalsalidas.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbltotalsalidas.ForeColor = System.Drawing.Color.Black
        Me.lbltotalsalidas.Location = New System.Drawing.Point(409, 52)
        Me.lbltotalsalidas.Name = "lbltotalsalidas"
        Me.lbltotalsalidas.Size = New System.Drawing.Size(197, 21)
        Me.lbltotalsalidas.TabIndex = 386
        Me.lbltotalsalidas.Text = "0"
        Me.lbltotalsalidas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltsalidas
        '
        Me.lbltsalidas.BackColor = System.Drawing.Color.Transparent
        Me.lbltsalidas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltsalidas.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbltsalidas.ForeColor = System.Drawing.Color.Black
        Me.lbltsalidas.Location = New System.Drawing.Point(612, 0)
        Me.lbltsalidas.Name = "lbltsalidas"
        Me.lbltsalidas.Size = New System.Drawing.Size(199, 26)
        Me.lbltsalidas.TabIndex = 388
        Me.lbltsalidas.Text = "0"
        Me.lbltsalidas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(3, 26)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(197, 26)
        Me.Label18.TabIndex = 384
        Me.Label18.Text = "Total de entradas"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltottalentradas
        '
        Me.lbltottalentradas.BackColor = System.Drawing.Color.Gainsboro
        Me.lbltottalentradas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltottalentradas.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbltottalentradas.ForeColor = System.Drawing.Color.Black
        Me.lbltottalentradas.Location = New System.Drawing.Point(3, 52)
        Me.lbltottalentradas.Name = "lbltottalentradas"
        Me.lbltottalentradas.Size = New System.Drawing.Size(197, 21)
        Me.lbltottalentradas.TabIndex = 387
        Me.lbltottalentradas.Text = "0"
        Me.lbltottalentradas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(409, 26)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(197, 26)
        Me.Label20.TabIndex = 385
        Me.Label20.Text = "Total de Salidas"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AjustesAll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 561)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AjustesAll"
        Me.Text = "Ajuste de Productos"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dbajuste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.dbprepara, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
