Partial Class RetencionesIVA
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RetencionesIVA))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnucaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.AvanzaddosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentosImportadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuline33 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnusalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.datePeriodoHasta = New System.Windows.Forms.DateTimePicker()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.datePeriodoDesde = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblestado = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblhasta = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lbldesde = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblAnulados = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblListos = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblTotPagados = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbltotDocumentos = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblTotRetenido = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.TlNewPeriodo = New System.Windows.Forms.ToolStripButton()
        Me.TlFinalizarPeriodo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlAplicarPeriodo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnimprimi = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlTestFile = New System.Windows.Forms.ToolStripButton()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblListosHis = New System.Windows.Forms.Label()
        Me.lblAnulHis = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblTotPagadosHis = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lbltotDocumentosHis = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblTotRetenidoHis = New System.Windows.Forms.Label()
        Me.db2 = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.datedesde2 = New System.Windows.Forms.DateTimePicker()
        Me.datedesde1 = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Pt1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtafec = New System.Windows.Forms.TextBox()
        Me.lblRefDoc = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.lblprac = New System.Windows.Forms.Label()
        Me.DateOperation = New System.Windows.Forms.DateTimePicker()
        Me.cmboperacion = New System.Windows.Forms.ComboBox()
        Me.txtex = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtexpediente = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtPercibido = New System.Windows.Forms.TextBox()
        Me.lbltotalBases = New System.Windows.Forms.Label()
        Me.lblTotalIvas = New System.Windows.Forms.Label()
        Me.lblSumaRetenciones = New System.Windows.Forms.Label()
        Me.lblAlicuotaA3 = New System.Windows.Forms.Label()
        Me.lblRetenx3 = New System.Windows.Forms.Label()
        Me.lblIva3 = New System.Windows.Forms.Label()
        Me.lblIva2 = New System.Windows.Forms.Label()
        Me.LBLIVA1 = New System.Windows.Forms.Label()
        Me.lblRetenx2 = New System.Windows.Forms.Label()
        Me.lblRetenx1 = New System.Windows.Forms.Label()
        Me.lblAlicuotaA2 = New System.Windows.Forms.Label()
        Me.lblAlicuotaA1 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtB3 = New System.Windows.Forms.TextBox()
        Me.txtB2 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtb1 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lblcheck = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbtipo = New System.Windows.Forms.ComboBox()
        Me.txtnum = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtctrl = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblTotalDoc = New System.Windows.Forms.Label()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlRevisar = New System.Windows.Forms.ToolStripButton()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.DbDocsVinc = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblv6p = New System.Windows.Forms.Label()
        Me.lblv6 = New System.Windows.Forms.Label()
        Me.lblv5p = New System.Windows.Forms.Label()
        Me.lblv4p = New System.Windows.Forms.Label()
        Me.lblv3p = New System.Windows.Forms.Label()
        Me.lblv2p = New System.Windows.Forms.Label()
        Me.lblv1p = New System.Windows.Forms.Label()
        Me.lblv5 = New System.Windows.Forms.Label()
        Me.lblv4 = New System.Windows.Forms.Label()
        Me.lblv3 = New System.Windows.Forms.Label()
        Me.lblv2 = New System.Windows.Forms.Label()
        Me.lblv1 = New System.Windows.Forms.Label()
        Me.gp1 = New System.Windows.Forms.GroupBox()
        Me.dbprint = New System.Windows.Forms.DataGridView()
        Me.lblDev3 = New System.Windows.Forms.Label()
        Me.lblDev2 = New System.Windows.Forms.Label()
        Me.lblDev1 = New System.Windows.Forms.Label()
        Me.lblControlDig = New System.Windows.Forms.Label()
        Me.lbltelef = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.lblInformate = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.lblVinculoMain = New System.Windows.Forms.Label()
        Me.CmbNombre = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lblDirCliente = New System.Windows.Forms.Label()
        Me.lblperio1 = New System.Windows.Forms.Label()
        Me.lblloelimina = New System.Windows.Forms.Label()
        Me.lblIdProveedor = New System.Windows.Forms.Label()
        Me.lblmail = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.txtrif = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmbtasa = New System.Windows.Forms.ComboBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTotalaretenerFull = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lblcomprobante = New System.Windows.Forms.Label()
        Me.txtDateEmiteDocAll = New System.Windows.Forms.DateTimePicker()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lblTotalaPagar = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.TlNew = New System.Windows.Forms.ToolStripButton()
        Me.TlEditarComprobante = New System.Windows.Forms.ToolStripButton()
        Me.TlAnular = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlCancel = New System.Windows.Forms.ToolStripButton()
        Me.TlAplicarReten = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.btnenviar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ImprimirComprobanteActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirCintaParaDocumentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlRetenerISLR = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.db2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Pt1.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        CType(Me.DbDocsVinc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.gp1.SuspendLayout()
        CType(Me.dbprint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me.ToolStripLabel2, Me.ToolStripSeparator10, Me.ToolStripButton6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(854, 39)
        Me.ToolStrip1.TabIndex = 41
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(383, 36)
        Me.ToolStripLabel2.Text = "Emisión de Comprobantes de Retenciones de IVA"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = My.Resources.Resources.door_out
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton6.ToolTipText = "Salir"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucaja})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(854, 24)
        Me.MainMenu1.TabIndex = 40
        '
        'mnucaja
        '
        Me.mnucaja.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AvanzaddosToolStripMenuItem, Me.DocumentosImportadosToolStripMenuItem, Me.mnuline33, Me.mnusalir})
        Me.mnucaja.Name = "mnucaja"
        Me.mnucaja.Size = New System.Drawing.Size(60, 20)
        Me.mnucaja.Text = "&Archivo"
        '
        'AvanzaddosToolStripMenuItem
        '
        Me.AvanzaddosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem})
        Me.AvanzaddosToolStripMenuItem.Name = "AvanzaddosToolStripMenuItem"
        Me.AvanzaddosToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.AvanzaddosToolStripMenuItem.Text = "Avanzados"
        '
        'CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem
        '
        Me.CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem.Name = "CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem"
        Me.CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem.Size = New System.Drawing.Size(350, 22)
        Me.CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem.Text = "Corregir Errores en la Fecha del Periodo de Impuesto"
        '
        'DocumentosImportadosToolStripMenuItem
        '
        Me.DocumentosImportadosToolStripMenuItem.Name = "DocumentosImportadosToolStripMenuItem"
        Me.DocumentosImportadosToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.DocumentosImportadosToolStripMenuItem.Text = "Documentos Importados"
        '
        'mnuline33
        '
        Me.mnuline33.Name = "mnuline33"
        Me.mnuline33.Size = New System.Drawing.Size(203, 6)
        '
        'mnusalir
        '
        Me.mnusalir.Name = "mnusalir"
        Me.mnusalir.Size = New System.Drawing.Size(206, 22)
        Me.mnusalir.Text = "&Salir"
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
        Me.TabControl1.Size = New System.Drawing.Size(854, 498)
        Me.TabControl1.TabIndex = 42
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel7)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(846, 468)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Periodo Actual"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel5, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.ToolStrip2, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.db1, 0, 2)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 4
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 71.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(840, 462)
        Me.TableLayoutPanel7.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.datePeriodoHasta)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.datePeriodoDesde)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.lblestado)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.lblhasta)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.lbldesde)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 42)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(834, 63)
        Me.Panel1.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = My.Resources.Resources.style_edit
        Me.PictureBox1.Location = New System.Drawing.Point(333, 35)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(23, 18)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 47
        Me.PictureBox1.TabStop = False
        '
        'datePeriodoHasta
        '
        Me.datePeriodoHasta.Enabled = False
        Me.datePeriodoHasta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datePeriodoHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.datePeriodoHasta.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.datePeriodoHasta.Location = New System.Drawing.Point(227, 33)
        Me.datePeriodoHasta.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.datePeriodoHasta.Name = "datePeriodoHasta"
        Me.datePeriodoHasta.Size = New System.Drawing.Size(102, 22)
        Me.datePeriodoHasta.TabIndex = 32
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(17, 7)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(203, 20)
        Me.Label28.TabIndex = 46
        Me.Label28.Text = "Seleción del  Periodo de IVA"
        '
        'datePeriodoDesde
        '
        Me.datePeriodoDesde.Enabled = False
        Me.datePeriodoDesde.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datePeriodoDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.datePeriodoDesde.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.datePeriodoDesde.Location = New System.Drawing.Point(69, 33)
        Me.datePeriodoDesde.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.datePeriodoDesde.Name = "datePeriodoDesde"
        Me.datePeriodoDesde.Size = New System.Drawing.Size(102, 22)
        Me.datePeriodoDesde.TabIndex = 31
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(177, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Hasta"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Desde"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(436, 39)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(44, 16)
        Me.Label18.TabIndex = 41
        Me.Label18.Text = "Status"
        '
        'lblestado
        '
        Me.lblestado.AutoSize = True
        Me.lblestado.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblestado.ForeColor = System.Drawing.Color.Green
        Me.lblestado.Location = New System.Drawing.Point(489, 36)
        Me.lblestado.Name = "lblestado"
        Me.lblestado.Size = New System.Drawing.Size(64, 20)
        Me.lblestado.TabIndex = 40
        Me.lblestado.Text = "Iniciado"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(578, 9)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 19)
        Me.Label15.TabIndex = 39
        Me.Label15.Text = "-"
        '
        'lblhasta
        '
        Me.lblhasta.AutoSize = True
        Me.lblhasta.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhasta.ForeColor = System.Drawing.Color.Green
        Me.lblhasta.Location = New System.Drawing.Point(596, 9)
        Me.lblhasta.Name = "lblhasta"
        Me.lblhasta.Size = New System.Drawing.Size(86, 19)
        Me.lblhasta.TabIndex = 38
        Me.lblhasta.Text = "periodaiser"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(385, 11)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(95, 16)
        Me.Label14.TabIndex = 37
        Me.Label14.Text = "Periodo Actual"
        '
        'lbldesde
        '
        Me.lbldesde.AutoSize = True
        Me.lbldesde.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldesde.ForeColor = System.Drawing.Color.Green
        Me.lbldesde.Location = New System.Drawing.Point(486, 9)
        Me.lbldesde.Name = "lbldesde"
        Me.lbldesde.Size = New System.Drawing.Size(86, 19)
        Me.lbldesde.TabIndex = 36
        Me.lbldesde.Text = "periodaiser"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 5
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 118.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel5.Controls.Add(Me.LblAnulados, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label30, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblListos, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label10, 4, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblTotPagados, 4, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label9, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lbltotDocumentos, 3, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label4, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblTotRetenido, 2, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 394)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 9.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(834, 65)
        Me.TableLayoutPanel5.TabIndex = 9
        '
        'LblAnulados
        '
        Me.LblAnulados.AutoSize = True
        Me.LblAnulados.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAnulados.ForeColor = System.Drawing.Color.Red
        Me.LblAnulados.Location = New System.Drawing.Point(121, 37)
        Me.LblAnulados.Name = "LblAnulados"
        Me.LblAnulados.Size = New System.Drawing.Size(14, 16)
        Me.LblAnulados.TabIndex = 43
        Me.LblAnulados.Text = "0"
        Me.LblAnulados.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.Location = New System.Drawing.Point(121, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(104, 37)
        Me.Label30.TabIndex = 43
        Me.Label30.Text = "Comprobantes Anulados"
        '
        'lblListos
        '
        Me.lblListos.AutoSize = True
        Me.lblListos.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblListos.ForeColor = System.Drawing.Color.Navy
        Me.lblListos.Location = New System.Drawing.Point(3, 37)
        Me.lblListos.Name = "lblListos"
        Me.lblListos.Size = New System.Drawing.Size(14, 16)
        Me.lblListos.TabIndex = 45
        Me.lblListos.Text = "0"
        Me.lblListos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 37)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Comprobantes Correctos"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Location = New System.Drawing.Point(633, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(198, 37)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "Total Pagado Bs."
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotPagados
        '
        Me.lblTotPagados.AutoSize = True
        Me.lblTotPagados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotPagados.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotPagados.ForeColor = System.Drawing.Color.Navy
        Me.lblTotPagados.Location = New System.Drawing.Point(633, 37)
        Me.lblTotPagados.Name = "lblTotPagados"
        Me.lblTotPagados.Size = New System.Drawing.Size(198, 28)
        Me.lblTotPagados.TabIndex = 43
        Me.lblTotPagados.Text = "0"
        Me.lblTotPagados.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Location = New System.Drawing.Point(432, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(195, 37)
        Me.Label9.TabIndex = 40
        Me.Label9.Text = "Total de documentos Bs."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotDocumentos
        '
        Me.lbltotDocumentos.AutoSize = True
        Me.lbltotDocumentos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotDocumentos.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotDocumentos.ForeColor = System.Drawing.Color.Navy
        Me.lbltotDocumentos.Location = New System.Drawing.Point(432, 37)
        Me.lbltotDocumentos.Name = "lbltotDocumentos"
        Me.lbltotDocumentos.Size = New System.Drawing.Size(195, 28)
        Me.lbltotDocumentos.TabIndex = 44
        Me.lbltotDocumentos.Text = "0"
        Me.lbltotDocumentos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(231, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(195, 37)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Total Retenido Bs."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotRetenido
        '
        Me.lblTotRetenido.AutoSize = True
        Me.lblTotRetenido.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotRetenido.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotRetenido.ForeColor = System.Drawing.Color.Red
        Me.lblTotRetenido.Location = New System.Drawing.Point(231, 37)
        Me.lblTotRetenido.Name = "lblTotRetenido"
        Me.lblTotRetenido.Size = New System.Drawing.Size(195, 28)
        Me.lblTotRetenido.TabIndex = 42
        Me.lblTotRetenido.Text = "0"
        Me.lblTotRetenido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlNewPeriodo, Me.TlFinalizarPeriodo, Me.ToolStripSeparator2, Me.TlAplicarPeriodo, Me.ToolStripSeparator4, Me.mnimprimi, Me.ToolStripButton1, Me.ToolStripSeparator6, Me.TlTestFile})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(840, 39)
        Me.ToolStrip2.TabIndex = 11
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'TlNewPeriodo
        '
        Me.TlNewPeriodo.Image = My.Resources.Resources.control_play_blue
        Me.TlNewPeriodo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlNewPeriodo.Name = "TlNewPeriodo"
        Me.TlNewPeriodo.Size = New System.Drawing.Size(122, 36)
        Me.TlNewPeriodo.Text = "Nuevo Periodo"
        Me.TlNewPeriodo.ToolTipText = "Nuevo Periodo IVA"
        '
        'TlFinalizarPeriodo
        '
        Me.TlFinalizarPeriodo.Image = My.Resources.Resources.control_stop_blue
        Me.TlFinalizarPeriodo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlFinalizarPeriodo.Name = "TlFinalizarPeriodo"
        Me.TlFinalizarPeriodo.Size = New System.Drawing.Size(130, 36)
        Me.TlFinalizarPeriodo.Text = "Finalizar Periodo"
        Me.TlFinalizarPeriodo.ToolTipText = "Finalizar Periodo de IVA"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'TlAplicarPeriodo
        '
        Me.TlAplicarPeriodo.Enabled = False
        Me.TlAplicarPeriodo.Image = My.Resources.Resources.accept
        Me.TlAplicarPeriodo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlAplicarPeriodo.Name = "TlAplicarPeriodo"
        Me.TlAplicarPeriodo.Size = New System.Drawing.Size(144, 36)
        Me.TlAplicarPeriodo.Text = "Aplicar Periodo IVA"
        Me.TlAplicarPeriodo.ToolTipText = "Inicia el Nuevo Periodo de IVA"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'mnimprimi
        '
        Me.mnimprimi.Image = My.Resources.Resources.printer_empty
        Me.mnimprimi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnimprimi.Name = "mnimprimi"
        Me.mnimprimi.Size = New System.Drawing.Size(89, 36)
        Me.mnimprimi.Text = "Imprimir"
        Me.mnimprimi.ToolTipText = "Imprimir Listado"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(86, 36)
        Me.ToolStripButton1.Text = "Exportar"
        Me.ToolStripButton1.ToolTipText = "Imprimir Listado"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'TlTestFile
        '
        Me.TlTestFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlTestFile.Image = My.Resources.Resources.ndebito
        Me.TlTestFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlTestFile.Name = "TlTestFile"
        Me.TlTestFile.Size = New System.Drawing.Size(36, 36)
        Me.TlTestFile.Text = "ToolStripButton3"
        Me.TlTestFile.ToolTipText = "Generar archivo de prueba"
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Location = New System.Drawing.Point(3, 111)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.Size = New System.Drawing.Size(834, 277)
        Me.db1.TabIndex = 7
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(846, 468)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Histórico"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel8, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.db2, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 79.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(840, 462)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 5
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 118.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel8.Controls.Add(Me.lblListosHis, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.lblAnulHis, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label16, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label33, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label23, 4, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblTotPagadosHis, 4, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label22, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lbltotDocumentosHis, 3, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label21, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblTotRetenidoHis, 2, 1)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 398)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 2
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 9.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(834, 61)
        Me.TableLayoutPanel8.TabIndex = 12
        '
        'lblListosHis
        '
        Me.lblListosHis.AutoSize = True
        Me.lblListosHis.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblListosHis.ForeColor = System.Drawing.Color.Navy
        Me.lblListosHis.Location = New System.Drawing.Point(3, 37)
        Me.lblListosHis.Name = "lblListosHis"
        Me.lblListosHis.Size = New System.Drawing.Size(14, 16)
        Me.lblListosHis.TabIndex = 45
        Me.lblListosHis.Text = "0"
        Me.lblListosHis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAnulHis
        '
        Me.lblAnulHis.AutoSize = True
        Me.lblAnulHis.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnulHis.ForeColor = System.Drawing.Color.Red
        Me.lblAnulHis.Location = New System.Drawing.Point(121, 37)
        Me.lblAnulHis.Name = "lblAnulHis"
        Me.lblAnulHis.Size = New System.Drawing.Size(14, 16)
        Me.lblAnulHis.TabIndex = 43
        Me.lblAnulHis.Text = "0"
        Me.lblAnulHis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Location = New System.Drawing.Point(121, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(104, 37)
        Me.Label16.TabIndex = 43
        Me.Label16.Text = "Comprobantes Anulados"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.Location = New System.Drawing.Point(3, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(112, 37)
        Me.Label33.TabIndex = 38
        Me.Label33.Text = "Comprobantes Correctos"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Location = New System.Drawing.Point(633, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(198, 37)
        Me.Label23.TabIndex = 41
        Me.Label23.Text = "Total Pagado Bs."
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotPagadosHis
        '
        Me.lblTotPagadosHis.AutoSize = True
        Me.lblTotPagadosHis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotPagadosHis.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotPagadosHis.ForeColor = System.Drawing.Color.Navy
        Me.lblTotPagadosHis.Location = New System.Drawing.Point(633, 37)
        Me.lblTotPagadosHis.Name = "lblTotPagadosHis"
        Me.lblTotPagadosHis.Size = New System.Drawing.Size(198, 24)
        Me.lblTotPagadosHis.TabIndex = 43
        Me.lblTotPagadosHis.Text = "0"
        Me.lblTotPagadosHis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.Location = New System.Drawing.Point(432, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(195, 37)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = "Total de documentos Bs."
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotDocumentosHis
        '
        Me.lbltotDocumentosHis.AutoSize = True
        Me.lbltotDocumentosHis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotDocumentosHis.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotDocumentosHis.ForeColor = System.Drawing.Color.Navy
        Me.lbltotDocumentosHis.Location = New System.Drawing.Point(432, 37)
        Me.lbltotDocumentosHis.Name = "lbltotDocumentosHis"
        Me.lbltotDocumentosHis.Size = New System.Drawing.Size(195, 24)
        Me.lbltotDocumentosHis.TabIndex = 44
        Me.lbltotDocumentosHis.Text = "0"
        Me.lbltotDocumentosHis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Location = New System.Drawing.Point(231, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(195, 37)
        Me.Label21.TabIndex = 39
        Me.Label21.Text = "Total Retenido Bs."
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotRetenidoHis
        '
        Me.lblTotRetenidoHis.AutoSize = True
        Me.lblTotRetenidoHis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotRetenidoHis.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotRetenidoHis.ForeColor = System.Drawing.Color.Red
        Me.lblTotRetenidoHis.Location = New System.Drawing.Point(231, 37)
        Me.lblTotRetenidoHis.Name = "lblTotRetenidoHis"
        Me.lblTotRetenidoHis.Size = New System.Drawing.Size(195, 24)
        Me.lblTotRetenidoHis.TabIndex = 42
        Me.lblTotRetenidoHis.Text = "0"
        Me.lblTotRetenidoHis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'db2
        '
        Me.db2.AllowUserToAddRows = False
        Me.db2.AllowUserToDeleteRows = False
        Me.db2.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.db2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db2.Location = New System.Drawing.Point(3, 82)
        Me.db2.MultiSelect = False
        Me.db2.Name = "db2"
        Me.db2.ReadOnly = True
        Me.db2.Size = New System.Drawing.Size(834, 310)
        Me.db2.TabIndex = 7
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.79487!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.20513!))
        Me.TableLayoutPanel4.Controls.Add(Me.ToolStrip4, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(834, 73)
        Me.TableLayoutPanel4.TabIndex = 11
        '
        'ToolStrip4
        '
        Me.ToolStrip4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripSeparator12, Me.ToolStripButton10, Me.ToolStripButton11, Me.ToolStripSeparator9, Me.ToolStripButton12})
        Me.ToolStrip4.Location = New System.Drawing.Point(431, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(403, 73)
        Me.ToolStrip4.TabIndex = 12
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.application_form_magnify
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(94, 70)
        Me.ToolStripButton2.Text = "Consultar"
        Me.ToolStripButton2.ToolTipText = "Buscar Histórico"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 73)
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(89, 70)
        Me.ToolStripButton10.Text = "Imprimir"
        Me.ToolStripButton10.ToolTipText = "Imprimir Listado"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(86, 70)
        Me.ToolStripButton11.Text = "Exportar"
        Me.ToolStripButton11.ToolTipText = "Exportar Listado"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 73)
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton12.Image = My.Resources.Resources.ndebito
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(36, 70)
        Me.ToolStripButton12.Text = "ToolStripButton3"
        Me.ToolStripButton12.ToolTipText = "Generar archivo de prueba"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label31)
        Me.Panel3.Controls.Add(Me.datedesde2)
        Me.Panel3.Controls.Add(Me.datedesde1)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(397, 67)
        Me.Panel3.TabIndex = 0
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold)
        Me.Label31.ForeColor = System.Drawing.Color.DimGray
        Me.Label31.Location = New System.Drawing.Point(17, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(158, 20)
        Me.Label31.TabIndex = 63
        Me.Label31.Text = "Histórico de Periodos"
        '
        'datedesde2
        '
        Me.datedesde2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datedesde2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.datedesde2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.datedesde2.Location = New System.Drawing.Point(231, 39)
        Me.datedesde2.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.datedesde2.Name = "datedesde2"
        Me.datedesde2.Size = New System.Drawing.Size(102, 22)
        Me.datedesde2.TabIndex = 61
        '
        'datedesde1
        '
        Me.datedesde1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datedesde1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.datedesde1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.datedesde1.Location = New System.Drawing.Point(73, 39)
        Me.datedesde1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.datedesde1.Name = "datedesde1"
        Me.datedesde1.Size = New System.Drawing.Size(102, 22)
        Me.datedesde1.TabIndex = 60
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(181, 42)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 16)
        Me.Label13.TabIndex = 59
        Me.Label13.Text = "Hasta"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(18, 42)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(48, 16)
        Me.Label29.TabIndex = 58
        Me.Label29.Text = "Desde"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage3.Controls.Add(Me.ToolStrip3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(846, 468)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Comprobante"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.gp1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 42)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 123.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 66.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(840, 423)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl2.Location = New System.Drawing.Point(3, 126)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(834, 228)
        Me.TabControl2.TabIndex = 115
        '
        'TabPage5
        '
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.Controls.Add(Me.Pt1)
        Me.TabPage5.Controls.Add(Me.ToolStrip5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 26)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(826, 198)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "Datos del Documento"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Pt1
        '
        Me.Pt1.AutoScroll = True
        Me.Pt1.ColumnCount = 7
        Me.Pt1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 147.0!))
        Me.Pt1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.Pt1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 151.0!))
        Me.Pt1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 142.0!))
        Me.Pt1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 78.0!))
        Me.Pt1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 95.0!))
        Me.Pt1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Pt1.Controls.Add(Me.Label19, 2, 0)
        Me.Pt1.Controls.Add(Me.Label11, 0, 0)
        Me.Pt1.Controls.Add(Me.Label20, 0, 4)
        Me.Pt1.Controls.Add(Me.txtafec, 3, 3)
        Me.Pt1.Controls.Add(Me.lblRefDoc, 5, 0)
        Me.Pt1.Controls.Add(Me.Label43, 2, 3)
        Me.Pt1.Controls.Add(Me.lblprac, 4, 9)
        Me.Pt1.Controls.Add(Me.DateOperation, 1, 0)
        Me.Pt1.Controls.Add(Me.cmboperacion, 3, 0)
        Me.Pt1.Controls.Add(Me.txtex, 1, 4)
        Me.Pt1.Controls.Add(Me.Label24, 0, 3)
        Me.Pt1.Controls.Add(Me.txtexpediente, 1, 3)
        Me.Pt1.Controls.Add(Me.Label52, 2, 4)
        Me.Pt1.Controls.Add(Me.txtPercibido, 3, 4)
        Me.Pt1.Controls.Add(Me.lbltotalBases, 1, 9)
        Me.Pt1.Controls.Add(Me.lblTotalIvas, 2, 9)
        Me.Pt1.Controls.Add(Me.lblSumaRetenciones, 3, 9)
        Me.Pt1.Controls.Add(Me.lblAlicuotaA3, 4, 8)
        Me.Pt1.Controls.Add(Me.lblRetenx3, 3, 8)
        Me.Pt1.Controls.Add(Me.lblIva3, 2, 8)
        Me.Pt1.Controls.Add(Me.lblIva2, 2, 7)
        Me.Pt1.Controls.Add(Me.LBLIVA1, 2, 6)
        Me.Pt1.Controls.Add(Me.lblRetenx2, 3, 7)
        Me.Pt1.Controls.Add(Me.lblRetenx1, 3, 6)
        Me.Pt1.Controls.Add(Me.lblAlicuotaA2, 4, 7)
        Me.Pt1.Controls.Add(Me.lblAlicuotaA1, 4, 6)
        Me.Pt1.Controls.Add(Me.Label32, 0, 8)
        Me.Pt1.Controls.Add(Me.txtB3, 1, 8)
        Me.Pt1.Controls.Add(Me.txtB2, 1, 7)
        Me.Pt1.Controls.Add(Me.Label26, 0, 7)
        Me.Pt1.Controls.Add(Me.txtb1, 1, 6)
        Me.Pt1.Controls.Add(Me.Label25, 0, 6)
        Me.Pt1.Controls.Add(Me.Label39, 1, 5)
        Me.Pt1.Controls.Add(Me.Label42, 2, 5)
        Me.Pt1.Controls.Add(Me.Label44, 3, 5)
        Me.Pt1.Controls.Add(Me.Label45, 4, 5)
        Me.Pt1.Controls.Add(Me.lblcheck, 4, 2)
        Me.Pt1.Controls.Add(Me.Label5, 5, 9)
        Me.Pt1.Controls.Add(Me.cmbtipo, 1, 1)
        Me.Pt1.Controls.Add(Me.txtnum, 1, 2)
        Me.Pt1.Controls.Add(Me.Label17, 2, 2)
        Me.Pt1.Controls.Add(Me.txtctrl, 3, 2)
        Me.Pt1.Controls.Add(Me.Label12, 0, 2)
        Me.Pt1.Controls.Add(Me.Label41, 0, 1)
        Me.Pt1.Controls.Add(Me.Label7, 0, 10)
        Me.Pt1.Controls.Add(Me.Label6, 0, 9)
        Me.Pt1.Controls.Add(Me.lblTotalDoc, 1, 10)
        Me.Pt1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pt1.Enabled = False
        Me.Pt1.Location = New System.Drawing.Point(3, 42)
        Me.Pt1.Name = "Pt1"
        Me.Pt1.RowCount = 12
        Me.Pt1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.Pt1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.Pt1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.Pt1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.Pt1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.Pt1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.Pt1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.Pt1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.Pt1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.Pt1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.Pt1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.Pt1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Pt1.Size = New System.Drawing.Size(820, 153)
        Me.Pt1.TabIndex = 112
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(300, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(129, 28)
        Me.Label19.TabIndex = 125
        Me.Label19.Text = "Tipo"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(141, 28)
        Me.Label11.TabIndex = 39
        Me.Label11.Text = "Fecha Documento"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(3, 112)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(141, 28)
        Me.Label20.TabIndex = 123
        Me.Label20.Text = "Total Exento"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtafec
        '
        Me.txtafec.Location = New System.Drawing.Point(451, 87)
        Me.txtafec.MaxLength = 20
        Me.txtafec.Name = "txtafec"
        Me.txtafec.ReadOnly = True
        Me.txtafec.Size = New System.Drawing.Size(132, 25)
        Me.txtafec.TabIndex = 43
        '
        'lblRefDoc
        '
        Me.lblRefDoc.BackColor = System.Drawing.Color.Transparent
        Me.lblRefDoc.Font = New System.Drawing.Font("Segoe UI", 5.0!)
        Me.lblRefDoc.ForeColor = System.Drawing.Color.Navy
        Me.lblRefDoc.Location = New System.Drawing.Point(671, 0)
        Me.lblRefDoc.Name = "lblRefDoc"
        Me.lblRefDoc.Size = New System.Drawing.Size(20, 13)
        Me.lblRefDoc.TabIndex = 117
        Me.lblRefDoc.Text = "0"
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(300, 84)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(145, 28)
        Me.Label43.TabIndex = 49
        Me.Label43.Text = "Nro. Doc. afectado"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblprac
        '
        Me.lblprac.BackColor = System.Drawing.Color.DarkGray
        Me.lblprac.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblprac.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblprac.Location = New System.Drawing.Point(593, 252)
        Me.lblprac.Name = "lblprac"
        Me.lblprac.Size = New System.Drawing.Size(72, 28)
        Me.lblprac.TabIndex = 103
        Me.lblprac.Text = "0"
        Me.lblprac.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DateOperation
        '
        Me.DateOperation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateOperation.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateOperation.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateOperation.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DateOperation.Location = New System.Drawing.Point(150, 3)
        Me.DateOperation.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.DateOperation.Name = "DateOperation"
        Me.DateOperation.Size = New System.Drawing.Size(144, 25)
        Me.DateOperation.TabIndex = 38
        '
        'cmboperacion
        '
        Me.cmboperacion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmboperacion.FormattingEnabled = True
        Me.cmboperacion.Location = New System.Drawing.Point(451, 3)
        Me.cmboperacion.MaxLength = 1
        Me.cmboperacion.Name = "cmboperacion"
        Me.cmboperacion.Size = New System.Drawing.Size(136, 25)
        Me.cmboperacion.TabIndex = 39
        '
        'txtex
        '
        Me.txtex.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtex.Location = New System.Drawing.Point(150, 115)
        Me.txtex.MaxLength = 15
        Me.txtex.Name = "txtex"
        Me.txtex.Size = New System.Drawing.Size(144, 25)
        Me.txtex.TabIndex = 44
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(3, 84)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(129, 28)
        Me.Label24.TabIndex = 113
        Me.Label24.Text = "Nro. Expediente"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtexpediente
        '
        Me.txtexpediente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtexpediente.Location = New System.Drawing.Point(150, 87)
        Me.txtexpediente.MaxLength = 15
        Me.txtexpediente.Name = "txtexpediente"
        Me.txtexpediente.ReadOnly = True
        Me.txtexpediente.Size = New System.Drawing.Size(144, 25)
        Me.txtexpediente.TabIndex = 104
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.Black
        Me.Label52.Location = New System.Drawing.Point(300, 112)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(129, 28)
        Me.Label52.TabIndex = 127
        Me.Label52.Text = "Total Percibido"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPercibido
        '
        Me.txtPercibido.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPercibido.Location = New System.Drawing.Point(451, 115)
        Me.txtPercibido.MaxLength = 15
        Me.txtPercibido.Name = "txtPercibido"
        Me.txtPercibido.Size = New System.Drawing.Size(136, 25)
        Me.txtPercibido.TabIndex = 128
        '
        'lbltotalBases
        '
        Me.lbltotalBases.BackColor = System.Drawing.Color.LightGray
        Me.lbltotalBases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotalBases.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalBases.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lbltotalBases.Location = New System.Drawing.Point(150, 252)
        Me.lbltotalBases.Name = "lbltotalBases"
        Me.lbltotalBases.Size = New System.Drawing.Size(144, 28)
        Me.lbltotalBases.TabIndex = 96
        Me.lbltotalBases.Text = "0"
        Me.lbltotalBases.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalIvas
        '
        Me.lblTotalIvas.BackColor = System.Drawing.Color.LightGray
        Me.lblTotalIvas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotalIvas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalIvas.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblTotalIvas.Location = New System.Drawing.Point(300, 252)
        Me.lblTotalIvas.Name = "lblTotalIvas"
        Me.lblTotalIvas.Size = New System.Drawing.Size(145, 28)
        Me.lblTotalIvas.TabIndex = 142
        Me.lblTotalIvas.Text = "0"
        Me.lblTotalIvas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSumaRetenciones
        '
        Me.lblSumaRetenciones.BackColor = System.Drawing.Color.LightGray
        Me.lblSumaRetenciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSumaRetenciones.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSumaRetenciones.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblSumaRetenciones.Location = New System.Drawing.Point(451, 252)
        Me.lblSumaRetenciones.Name = "lblSumaRetenciones"
        Me.lblSumaRetenciones.Size = New System.Drawing.Size(136, 28)
        Me.lblSumaRetenciones.TabIndex = 100
        Me.lblSumaRetenciones.Text = "0"
        Me.lblSumaRetenciones.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAlicuotaA3
        '
        Me.lblAlicuotaA3.BackColor = System.Drawing.Color.Gray
        Me.lblAlicuotaA3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAlicuotaA3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblAlicuotaA3.Location = New System.Drawing.Point(593, 224)
        Me.lblAlicuotaA3.Name = "lblAlicuotaA3"
        Me.lblAlicuotaA3.Size = New System.Drawing.Size(72, 28)
        Me.lblAlicuotaA3.TabIndex = 141
        Me.lblAlicuotaA3.Text = "0"
        Me.lblAlicuotaA3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRetenx3
        '
        Me.lblRetenx3.BackColor = System.Drawing.Color.Gray
        Me.lblRetenx3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRetenx3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRetenx3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblRetenx3.Location = New System.Drawing.Point(451, 224)
        Me.lblRetenx3.Name = "lblRetenx3"
        Me.lblRetenx3.Size = New System.Drawing.Size(136, 28)
        Me.lblRetenx3.TabIndex = 138
        Me.lblRetenx3.Text = "0"
        Me.lblRetenx3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIva3
        '
        Me.lblIva3.BackColor = System.Drawing.Color.Gray
        Me.lblIva3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblIva3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIva3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblIva3.Location = New System.Drawing.Point(300, 224)
        Me.lblIva3.Name = "lblIva3"
        Me.lblIva3.Size = New System.Drawing.Size(145, 28)
        Me.lblIva3.TabIndex = 135
        Me.lblIva3.Text = "0"
        Me.lblIva3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIva2
        '
        Me.lblIva2.BackColor = System.Drawing.Color.Gray
        Me.lblIva2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblIva2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIva2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblIva2.Location = New System.Drawing.Point(300, 196)
        Me.lblIva2.Name = "lblIva2"
        Me.lblIva2.Size = New System.Drawing.Size(145, 28)
        Me.lblIva2.TabIndex = 134
        Me.lblIva2.Text = "0"
        Me.lblIva2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBLIVA1
        '
        Me.LBLIVA1.BackColor = System.Drawing.Color.Gray
        Me.LBLIVA1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBLIVA1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLIVA1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LBLIVA1.Location = New System.Drawing.Point(300, 168)
        Me.LBLIVA1.Name = "LBLIVA1"
        Me.LBLIVA1.Size = New System.Drawing.Size(145, 28)
        Me.LBLIVA1.TabIndex = 101
        Me.LBLIVA1.Text = "0"
        Me.LBLIVA1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRetenx2
        '
        Me.lblRetenx2.BackColor = System.Drawing.Color.Gray
        Me.lblRetenx2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRetenx2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRetenx2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblRetenx2.Location = New System.Drawing.Point(451, 196)
        Me.lblRetenx2.Name = "lblRetenx2"
        Me.lblRetenx2.Size = New System.Drawing.Size(136, 28)
        Me.lblRetenx2.TabIndex = 137
        Me.lblRetenx2.Text = "0"
        Me.lblRetenx2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRetenx1
        '
        Me.lblRetenx1.BackColor = System.Drawing.Color.Gray
        Me.lblRetenx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRetenx1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRetenx1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblRetenx1.Location = New System.Drawing.Point(451, 168)
        Me.lblRetenx1.Name = "lblRetenx1"
        Me.lblRetenx1.Size = New System.Drawing.Size(136, 28)
        Me.lblRetenx1.TabIndex = 136
        Me.lblRetenx1.Text = "0"
        Me.lblRetenx1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAlicuotaA2
        '
        Me.lblAlicuotaA2.BackColor = System.Drawing.Color.Gray
        Me.lblAlicuotaA2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAlicuotaA2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblAlicuotaA2.Location = New System.Drawing.Point(593, 196)
        Me.lblAlicuotaA2.Name = "lblAlicuotaA2"
        Me.lblAlicuotaA2.Size = New System.Drawing.Size(72, 28)
        Me.lblAlicuotaA2.TabIndex = 140
        Me.lblAlicuotaA2.Text = "0"
        Me.lblAlicuotaA2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAlicuotaA1
        '
        Me.lblAlicuotaA1.BackColor = System.Drawing.Color.Gray
        Me.lblAlicuotaA1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAlicuotaA1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblAlicuotaA1.Location = New System.Drawing.Point(593, 168)
        Me.lblAlicuotaA1.Name = "lblAlicuotaA1"
        Me.lblAlicuotaA1.Size = New System.Drawing.Size(72, 28)
        Me.lblAlicuotaA1.TabIndex = 139
        Me.lblAlicuotaA1.Text = "0"
        Me.lblAlicuotaA1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(3, 224)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(141, 28)
        Me.Label32.TabIndex = 131
        Me.Label32.Text = "Base Imponible"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtB3
        '
        Me.txtB3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtB3.Location = New System.Drawing.Point(150, 227)
        Me.txtB3.MaxLength = 15
        Me.txtB3.Name = "txtB3"
        Me.txtB3.Size = New System.Drawing.Size(144, 25)
        Me.txtB3.TabIndex = 133
        '
        'txtB2
        '
        Me.txtB2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtB2.Location = New System.Drawing.Point(150, 199)
        Me.txtB2.MaxLength = 15
        Me.txtB2.Name = "txtB2"
        Me.txtB2.Size = New System.Drawing.Size(144, 25)
        Me.txtB2.TabIndex = 132
        '
        'Label26
        '
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(3, 196)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(141, 28)
        Me.Label26.TabIndex = 130
        Me.Label26.Text = "Base Imponible"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtb1
        '
        Me.txtb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtb1.Location = New System.Drawing.Point(150, 171)
        Me.txtb1.MaxLength = 15
        Me.txtb1.Name = "txtb1"
        Me.txtb1.Size = New System.Drawing.Size(144, 25)
        Me.txtb1.TabIndex = 45
        '
        'Label25
        '
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(3, 168)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(141, 28)
        Me.Label25.TabIndex = 129
        Me.Label25.Text = "Base Imponible"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(150, 140)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(144, 28)
        Me.Label39.TabIndex = 143
        Me.Label39.Text = "Monto"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(300, 140)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(145, 28)
        Me.Label42.TabIndex = 144
        Me.Label42.Text = "Total Impuesto"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label44.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(451, 140)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(136, 28)
        Me.Label44.TabIndex = 145
        Me.Label44.Text = "Total a Retener"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label45.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(593, 140)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(72, 28)
        Me.Label45.TabIndex = 146
        Me.Label45.Text = "Alicuota"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcheck
        '
        Me.lblcheck.AutoSize = True
        Me.Pt1.SetColumnSpan(Me.lblcheck, 2)
        Me.lblcheck.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcheck.ForeColor = System.Drawing.Color.Maroon
        Me.lblcheck.Location = New System.Drawing.Point(593, 56)
        Me.lblcheck.Name = "lblcheck"
        Me.lblcheck.Size = New System.Drawing.Size(91, 17)
        Me.lblcheck.TabIndex = 116
        Me.lblcheck.Text = "Preparando..."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(671, 252)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 28)
        Me.Label5.TabIndex = 147
        Me.Label5.Text = "%"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbtipo
        '
        Me.Pt1.SetColumnSpan(Me.cmbtipo, 2)
        Me.cmbtipo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbtipo.FormattingEnabled = True
        Me.cmbtipo.Location = New System.Drawing.Point(150, 31)
        Me.cmbtipo.MaxLength = 30
        Me.cmbtipo.Name = "cmbtipo"
        Me.cmbtipo.Size = New System.Drawing.Size(295, 25)
        Me.cmbtipo.TabIndex = 40
        '
        'txtnum
        '
        Me.txtnum.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtnum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnum.Location = New System.Drawing.Point(150, 59)
        Me.txtnum.MaxLength = 20
        Me.txtnum.Name = "txtnum"
        Me.txtnum.Size = New System.Drawing.Size(144, 25)
        Me.txtnum.TabIndex = 41
        '
        'Label17
        '
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(300, 56)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(145, 28)
        Me.Label17.TabIndex = 72
        Me.Label17.Text = "Numero de Control"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtctrl
        '
        Me.txtctrl.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtctrl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtctrl.Location = New System.Drawing.Point(451, 59)
        Me.txtctrl.MaxLength = 20
        Me.txtctrl.Name = "txtctrl"
        Me.txtctrl.Size = New System.Drawing.Size(136, 25)
        Me.txtctrl.TabIndex = 42
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(3, 56)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(141, 28)
        Me.Label12.TabIndex = 41
        Me.Label12.Text = "Numero Documento"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(3, 28)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(141, 28)
        Me.Label41.TabIndex = 126
        Me.Label41.Text = "Documento"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(3, 280)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(141, 28)
        Me.Label7.TabIndex = 95
        Me.Label7.Text = "Total Documento"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(3, 252)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(141, 28)
        Me.Label6.TabIndex = 148
        Me.Label6.Text = "Total Bases Imp."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalDoc
        '
        Me.lblTotalDoc.BackColor = System.Drawing.Color.Silver
        Me.Pt1.SetColumnSpan(Me.lblTotalDoc, 2)
        Me.lblTotalDoc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalDoc.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblTotalDoc.Location = New System.Drawing.Point(150, 280)
        Me.lblTotalDoc.Name = "lblTotalDoc"
        Me.lblTotalDoc.Size = New System.Drawing.Size(144, 28)
        Me.lblTotalDoc.TabIndex = 149
        Me.lblTotalDoc.Text = "0"
        Me.lblTotalDoc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip5
        '
        Me.ToolStrip5.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator13, Me.TlRevisar})
        Me.ToolStrip5.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(820, 39)
        Me.ToolStrip5.TabIndex = 113
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(310, 36)
        Me.ToolStripLabel1.Text = "Determine los datos del Documento y luego pulse Revisar"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 39)
        '
        'TlRevisar
        '
        Me.TlRevisar.Enabled = False
        Me.TlRevisar.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TlRevisar.Image = My.Resources.Resources.application_form_magnify
        Me.TlRevisar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlRevisar.Name = "TlRevisar"
        Me.TlRevisar.Size = New System.Drawing.Size(175, 36)
        Me.TlRevisar.Text = "Revisar Documento"
        Me.TlRevisar.ToolTipText = "Revisar Documento"
        '
        'TabPage6
        '
        Me.TabPage6.AutoScroll = True
        Me.TabPage6.Controls.Add(Me.TableLayoutPanel9)
        Me.TabPage6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage6.Location = New System.Drawing.Point(4, 26)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(826, 198)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Text = "Comprobantes Vinculados"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 1
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.DbDocsVinc, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel10, 0, 1)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(820, 192)
        Me.TableLayoutPanel9.TabIndex = 115
        '
        'DbDocsVinc
        '
        Me.DbDocsVinc.AllowUserToAddRows = False
        Me.DbDocsVinc.AllowUserToDeleteRows = False
        Me.DbDocsVinc.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DbDocsVinc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbDocsVinc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbDocsVinc.Location = New System.Drawing.Point(3, 3)
        Me.DbDocsVinc.MultiSelect = False
        Me.DbDocsVinc.Name = "DbDocsVinc"
        Me.DbDocsVinc.ReadOnly = True
        Me.DbDocsVinc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbDocsVinc.Size = New System.Drawing.Size(814, 145)
        Me.DbDocsVinc.TabIndex = 8
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 6
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel10.Controls.Add(Me.lblv6p, 5, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblv6, 5, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblv5p, 4, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblv4p, 3, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblv3p, 2, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblv2p, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblv1p, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblv5, 4, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblv4, 3, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblv3, 2, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblv2, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblv1, 0, 0)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(3, 154)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 2
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(814, 35)
        Me.TableLayoutPanel10.TabIndex = 9
        '
        'lblv6p
        '
        Me.lblv6p.AutoSize = True
        Me.lblv6p.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblv6p.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblv6p.ForeColor = System.Drawing.Color.Black
        Me.lblv6p.Location = New System.Drawing.Point(678, 17)
        Me.lblv6p.Name = "lblv6p"
        Me.lblv6p.Size = New System.Drawing.Size(133, 18)
        Me.lblv6p.TabIndex = 46
        Me.lblv6p.Text = "-"
        Me.lblv6p.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblv6
        '
        Me.lblv6.AutoSize = True
        Me.lblv6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblv6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblv6.ForeColor = System.Drawing.Color.Black
        Me.lblv6.Location = New System.Drawing.Point(678, 0)
        Me.lblv6.Name = "lblv6"
        Me.lblv6.Size = New System.Drawing.Size(133, 17)
        Me.lblv6.TabIndex = 45
        Me.lblv6.Text = "-"
        Me.lblv6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblv5p
        '
        Me.lblv5p.AutoSize = True
        Me.lblv5p.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblv5p.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblv5p.ForeColor = System.Drawing.Color.Black
        Me.lblv5p.Location = New System.Drawing.Point(543, 17)
        Me.lblv5p.Name = "lblv5p"
        Me.lblv5p.Size = New System.Drawing.Size(129, 18)
        Me.lblv5p.TabIndex = 44
        Me.lblv5p.Text = "-"
        Me.lblv5p.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblv4p
        '
        Me.lblv4p.AutoSize = True
        Me.lblv4p.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblv4p.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblv4p.ForeColor = System.Drawing.Color.Black
        Me.lblv4p.Location = New System.Drawing.Point(408, 17)
        Me.lblv4p.Name = "lblv4p"
        Me.lblv4p.Size = New System.Drawing.Size(129, 18)
        Me.lblv4p.TabIndex = 43
        Me.lblv4p.Text = "-"
        Me.lblv4p.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblv3p
        '
        Me.lblv3p.AutoSize = True
        Me.lblv3p.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblv3p.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblv3p.ForeColor = System.Drawing.Color.Black
        Me.lblv3p.Location = New System.Drawing.Point(273, 17)
        Me.lblv3p.Name = "lblv3p"
        Me.lblv3p.Size = New System.Drawing.Size(129, 18)
        Me.lblv3p.TabIndex = 42
        Me.lblv3p.Text = "-"
        Me.lblv3p.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblv2p
        '
        Me.lblv2p.AutoSize = True
        Me.lblv2p.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblv2p.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblv2p.ForeColor = System.Drawing.Color.Black
        Me.lblv2p.Location = New System.Drawing.Point(138, 17)
        Me.lblv2p.Name = "lblv2p"
        Me.lblv2p.Size = New System.Drawing.Size(129, 18)
        Me.lblv2p.TabIndex = 41
        Me.lblv2p.Text = "-"
        Me.lblv2p.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblv1p
        '
        Me.lblv1p.AutoSize = True
        Me.lblv1p.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblv1p.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblv1p.ForeColor = System.Drawing.Color.Black
        Me.lblv1p.Location = New System.Drawing.Point(3, 17)
        Me.lblv1p.Name = "lblv1p"
        Me.lblv1p.Size = New System.Drawing.Size(129, 18)
        Me.lblv1p.TabIndex = 40
        Me.lblv1p.Text = "-"
        Me.lblv1p.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblv5
        '
        Me.lblv5.AutoSize = True
        Me.lblv5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblv5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblv5.ForeColor = System.Drawing.Color.Black
        Me.lblv5.Location = New System.Drawing.Point(543, 0)
        Me.lblv5.Name = "lblv5"
        Me.lblv5.Size = New System.Drawing.Size(129, 17)
        Me.lblv5.TabIndex = 39
        Me.lblv5.Text = "-"
        Me.lblv5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblv4
        '
        Me.lblv4.AutoSize = True
        Me.lblv4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblv4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblv4.ForeColor = System.Drawing.Color.Black
        Me.lblv4.Location = New System.Drawing.Point(408, 0)
        Me.lblv4.Name = "lblv4"
        Me.lblv4.Size = New System.Drawing.Size(129, 17)
        Me.lblv4.TabIndex = 38
        Me.lblv4.Text = "-"
        Me.lblv4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblv3
        '
        Me.lblv3.AutoSize = True
        Me.lblv3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblv3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblv3.ForeColor = System.Drawing.Color.Black
        Me.lblv3.Location = New System.Drawing.Point(273, 0)
        Me.lblv3.Name = "lblv3"
        Me.lblv3.Size = New System.Drawing.Size(129, 17)
        Me.lblv3.TabIndex = 37
        Me.lblv3.Text = "-"
        Me.lblv3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblv2
        '
        Me.lblv2.AutoSize = True
        Me.lblv2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblv2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblv2.ForeColor = System.Drawing.Color.Black
        Me.lblv2.Location = New System.Drawing.Point(138, 0)
        Me.lblv2.Name = "lblv2"
        Me.lblv2.Size = New System.Drawing.Size(129, 17)
        Me.lblv2.TabIndex = 36
        Me.lblv2.Text = "-"
        Me.lblv2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblv1
        '
        Me.lblv1.AutoSize = True
        Me.lblv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblv1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblv1.ForeColor = System.Drawing.Color.Black
        Me.lblv1.Location = New System.Drawing.Point(3, 0)
        Me.lblv1.Name = "lblv1"
        Me.lblv1.Size = New System.Drawing.Size(129, 17)
        Me.lblv1.TabIndex = 35
        Me.lblv1.Text = "-"
        Me.lblv1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gp1
        '
        Me.gp1.Controls.Add(Me.dbprint)
        Me.gp1.Controls.Add(Me.lblDev3)
        Me.gp1.Controls.Add(Me.lblDev2)
        Me.gp1.Controls.Add(Me.lblDev1)
        Me.gp1.Controls.Add(Me.lblControlDig)
        Me.gp1.Controls.Add(Me.lbltelef)
        Me.gp1.Controls.Add(Me.Button2)
        Me.gp1.Controls.Add(Me.lblInformate)
        Me.gp1.Controls.Add(Me.Label51)
        Me.gp1.Controls.Add(Me.lblVinculoMain)
        Me.gp1.Controls.Add(Me.CmbNombre)
        Me.gp1.Controls.Add(Me.Label40)
        Me.gp1.Controls.Add(Me.lblDirCliente)
        Me.gp1.Controls.Add(Me.lblperio1)
        Me.gp1.Controls.Add(Me.lblloelimina)
        Me.gp1.Controls.Add(Me.lblIdProveedor)
        Me.gp1.Controls.Add(Me.lblmail)
        Me.gp1.Controls.Add(Me.Button5)
        Me.gp1.Controls.Add(Me.txtrif)
        Me.gp1.Controls.Add(Me.Button1)
        Me.gp1.Controls.Add(Me.cmbtasa)
        Me.gp1.Controls.Add(Me.Label48)
        Me.gp1.Controls.Add(Me.Label49)
        Me.gp1.Controls.Add(Me.Label50)
        Me.gp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gp1.Enabled = False
        Me.gp1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gp1.Location = New System.Drawing.Point(3, 3)
        Me.gp1.Name = "gp1"
        Me.gp1.Size = New System.Drawing.Size(834, 117)
        Me.gp1.TabIndex = 0
        Me.gp1.TabStop = False
        Me.gp1.Text = "Datos del contribuyente"
        '
        'dbprint
        '
        Me.dbprint.AllowUserToAddRows = False
        Me.dbprint.AllowUserToDeleteRows = False
        Me.dbprint.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dbprint.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbprint.Location = New System.Drawing.Point(604, 12)
        Me.dbprint.MultiSelect = False
        Me.dbprint.Name = "dbprint"
        Me.dbprint.ReadOnly = True
        Me.dbprint.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbprint.Size = New System.Drawing.Size(18, 20)
        Me.dbprint.TabIndex = 130
        Me.dbprint.Visible = False
        '
        'lblDev3
        '
        Me.lblDev3.AutoSize = True
        Me.lblDev3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDev3.ForeColor = System.Drawing.Color.Red
        Me.lblDev3.Location = New System.Drawing.Point(551, 36)
        Me.lblDev3.Name = "lblDev3"
        Me.lblDev3.Size = New System.Drawing.Size(14, 16)
        Me.lblDev3.TabIndex = 128
        Me.lblDev3.Text = "0"
        Me.lblDev3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDev3.Visible = False
        '
        'lblDev2
        '
        Me.lblDev2.AutoSize = True
        Me.lblDev2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDev2.ForeColor = System.Drawing.Color.Red
        Me.lblDev2.Location = New System.Drawing.Point(531, 34)
        Me.lblDev2.Name = "lblDev2"
        Me.lblDev2.Size = New System.Drawing.Size(14, 16)
        Me.lblDev2.TabIndex = 127
        Me.lblDev2.Text = "0"
        Me.lblDev2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDev2.Visible = False
        '
        'lblDev1
        '
        Me.lblDev1.AutoSize = True
        Me.lblDev1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDev1.ForeColor = System.Drawing.Color.Red
        Me.lblDev1.Location = New System.Drawing.Point(514, 34)
        Me.lblDev1.Name = "lblDev1"
        Me.lblDev1.Size = New System.Drawing.Size(14, 16)
        Me.lblDev1.TabIndex = 126
        Me.lblDev1.Text = "0"
        Me.lblDev1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDev1.Visible = False
        '
        'lblControlDig
        '
        Me.lblControlDig.AutoSize = True
        Me.lblControlDig.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblControlDig.ForeColor = System.Drawing.Color.Red
        Me.lblControlDig.Location = New System.Drawing.Point(494, 7)
        Me.lblControlDig.Name = "lblControlDig"
        Me.lblControlDig.Size = New System.Drawing.Size(14, 16)
        Me.lblControlDig.TabIndex = 125
        Me.lblControlDig.Text = "0"
        Me.lblControlDig.Visible = False
        '
        'lbltelef
        '
        Me.lbltelef.AutoSize = True
        Me.lbltelef.ForeColor = System.Drawing.Color.Maroon
        Me.lbltelef.Location = New System.Drawing.Point(441, 6)
        Me.lbltelef.Name = "lbltelef"
        Me.lbltelef.Size = New System.Drawing.Size(47, 17)
        Me.lbltelef.TabIndex = 120
        Me.lbltelef.Text = "correo"
        Me.lbltelef.Visible = False
        '
        'Button2
        '
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(656, 24)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(113, 26)
        Me.Button2.TabIndex = 119
        Me.Button2.Text = "SENIAT"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Button2, "Consultar en el Portal del Seniat")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'lblInformate
        '
        Me.lblInformate.AutoSize = True
        Me.lblInformate.ForeColor = System.Drawing.Color.Blue
        Me.lblInformate.Location = New System.Drawing.Point(317, 28)
        Me.lblInformate.Name = "lblInformate"
        Me.lblInformate.Size = New System.Drawing.Size(147, 17)
        Me.lblInformate.TabIndex = 118
        Me.lblInformate.Text = "Proveedor no definido"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Maroon
        Me.Label51.Location = New System.Drawing.Point(29, 88)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(348, 17)
        Me.Label51.TabIndex = 117
        Me.Label51.Text = "Luego del Proveedor, defina porcentaje y pulse Comenzar"
        '
        'lblVinculoMain
        '
        Me.lblVinculoMain.AutoSize = True
        Me.lblVinculoMain.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVinculoMain.ForeColor = System.Drawing.Color.Red
        Me.lblVinculoMain.Location = New System.Drawing.Point(514, 7)
        Me.lblVinculoMain.Name = "lblVinculoMain"
        Me.lblVinculoMain.Size = New System.Drawing.Size(14, 16)
        Me.lblVinculoMain.TabIndex = 118
        Me.lblVinculoMain.Text = "0"
        Me.lblVinculoMain.Visible = False
        '
        'CmbNombre
        '
        Me.CmbNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CmbNombre.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CmbNombre.Location = New System.Drawing.Point(121, 55)
        Me.CmbNombre.MaxLength = 200
        Me.CmbNombre.Name = "CmbNombre"
        Me.CmbNombre.ReadOnly = True
        Me.CmbNombre.Size = New System.Drawing.Size(529, 25)
        Me.CmbNombre.TabIndex = 97
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Cyan
        Me.Label40.ForeColor = System.Drawing.Color.Navy
        Me.Label40.Location = New System.Drawing.Point(578, 12)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(20, 13)
        Me.Label40.TabIndex = 113
        Me.Label40.Visible = False
        '
        'lblDirCliente
        '
        Me.lblDirCliente.AutoSize = True
        Me.lblDirCliente.ForeColor = System.Drawing.Color.Maroon
        Me.lblDirCliente.Location = New System.Drawing.Point(388, 6)
        Me.lblDirCliente.Name = "lblDirCliente"
        Me.lblDirCliente.Size = New System.Drawing.Size(47, 17)
        Me.lblDirCliente.TabIndex = 96
        Me.lblDirCliente.Text = "correo"
        Me.lblDirCliente.Visible = False
        '
        'lblperio1
        '
        Me.lblperio1.BackColor = System.Drawing.Color.Red
        Me.lblperio1.ForeColor = System.Drawing.Color.Navy
        Me.lblperio1.Location = New System.Drawing.Point(531, 10)
        Me.lblperio1.Name = "lblperio1"
        Me.lblperio1.Size = New System.Drawing.Size(20, 13)
        Me.lblperio1.TabIndex = 111
        Me.lblperio1.Visible = False
        '
        'lblloelimina
        '
        Me.lblloelimina.BackColor = System.Drawing.Color.Red
        Me.lblloelimina.ForeColor = System.Drawing.Color.Navy
        Me.lblloelimina.Location = New System.Drawing.Point(557, 13)
        Me.lblloelimina.Name = "lblloelimina"
        Me.lblloelimina.Size = New System.Drawing.Size(15, 10)
        Me.lblloelimina.TabIndex = 114
        Me.lblloelimina.Visible = False
        '
        'lblIdProveedor
        '
        Me.lblIdProveedor.AutoSize = True
        Me.lblIdProveedor.ForeColor = System.Drawing.Color.Blue
        Me.lblIdProveedor.Location = New System.Drawing.Point(314, 6)
        Me.lblIdProveedor.Name = "lblIdProveedor"
        Me.lblIdProveedor.Size = New System.Drawing.Size(15, 17)
        Me.lblIdProveedor.TabIndex = 95
        Me.lblIdProveedor.Text = "0"
        Me.lblIdProveedor.Visible = False
        '
        'lblmail
        '
        Me.lblmail.AutoSize = True
        Me.lblmail.ForeColor = System.Drawing.Color.Maroon
        Me.lblmail.Location = New System.Drawing.Point(335, 6)
        Me.lblmail.Name = "lblmail"
        Me.lblmail.Size = New System.Drawing.Size(47, 17)
        Me.lblmail.TabIndex = 94
        Me.lblmail.Text = "correo"
        Me.lblmail.Visible = False
        '
        'Button5
        '
        Me.Button5.Image = My.Resources.Resources.add
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(656, 54)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(113, 57)
        Me.Button5.TabIndex = 47
        Me.Button5.Text = "&Comenzar"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Button5, "Inicia proceso de inclusión de Datos")
        Me.Button5.UseVisualStyleBackColor = True
        '
        'txtrif
        '
        Me.txtrif.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtrif.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrif.Location = New System.Drawing.Point(121, 25)
        Me.txtrif.MaxLength = 10
        Me.txtrif.Name = "txtrif"
        Me.txtrif.Size = New System.Drawing.Size(138, 25)
        Me.txtrif.TabIndex = 44
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(260, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(51, 26)
        Me.Button1.TabIndex = 43
        Me.Button1.Text = "..."
        Me.ToolTip1.SetToolTip(Me.Button1, "Seleecionar desde listado")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmbtasa
        '
        Me.cmbtasa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtasa.FormattingEnabled = True
        Me.cmbtasa.Location = New System.Drawing.Point(557, 85)
        Me.cmbtasa.MaxLength = 5
        Me.cmbtasa.Name = "cmbtasa"
        Me.cmbtasa.Size = New System.Drawing.Size(93, 25)
        Me.cmbtasa.TabIndex = 41
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(416, 88)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(135, 17)
        Me.Label48.TabIndex = 40
        Me.Label48.Text = "Porcentaje a Retener"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(14, 28)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(108, 17)
        Me.Label49.TabIndex = 36
        Me.Label49.Text = "Rif Contribuyente"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(29, 56)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(86, 17)
        Me.Label50.TabIndex = 34
        Me.Label50.Text = "Razón Social "
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.82262!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.39332!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.1491!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.89203!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblTotalaretenerFull, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label34, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label38, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblcomprobante, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtDateEmiteDocAll, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label37, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTotalaPagar, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label35, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 360)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(834, 60)
        Me.TableLayoutPanel2.TabIndex = 4
        '
        'lblTotalaretenerFull
        '
        Me.lblTotalaretenerFull.BackColor = System.Drawing.Color.DimGray
        Me.lblTotalaretenerFull.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotalaretenerFull.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotalaretenerFull.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTotalaretenerFull.Location = New System.Drawing.Point(604, 30)
        Me.lblTotalaretenerFull.Name = "lblTotalaretenerFull"
        Me.lblTotalaretenerFull.Size = New System.Drawing.Size(227, 30)
        Me.lblTotalaretenerFull.TabIndex = 104
        Me.lblTotalaretenerFull.Text = "0"
        Me.lblTotalaretenerFull.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Navy
        Me.Label34.Location = New System.Drawing.Point(370, 30)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(228, 30)
        Me.Label34.TabIndex = 103
        Me.Label34.Text = "Total a Retener Bs."
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label38.ForeColor = System.Drawing.Color.Navy
        Me.Label38.Location = New System.Drawing.Point(3, 30)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(167, 30)
        Me.Label38.TabIndex = 106
        Me.Label38.Text = "Comprobante"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcomprobante
        '
        Me.lblcomprobante.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblcomprobante.ForeColor = System.Drawing.Color.Red
        Me.lblcomprobante.Location = New System.Drawing.Point(176, 30)
        Me.lblcomprobante.Name = "lblcomprobante"
        Me.lblcomprobante.Size = New System.Drawing.Size(188, 30)
        Me.lblcomprobante.TabIndex = 107
        Me.lblcomprobante.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDateEmiteDocAll
        '
        Me.txtDateEmiteDocAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDateEmiteDocAll.Enabled = False
        Me.txtDateEmiteDocAll.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateEmiteDocAll.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDateEmiteDocAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtDateEmiteDocAll.Location = New System.Drawing.Point(176, 3)
        Me.txtDateEmiteDocAll.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.txtDateEmiteDocAll.Name = "txtDateEmiteDocAll"
        Me.txtDateEmiteDocAll.Size = New System.Drawing.Size(188, 25)
        Me.txtDateEmiteDocAll.TabIndex = 109
        '
        'Label37
        '
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label37.ForeColor = System.Drawing.Color.Navy
        Me.Label37.Location = New System.Drawing.Point(370, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(228, 30)
        Me.Label37.TabIndex = 101
        Me.Label37.Text = "Total Pagado Bs."
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalaPagar
        '
        Me.lblTotalaPagar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotalaPagar.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotalaPagar.ForeColor = System.Drawing.Color.Black
        Me.lblTotalaPagar.Location = New System.Drawing.Point(604, 0)
        Me.lblTotalaPagar.Name = "lblTotalaPagar"
        Me.lblTotalaPagar.Size = New System.Drawing.Size(227, 30)
        Me.lblTotalaPagar.TabIndex = 102
        Me.lblTotalaPagar.Text = "0"
        Me.lblTotalaPagar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label35.ForeColor = System.Drawing.Color.Gray
        Me.Label35.Location = New System.Drawing.Point(3, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(167, 30)
        Me.Label35.TabIndex = 108
        Me.Label35.Text = "Fecha de Emisión"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip3
        '
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlNew, Me.TlEditarComprobante, Me.TlAnular, Me.ToolStripSeparator1, Me.TlCancel, Me.TlAplicarReten, Me.ToolStripSeparator8, Me.ToolStripButton7, Me.btnenviar, Me.ToolStripButton4, Me.ToolStripSeparator7, Me.TlRetenerISLR})
        Me.ToolStrip3.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(840, 39)
        Me.ToolStrip3.TabIndex = 6
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'TlNew
        '
        Me.TlNew.Image = My.Resources.Resources.page_white
        Me.TlNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlNew.Name = "TlNew"
        Me.TlNew.Size = New System.Drawing.Size(78, 36)
        Me.TlNew.Text = "Nuevo"
        Me.TlNew.ToolTipText = "Nuevo Comprobante de Retención"
        '
        'TlEditarComprobante
        '
        Me.TlEditarComprobante.Enabled = False
        Me.TlEditarComprobante.Image = My.Resources.Resources.style_edit
        Me.TlEditarComprobante.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlEditarComprobante.Name = "TlEditarComprobante"
        Me.TlEditarComprobante.Size = New System.Drawing.Size(94, 36)
        Me.TlEditarComprobante.Text = "Modificar"
        '
        'TlAnular
        '
        Me.TlAnular.Enabled = False
        Me.TlAnular.Image = My.Resources.Resources.cross
        Me.TlAnular.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlAnular.Name = "TlAnular"
        Me.TlAnular.Size = New System.Drawing.Size(36, 36)
        Me.TlAnular.ToolTipText = "Elimina o Anula el comprobante"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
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
        'TlAplicarReten
        '
        Me.TlAplicarReten.Enabled = False
        Me.TlAplicarReten.Image = My.Resources.Resources.accept
        Me.TlAplicarReten.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlAplicarReten.Name = "TlAplicarReten"
        Me.TlAplicarReten.Size = New System.Drawing.Size(141, 36)
        Me.TlAplicarReten.Text = "Ejecutar Retención"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = My.Resources.Resources.pdficon
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton7.ToolTipText = "Exportar en Formato PDF"
        '
        'btnenviar
        '
        Me.btnenviar.Image = My.Resources.Resources.email_attach
        Me.btnenviar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnenviar.Name = "btnenviar"
        Me.btnenviar.Size = New System.Drawing.Size(75, 36)
        Me.btnenviar.Text = "Enviar"
        Me.btnenviar.ToolTipText = "Enviar al correo"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirComprobanteActualToolStripMenuItem, Me.ToolStripSeparator5, Me.ImprimirCintaParaDocumentoToolStripMenuItem})
        Me.ToolStripButton4.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(98, 36)
        Me.ToolStripButton4.Text = "Imprimir"
        '
        'ImprimirComprobanteActualToolStripMenuItem
        '
        Me.ImprimirComprobanteActualToolStripMenuItem.Name = "ImprimirComprobanteActualToolStripMenuItem"
        Me.ImprimirComprobanteActualToolStripMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.ImprimirComprobanteActualToolStripMenuItem.Text = "Imprimir Comprobante"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(291, 6)
        '
        'ImprimirCintaParaDocumentoToolStripMenuItem
        '
        Me.ImprimirCintaParaDocumentoToolStripMenuItem.Name = "ImprimirCintaParaDocumentoToolStripMenuItem"
        Me.ImprimirCintaParaDocumentoToolStripMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.ImprimirCintaParaDocumentoToolStripMenuItem.Text = "Imprimir Cinta detallada para Documento"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'TlRetenerISLR
        '
        Me.TlRetenerISLR.Image = My.Resources.Resources.retenerisrl
        Me.TlRetenerISLR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlRetenerISLR.Name = "TlRetenerISLR"
        Me.TlRetenerISLR.Size = New System.Drawing.Size(36, 36)
        Me.TlRetenerISLR.ToolTipText = "Retener ISLR al documento Actual"
        '
        'RetencionesIVA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(854, 561)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "RetencionesIVA"
        Me.Text = "Retenciones de IVA"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        CType(Me.db2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.Pt1.ResumeLayout(False)
        Me.Pt1.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        CType(Me.DbDocsVinc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.gp1.ResumeLayout(False)
        Me.gp1.PerformLayout()
        CType(Me.dbprint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
