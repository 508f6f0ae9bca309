Partial Class RetencionesISLR
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RetencionesISLR))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TlIniciar = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnucaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.AvanzaddosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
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
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btninicia = New System.Windows.Forms.ToolStripButton()
        Me.btnfinaliza = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlAplicar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlPrint1 = New System.Windows.Forms.ToolStripButton()
        Me.TlExport1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlTestFile = New System.Windows.Forms.ToolStripButton()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.db2 = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.TlConsultarHist = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlPrint2 = New System.Windows.Forms.ToolStripButton()
        Me.TlExport2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lbltitislrx = New System.Windows.Forms.Label()
        Me.datedesde2 = New System.Windows.Forms.DateTimePicker()
        Me.datedesde1 = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDateEmiteDocAll = New System.Windows.Forms.DateTimePicker()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lblTotalRetenidoAll = New System.Windows.Forms.Label()
        Me.lblTotalDocumentosAll = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblComprobanteNro = New System.Windows.Forms.Label()
        Me.Pn1 = New System.Windows.Forms.TableLayoutPanel()
        Me.CmbTipoPersona = New System.Windows.Forms.ComboBox()
        Me.TxtNombre = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtrif = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cmbTipoRetenciones = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.CmbResidente = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.lblInformate = New System.Windows.Forms.Label()
        Me.lblcheck = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.TlNuevo = New System.Windows.Forms.ToolStripButton()
        Me.TlEditarComprobante = New System.Windows.Forms.ToolStripButton()
        Me.TlAnular = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlCancel = New System.Windows.Forms.ToolStripButton()
        Me.TlAplicaRetenc = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ImprimirComprobanteVinculadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirCintaParaDocumentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlPdf = New System.Windows.Forms.ToolStripButton()
        Me.Tlemail = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.lblUtvalue = New System.Windows.Forms.ToolStripLabel()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Pt1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblexplicasustraendo = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtDateEmiteDoc = New System.Windows.Forms.DateTimePicker()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtTotalDocumento = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtnum = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtctrl = New System.Windows.Forms.TextBox()
        Me.cmConceptpReten = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtb1 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TxtPorcent = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.LBLSUSTRAENDO = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblaret1 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lbltotaluni = New System.Windows.Forms.Label()
        Me.lblRefDoc = New System.Windows.Forms.Label()
        Me.txtExpediente = New System.Windows.Forms.TextBox()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlRevisar = New System.Windows.Forms.ToolStripButton()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.DbDocsVinc = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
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
        Me.lblControlDig = New System.Windows.Forms.Label()
        Me.lbltelef = New System.Windows.Forms.Label()
        Me.lblTipoReten = New System.Windows.Forms.Label()
        Me.lblResidentee = New System.Windows.Forms.Label()
        Me.lblmail = New System.Windows.Forms.Label()
        Me.lblDirCliente = New System.Windows.Forms.Label()
        Me.lblIdProveedor = New System.Windows.Forms.Label()
        Me.lbljur = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.lblVinculoMain = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblperio1 = New System.Windows.Forms.Label()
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
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.db2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.Pn1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Pt1.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.DbDocsVinc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'TlIniciar
        '
        Me.TlIniciar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TlIniciar.ForeColor = System.Drawing.Color.Black
        Me.TlIniciar.Image = My.Resources.Resources.accept
        Me.TlIniciar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TlIniciar.Location = New System.Drawing.Point(650, 61)
        Me.TlIniciar.Name = "TlIniciar"
        Me.Pn1.SetRowSpan(Me.TlIniciar, 2)
        Me.TlIniciar.Size = New System.Drawing.Size(111, 55)
        Me.TlIniciar.TabIndex = 104
        Me.TlIniciar.Text = "&Comenzar"
        Me.TlIniciar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.TlIniciar, "Inicia la carga de Datos de los documentos")
        Me.TlIniciar.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Location = New System.Drawing.Point(347, 61)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(73, 23)
        Me.Button1.TabIndex = 119
        Me.Button1.Text = "..."
        Me.ToolTip1.SetToolTip(Me.Button1, "Seleecionar desde listado")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me.ToolStripLabel2, Me.ToolStripSeparator10, Me.ToolStripButton6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(854, 39)
        Me.ToolStrip1.TabIndex = 44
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
        Me.ToolStripLabel2.Size = New System.Drawing.Size(389, 36)
        Me.ToolStripLabel2.Text = "Emisión de Comprobantes de Retenciones de ISLR"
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
        Me.MainMenu1.TabIndex = 43
        '
        'mnucaja
        '
        Me.mnucaja.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AvanzaddosToolStripMenuItem, Me.ToolStripSeparator7, Me.mnusalir})
        Me.mnucaja.Name = "mnucaja"
        Me.mnucaja.Size = New System.Drawing.Size(60, 20)
        Me.mnucaja.Text = "&Archivo"
        '
        'AvanzaddosToolStripMenuItem
        '
        Me.AvanzaddosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem})
        Me.AvanzaddosToolStripMenuItem.Name = "AvanzaddosToolStripMenuItem"
        Me.AvanzaddosToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.AvanzaddosToolStripMenuItem.Text = "Avanzados"
        '
        'CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem
        '
        Me.CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem.Name = "CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem"
        Me.CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem.Text = "Corregir Errores en la Fecha del Periodo de ISLR"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(128, 6)
        '
        'mnusalir
        '
        Me.mnusalir.Name = "mnusalir"
        Me.mnusalir.Size = New System.Drawing.Size(131, 22)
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
        Me.TabControl1.TabIndex = 45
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
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 56.0!))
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
        Me.Label28.ForeColor = System.Drawing.Color.Maroon
        Me.Label28.Location = New System.Drawing.Point(17, 7)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(209, 20)
        Me.Label28.TabIndex = 46
        Me.Label28.Text = "Seleción del  Periodo de ISLR"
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
        Me.TableLayoutPanel5.ColumnCount = 4
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Label17, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label4, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label9, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label10, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label11, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label12, 3, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label16, 2, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 409)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(834, 50)
        Me.TableLayoutPanel5.TabIndex = 9
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(3, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(14, 16)
        Me.Label17.TabIndex = 45
        Me.Label17.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(156, 17)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Comprobantes emitidos"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(211, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 17)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Total Retenido Bs."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(419, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(160, 17)
        Me.Label9.TabIndex = 40
        Me.Label9.Text = "Total de documentos Bs."
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(627, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(111, 17)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "Total Pagado Bs."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(211, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(14, 16)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(627, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(14, 16)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = "0"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(419, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(14, 16)
        Me.Label16.TabIndex = 44
        Me.Label16.Text = "0"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btninicia, Me.btnfinaliza, Me.ToolStripSeparator2, Me.TlAplicar, Me.ToolStripSeparator4, Me.tlPrint1, Me.TlExport1, Me.ToolStripSeparator6, Me.TlTestFile})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(840, 39)
        Me.ToolStrip2.TabIndex = 11
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'btninicia
        '
        Me.btninicia.Image = My.Resources.Resources.control_play_blue
        Me.btninicia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btninicia.Name = "btninicia"
        Me.btninicia.Size = New System.Drawing.Size(147, 36)
        Me.btninicia.Text = "Nuevo Periodo ISLR"
        Me.btninicia.ToolTipText = "Nuevo Periodo ISLR"
        '
        'btnfinaliza
        '
        Me.btnfinaliza.Image = My.Resources.Resources.control_stop_blue
        Me.btnfinaliza.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnfinaliza.Name = "btnfinaliza"
        Me.btnfinaliza.Size = New System.Drawing.Size(155, 36)
        Me.btnfinaliza.Text = "Finalizar Periodo ISLR"
        Me.btnfinaliza.ToolTipText = "Finalizar Periodo de ISLR"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'TlAplicar
        '
        Me.TlAplicar.Enabled = False
        Me.TlAplicar.Image = My.Resources.Resources.accept
        Me.TlAplicar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlAplicar.Name = "TlAplicar"
        Me.TlAplicar.Size = New System.Drawing.Size(149, 36)
        Me.TlAplicar.Text = "Aplicar Periodo ISLR"
        Me.TlAplicar.ToolTipText = "Inicia el Nuevo Periodo de ISLR"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'tlPrint1
        '
        Me.tlPrint1.Image = My.Resources.Resources.printer_empty
        Me.tlPrint1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlPrint1.Name = "tlPrint1"
        Me.tlPrint1.Size = New System.Drawing.Size(89, 36)
        Me.tlPrint1.Text = "Imprimir"
        Me.tlPrint1.ToolTipText = "Imprimir Listado"
        '
        'TlExport1
        '
        Me.TlExport1.Image = My.Resources.Resources.arrow_switch
        Me.TlExport1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlExport1.Name = "TlExport1"
        Me.TlExport1.Size = New System.Drawing.Size(86, 36)
        Me.TlExport1.Text = "Exportar"
        Me.TlExport1.ToolTipText = "Imprimir Listado"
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
        Me.db1.Size = New System.Drawing.Size(834, 292)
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
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel6, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.db2, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 79.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(840, 462)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 4
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label43, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label19, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label21, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label22, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label23, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label24, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label25, 3, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label26, 2, 1)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 411)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(834, 48)
        Me.TableLayoutPanel6.TabIndex = 10
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(3, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(156, 17)
        Me.Label43.TabIndex = 64
        Me.Label43.Text = "Comprobantes emitidos"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(3, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(14, 16)
        Me.Label19.TabIndex = 45
        Me.Label19.Text = "0"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(211, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 17)
        Me.Label21.TabIndex = 39
        Me.Label21.Text = "Total Retenido Bs."
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(419, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(160, 17)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = "Total de documentos Bs."
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(627, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(111, 17)
        Me.Label23.TabIndex = 41
        Me.Label23.Text = "Total Pagado Bs."
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Red
        Me.Label24.Location = New System.Drawing.Point(211, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(14, 16)
        Me.Label24.TabIndex = 42
        Me.Label24.Text = "0"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Navy
        Me.Label25.Location = New System.Drawing.Point(627, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(14, 16)
        Me.Label25.TabIndex = 43
        Me.Label25.Text = "0"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Navy
        Me.Label26.Location = New System.Drawing.Point(419, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(14, 16)
        Me.Label26.TabIndex = 44
        Me.Label26.Text = "0"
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
        Me.db2.Size = New System.Drawing.Size(834, 323)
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
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlConsultarHist, Me.ToolStripSeparator12, Me.TlPrint2, Me.TlExport2, Me.ToolStripSeparator9, Me.ToolStripButton12})
        Me.ToolStrip4.Location = New System.Drawing.Point(431, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(403, 73)
        Me.ToolStrip4.TabIndex = 12
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'TlConsultarHist
        '
        Me.TlConsultarHist.Image = My.Resources.Resources.application_form_magnify
        Me.TlConsultarHist.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlConsultarHist.Name = "TlConsultarHist"
        Me.TlConsultarHist.Size = New System.Drawing.Size(94, 70)
        Me.TlConsultarHist.Text = "Consultar"
        Me.TlConsultarHist.ToolTipText = "Buscar Histórico"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 73)
        '
        'TlPrint2
        '
        Me.TlPrint2.Image = My.Resources.Resources.printer_empty
        Me.TlPrint2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlPrint2.Name = "TlPrint2"
        Me.TlPrint2.Size = New System.Drawing.Size(89, 70)
        Me.TlPrint2.Text = "Imprimir"
        Me.TlPrint2.ToolTipText = "Imprimir Listado"
        '
        'TlExport2
        '
        Me.TlExport2.Image = My.Resources.Resources.arrow_switch
        Me.TlExport2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlExport2.Name = "TlExport2"
        Me.TlExport2.Size = New System.Drawing.Size(86, 70)
        Me.TlExport2.Text = "Exportar"
        Me.TlExport2.ToolTipText = "Imprimir Listado"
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
        Me.Panel3.Controls.Add(Me.lbltitislrx)
        Me.Panel3.Controls.Add(Me.datedesde2)
        Me.Panel3.Controls.Add(Me.datedesde1)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(392, 67)
        Me.Panel3.TabIndex = 0
        '
        'lbltitislrx
        '
        Me.lbltitislrx.AutoSize = True
        Me.lbltitislrx.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lbltitislrx.ForeColor = System.Drawing.Color.DimGray
        Me.lbltitislrx.Location = New System.Drawing.Point(17, 16)
        Me.lbltitislrx.Name = "lbltitislrx"
        Me.lbltitislrx.Size = New System.Drawing.Size(158, 20)
        Me.lbltitislrx.TabIndex = 63
        Me.lbltitislrx.Text = "Histórico de Periodos"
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
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(846, 468)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Comprobante ISLR"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel9, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Pn1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl2, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 125.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(840, 462)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 4
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.txtDateEmiteDocAll, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label27, 2, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Label45, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.lblTotalRetenidoAll, 3, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.lblTotalDocumentosAll, 3, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label31, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.lblComprobanteNro, 1, 1)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(3, 396)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(834, 63)
        Me.TableLayoutPanel9.TabIndex = 115
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(202, 31)
        Me.Label5.TabIndex = 130
        Me.Label5.Text = "Fecha de Emisión"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDateEmiteDocAll
        '
        Me.txtDateEmiteDocAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDateEmiteDocAll.Enabled = False
        Me.txtDateEmiteDocAll.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateEmiteDocAll.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDateEmiteDocAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtDateEmiteDocAll.Location = New System.Drawing.Point(211, 3)
        Me.txtDateEmiteDocAll.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.txtDateEmiteDocAll.Name = "txtDateEmiteDocAll"
        Me.txtDateEmiteDocAll.Size = New System.Drawing.Size(202, 25)
        Me.txtDateEmiteDocAll.TabIndex = 109
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Gray
        Me.Label27.Location = New System.Drawing.Point(419, 31)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(202, 32)
        Me.Label27.TabIndex = 125
        Me.Label27.Text = "Total Retenido"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label45.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Gray
        Me.Label45.Location = New System.Drawing.Point(3, 31)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(202, 32)
        Me.Label45.TabIndex = 123
        Me.Label45.Text = "Nro. Comprobante"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalRetenidoAll
        '
        Me.lblTotalRetenidoAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotalRetenidoAll.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotalRetenidoAll.Location = New System.Drawing.Point(627, 31)
        Me.lblTotalRetenidoAll.Name = "lblTotalRetenidoAll"
        Me.lblTotalRetenidoAll.Size = New System.Drawing.Size(204, 32)
        Me.lblTotalRetenidoAll.TabIndex = 126
        Me.lblTotalRetenidoAll.Text = "0"
        Me.lblTotalRetenidoAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalDocumentosAll
        '
        Me.lblTotalDocumentosAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotalDocumentosAll.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotalDocumentosAll.Location = New System.Drawing.Point(627, 0)
        Me.lblTotalDocumentosAll.Name = "lblTotalDocumentosAll"
        Me.lblTotalDocumentosAll.Size = New System.Drawing.Size(204, 31)
        Me.lblTotalDocumentosAll.TabIndex = 129
        Me.lblTotalDocumentosAll.Text = "0"
        Me.lblTotalDocumentosAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Gray
        Me.Label31.Location = New System.Drawing.Point(419, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(202, 31)
        Me.Label31.TabIndex = 127
        Me.Label31.Text = "Total Documentos"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblComprobanteNro
        '
        Me.lblComprobanteNro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblComprobanteNro.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblComprobanteNro.Location = New System.Drawing.Point(211, 31)
        Me.lblComprobanteNro.Name = "lblComprobanteNro"
        Me.lblComprobanteNro.Size = New System.Drawing.Size(202, 32)
        Me.lblComprobanteNro.TabIndex = 122
        Me.lblComprobanteNro.Text = "0"
        Me.lblComprobanteNro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pn1
        '
        Me.Pn1.ColumnCount = 7
        Me.Pn1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 136.0!))
        Me.Pn1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 208.0!))
        Me.Pn1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 79.0!))
        Me.Pn1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.Pn1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 94.0!))
        Me.Pn1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 117.0!))
        Me.Pn1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Pn1.Controls.Add(Me.CmbTipoPersona, 1, 1)
        Me.Pn1.Controls.Add(Me.TxtNombre, 1, 3)
        Me.Pn1.Controls.Add(Me.Label6, 0, 0)
        Me.Pn1.Controls.Add(Me.Label40, 0, 3)
        Me.Pn1.Controls.Add(Me.Button1, 2, 2)
        Me.Pn1.Controls.Add(Me.txtrif, 1, 2)
        Me.Pn1.Controls.Add(Me.Label39, 0, 2)
        Me.Pn1.Controls.Add(Me.cmbTipoRetenciones, 1, 0)
        Me.Pn1.Controls.Add(Me.Label42, 0, 1)
        Me.Pn1.Controls.Add(Me.CmbResidente, 4, 0)
        Me.Pn1.Controls.Add(Me.Label41, 3, 0)
        Me.Pn1.Controls.Add(Me.lblInformate, 3, 1)
        Me.Pn1.Controls.Add(Me.TlIniciar, 5, 2)
        Me.Pn1.Controls.Add(Me.lblcheck, 3, 2)
        Me.Pn1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pn1.Enabled = False
        Me.Pn1.Location = New System.Drawing.Point(3, 44)
        Me.Pn1.Name = "Pn1"
        Me.Pn1.RowCount = 4
        Me.Pn1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.Pn1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.Pn1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.Pn1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.Pn1.Size = New System.Drawing.Size(834, 119)
        Me.Pn1.TabIndex = 113
        '
        'CmbTipoPersona
        '
        Me.Pn1.SetColumnSpan(Me.CmbTipoPersona, 2)
        Me.CmbTipoPersona.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmbTipoPersona.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTipoPersona.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTipoPersona.FormattingEnabled = True
        Me.CmbTipoPersona.Items.AddRange(New Object() {"Juridica", "Natural"})
        Me.CmbTipoPersona.Location = New System.Drawing.Point(139, 32)
        Me.CmbTipoPersona.Name = "CmbTipoPersona"
        Me.CmbTipoPersona.Size = New System.Drawing.Size(281, 25)
        Me.CmbTipoPersona.TabIndex = 103
        '
        'TxtNombre
        '
        Me.TxtNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Pn1.SetColumnSpan(Me.TxtNombre, 4)
        Me.TxtNombre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtNombre.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TxtNombre.Location = New System.Drawing.Point(139, 90)
        Me.TxtNombre.MaxLength = 200
        Me.TxtNombre.Name = "TxtNombre"
        Me.TxtNombre.ReadOnly = True
        Me.TxtNombre.Size = New System.Drawing.Size(505, 25)
        Me.TxtNombre.TabIndex = 120
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(130, 29)
        Me.Label6.TabIndex = 124
        Me.Label6.Text = "Tipo de Retención"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(3, 87)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(130, 32)
        Me.Label40.TabIndex = 34
        Me.Label40.Text = "Razón Social "
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtrif
        '
        Me.txtrif.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtrif.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtrif.ForeColor = System.Drawing.Color.Black
        Me.txtrif.Location = New System.Drawing.Point(139, 61)
        Me.txtrif.MaxLength = 10
        Me.txtrif.Name = "txtrif"
        Me.txtrif.Size = New System.Drawing.Size(202, 25)
        Me.txtrif.TabIndex = 102
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(3, 58)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(130, 29)
        Me.Label39.TabIndex = 36
        Me.Label39.Text = "Rif Contribuyente"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTipoRetenciones
        '
        Me.Pn1.SetColumnSpan(Me.cmbTipoRetenciones, 2)
        Me.cmbTipoRetenciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbTipoRetenciones.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoRetenciones.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoRetenciones.FormattingEnabled = True
        Me.cmbTipoRetenciones.Items.AddRange(New Object() {"Salarios y Otras Retenciones", "Dividendos Y Acciones"})
        Me.cmbTipoRetenciones.Location = New System.Drawing.Point(139, 3)
        Me.cmbTipoRetenciones.Name = "cmbTipoRetenciones"
        Me.cmbTipoRetenciones.Size = New System.Drawing.Size(281, 25)
        Me.cmbTipoRetenciones.TabIndex = 100
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(3, 29)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(130, 29)
        Me.Label42.TabIndex = 125
        Me.Label42.Text = "Tipo de Persona"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbResidente
        '
        Me.Pn1.SetColumnSpan(Me.CmbResidente, 2)
        Me.CmbResidente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbResidente.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbResidente.FormattingEnabled = True
        Me.CmbResidente.Items.AddRange(New Object() {"Residente", "No Residente"})
        Me.CmbResidente.Location = New System.Drawing.Point(556, 3)
        Me.CmbResidente.Name = "CmbResidente"
        Me.CmbResidente.Size = New System.Drawing.Size(205, 25)
        Me.CmbResidente.TabIndex = 101
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(426, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(124, 29)
        Me.Label41.TabIndex = 125
        Me.Label41.Text = "Contribuyente"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblInformate
        '
        Me.lblInformate.AutoSize = True
        Me.Pn1.SetColumnSpan(Me.lblInformate, 2)
        Me.lblInformate.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblInformate.ForeColor = System.Drawing.Color.Blue
        Me.lblInformate.Location = New System.Drawing.Point(426, 29)
        Me.lblInformate.Name = "lblInformate"
        Me.lblInformate.Size = New System.Drawing.Size(125, 15)
        Me.lblInformate.TabIndex = 121
        Me.lblInformate.Text = "Proveedor no definido"
        Me.lblInformate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcheck
        '
        Me.lblcheck.AutoSize = True
        Me.lblcheck.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcheck.ForeColor = System.Drawing.Color.Maroon
        Me.lblcheck.Location = New System.Drawing.Point(426, 58)
        Me.lblcheck.Name = "lblcheck"
        Me.lblcheck.Size = New System.Drawing.Size(91, 17)
        Me.lblcheck.TabIndex = 117
        Me.lblcheck.Text = "Preparando..."
        '
        'ToolStrip3
        '
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlNuevo, Me.TlEditarComprobante, Me.TlAnular, Me.ToolStripSeparator1, Me.TlCancel, Me.TlAplicaRetenc, Me.ToolStripSeparator8, Me.ToolStripDropDownButton1, Me.TlPdf, Me.Tlemail, Me.ToolStripSeparator5, Me.ToolStripLabel3, Me.lblUtvalue})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(840, 39)
        Me.ToolStrip3.TabIndex = 6
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'TlNuevo
        '
        Me.TlNuevo.Image = My.Resources.Resources.page_white
        Me.TlNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlNuevo.Name = "TlNuevo"
        Me.TlNuevo.Size = New System.Drawing.Size(78, 36)
        Me.TlNuevo.Text = "Nuevo"
        Me.TlNuevo.ToolTipText = "Nuevo Comprobante de Retención"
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
        Me.TlAnular.Image = My.Resources.Resources.delete1
        Me.TlAnular.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlAnular.Name = "TlAnular"
        Me.TlAnular.Size = New System.Drawing.Size(36, 36)
        Me.TlAnular.ToolTipText = "Elimina un comprobante"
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
        Me.TlCancel.Text = "Cancelar"
        '
        'TlAplicaRetenc
        '
        Me.TlAplicaRetenc.Enabled = False
        Me.TlAplicaRetenc.Image = My.Resources.Resources.accept
        Me.TlAplicaRetenc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlAplicaRetenc.Name = "TlAplicaRetenc"
        Me.TlAplicaRetenc.Size = New System.Drawing.Size(136, 36)
        Me.TlAplicaRetenc.Text = "Aplicar Retención"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirComprobanteVinculadoToolStripMenuItem, Me.ImprimirCintaParaDocumentoToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.printer_empty
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(98, 36)
        Me.ToolStripDropDownButton1.Text = "Imprimir"
        '
        'ImprimirComprobanteVinculadoToolStripMenuItem
        '
        Me.ImprimirComprobanteVinculadoToolStripMenuItem.Name = "ImprimirComprobanteVinculadoToolStripMenuItem"
        Me.ImprimirComprobanteVinculadoToolStripMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.ImprimirComprobanteVinculadoToolStripMenuItem.Text = "Imprimir Comprobante"
        '
        'ImprimirCintaParaDocumentoToolStripMenuItem
        '
        Me.ImprimirCintaParaDocumentoToolStripMenuItem.Name = "ImprimirCintaParaDocumentoToolStripMenuItem"
        Me.ImprimirCintaParaDocumentoToolStripMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.ImprimirCintaParaDocumentoToolStripMenuItem.Text = "Imprimir Cinta detallada para Documento"
        '
        'TlPdf
        '
        Me.TlPdf.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlPdf.Image = My.Resources.Resources.pdficon
        Me.TlPdf.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlPdf.Name = "TlPdf"
        Me.TlPdf.Size = New System.Drawing.Size(36, 36)
        Me.TlPdf.ToolTipText = "Exportar en PDF"
        '
        'Tlemail
        '
        Me.Tlemail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tlemail.Image = My.Resources.Resources.email_attach
        Me.Tlemail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tlemail.Name = "Tlemail"
        Me.Tlemail.Size = New System.Drawing.Size(36, 36)
        Me.Tlemail.ToolTipText = "Enviar Directo al correo del Cliente"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(57, 36)
        Me.ToolStripLabel3.Text = "Valor U.T."
        '
        'lblUtvalue
        '
        Me.lblUtvalue.Name = "lblUtvalue"
        Me.lblUtvalue.Size = New System.Drawing.Size(57, 36)
        Me.lblUtvalue.Text = "Valor U.T."
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl2.Location = New System.Drawing.Point(3, 169)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(834, 221)
        Me.TabControl2.TabIndex = 114
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Pt1)
        Me.TabPage4.Controls.Add(Me.ToolStrip5)
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(826, 191)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Datos del Documento"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Pt1
        '
        Me.Pt1.AutoScroll = True
        Me.Pt1.ColumnCount = 7
        Me.Pt1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 135.0!))
        Me.Pt1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 142.0!))
        Me.Pt1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 164.0!))
        Me.Pt1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.Pt1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 79.0!))
        Me.Pt1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 114.0!))
        Me.Pt1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Pt1.Controls.Add(Me.lblexplicasustraendo, 2, 6)
        Me.Pt1.Controls.Add(Me.Label30, 0, 0)
        Me.Pt1.Controls.Add(Me.txtDateEmiteDoc, 1, 0)
        Me.Pt1.Controls.Add(Me.Label20, 0, 4)
        Me.Pt1.Controls.Add(Me.TxtTotalDocumento, 1, 4)
        Me.Pt1.Controls.Add(Me.Label32, 0, 1)
        Me.Pt1.Controls.Add(Me.txtnum, 1, 1)
        Me.Pt1.Controls.Add(Me.Label33, 2, 1)
        Me.Pt1.Controls.Add(Me.txtctrl, 3, 1)
        Me.Pt1.Controls.Add(Me.cmConceptpReten, 1, 3)
        Me.Pt1.Controls.Add(Me.Label34, 0, 3)
        Me.Pt1.Controls.Add(Me.Label44, 0, 2)
        Me.Pt1.Controls.Add(Me.Label38, 2, 4)
        Me.Pt1.Controls.Add(Me.txtb1, 3, 4)
        Me.Pt1.Controls.Add(Me.Label36, 0, 5)
        Me.Pt1.Controls.Add(Me.TxtPorcent, 1, 5)
        Me.Pt1.Controls.Add(Me.Label35, 2, 5)
        Me.Pt1.Controls.Add(Me.LBLSUSTRAENDO, 3, 5)
        Me.Pt1.Controls.Add(Me.Label7, 0, 6)
        Me.Pt1.Controls.Add(Me.lblaret1, 1, 6)
        Me.Pt1.Controls.Add(Me.Label37, 2, 2)
        Me.Pt1.Controls.Add(Me.lbltotaluni, 3, 2)
        Me.Pt1.Controls.Add(Me.lblRefDoc, 5, 0)
        Me.Pt1.Controls.Add(Me.txtExpediente, 1, 2)
        Me.Pt1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pt1.Enabled = False
        Me.Pt1.Location = New System.Drawing.Point(3, 42)
        Me.Pt1.Name = "Pt1"
        Me.Pt1.RowCount = 8
        Me.Pt1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.Pt1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.Pt1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.Pt1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.Pt1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.Pt1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.Pt1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.Pt1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.Pt1.Size = New System.Drawing.Size(820, 146)
        Me.Pt1.TabIndex = 112
        '
        'lblexplicasustraendo
        '
        Me.Pt1.SetColumnSpan(Me.lblexplicasustraendo, 3)
        Me.lblexplicasustraendo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblexplicasustraendo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblexplicasustraendo.ForeColor = System.Drawing.Color.Blue
        Me.lblexplicasustraendo.Location = New System.Drawing.Point(280, 168)
        Me.lblexplicasustraendo.Name = "lblexplicasustraendo"
        Me.lblexplicasustraendo.Size = New System.Drawing.Size(366, 28)
        Me.lblexplicasustraendo.TabIndex = 107
        Me.lblexplicasustraendo.Text = "% Porcentaje Aplicable "
        Me.lblexplicasustraendo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(3, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(129, 28)
        Me.Label30.TabIndex = 39
        Me.Label30.Text = "Fecha Documento"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDateEmiteDoc
        '
        Me.txtDateEmiteDoc.Enabled = False
        Me.txtDateEmiteDoc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateEmiteDoc.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDateEmiteDoc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtDateEmiteDoc.Location = New System.Drawing.Point(138, 3)
        Me.txtDateEmiteDoc.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.txtDateEmiteDoc.Name = "txtDateEmiteDoc"
        Me.txtDateEmiteDoc.Size = New System.Drawing.Size(136, 25)
        Me.txtDateEmiteDoc.TabIndex = 121
        '
        'Label20
        '
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(3, 112)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(129, 28)
        Me.Label20.TabIndex = 123
        Me.Label20.Text = "Total Documento"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtTotalDocumento
        '
        Me.TxtTotalDocumento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtTotalDocumento.Location = New System.Drawing.Point(138, 115)
        Me.TxtTotalDocumento.MaxLength = 15
        Me.TxtTotalDocumento.Name = "TxtTotalDocumento"
        Me.TxtTotalDocumento.Size = New System.Drawing.Size(136, 25)
        Me.TxtTotalDocumento.TabIndex = 124
        '
        'Label32
        '
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(3, 28)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(129, 28)
        Me.Label32.TabIndex = 41
        Me.Label32.Text = "Numero Documento"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtnum
        '
        Me.txtnum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnum.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnum.Location = New System.Drawing.Point(138, 31)
        Me.txtnum.MaxLength = 20
        Me.txtnum.Name = "txtnum"
        Me.txtnum.Size = New System.Drawing.Size(136, 25)
        Me.txtnum.TabIndex = 40
        '
        'Label33
        '
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(280, 28)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(158, 28)
        Me.Label33.TabIndex = 72
        Me.Label33.Text = "Numero de Control"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtctrl
        '
        Me.txtctrl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtctrl.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtctrl.Location = New System.Drawing.Point(444, 31)
        Me.txtctrl.MaxLength = 20
        Me.txtctrl.Name = "txtctrl"
        Me.txtctrl.Size = New System.Drawing.Size(123, 25)
        Me.txtctrl.TabIndex = 71
        '
        'cmConceptpReten
        '
        Me.Pt1.SetColumnSpan(Me.cmConceptpReten, 4)
        Me.cmConceptpReten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmConceptpReten.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmConceptpReten.FormattingEnabled = True
        Me.cmConceptpReten.Location = New System.Drawing.Point(138, 87)
        Me.cmConceptpReten.MaxLength = 30
        Me.cmConceptpReten.Name = "cmConceptpReten"
        Me.cmConceptpReten.Size = New System.Drawing.Size(508, 25)
        Me.cmConceptpReten.TabIndex = 105
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(3, 84)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(129, 28)
        Me.Label34.TabIndex = 71
        Me.Label34.Text = "Concepto"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label44.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(3, 56)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(129, 28)
        Me.Label44.TabIndex = 113
        Me.Label44.Text = "Numero Expediente"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Maroon
        Me.Label38.Location = New System.Drawing.Point(280, 112)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(158, 28)
        Me.Label38.TabIndex = 57
        Me.Label38.Text = "Base Imponible"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtb1
        '
        Me.txtb1.Location = New System.Drawing.Point(444, 115)
        Me.txtb1.MaxLength = 15
        Me.txtb1.Name = "txtb1"
        Me.txtb1.Size = New System.Drawing.Size(123, 25)
        Me.txtb1.TabIndex = 56
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Maroon
        Me.Label36.Location = New System.Drawing.Point(3, 140)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(129, 28)
        Me.Label36.TabIndex = 118
        Me.Label36.Text = "% a Retener"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPorcent
        '
        Me.TxtPorcent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtPorcent.Location = New System.Drawing.Point(138, 143)
        Me.TxtPorcent.MaxLength = 8
        Me.TxtPorcent.Name = "TxtPorcent"
        Me.TxtPorcent.Size = New System.Drawing.Size(136, 25)
        Me.TxtPorcent.TabIndex = 112
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(280, 140)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(158, 28)
        Me.Label35.TabIndex = 111
        Me.Label35.Text = "- Sustraendo:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBLSUSTRAENDO
        '
        Me.LBLSUSTRAENDO.AutoSize = True
        Me.LBLSUSTRAENDO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBLSUSTRAENDO.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLSUSTRAENDO.ForeColor = System.Drawing.Color.Maroon
        Me.LBLSUSTRAENDO.Location = New System.Drawing.Point(444, 140)
        Me.LBLSUSTRAENDO.Name = "LBLSUSTRAENDO"
        Me.LBLSUSTRAENDO.Size = New System.Drawing.Size(123, 28)
        Me.LBLSUSTRAENDO.TabIndex = 110
        Me.LBLSUSTRAENDO.Text = "0"
        Me.LBLSUSTRAENDO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(3, 168)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(129, 28)
        Me.Label7.TabIndex = 92
        Me.Label7.Text = "Total a Retener"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblaret1
        '
        Me.lblaret1.BackColor = System.Drawing.Color.Transparent
        Me.lblaret1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblaret1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblaret1.ForeColor = System.Drawing.Color.Black
        Me.lblaret1.Location = New System.Drawing.Point(138, 168)
        Me.lblaret1.Name = "lblaret1"
        Me.lblaret1.Size = New System.Drawing.Size(136, 28)
        Me.lblaret1.TabIndex = 101
        Me.lblaret1.Text = "0"
        Me.lblaret1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(280, 56)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(158, 28)
        Me.Label37.TabIndex = 108
        Me.Label37.Text = "Total en U.T."
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotaluni
        '
        Me.lbltotaluni.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotaluni.ForeColor = System.Drawing.Color.Black
        Me.lbltotaluni.Location = New System.Drawing.Point(444, 56)
        Me.lbltotaluni.Name = "lbltotaluni"
        Me.lbltotaluni.Size = New System.Drawing.Size(123, 28)
        Me.lbltotaluni.TabIndex = 109
        Me.lbltotaluni.Text = "0"
        Me.lbltotaluni.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRefDoc
        '
        Me.lblRefDoc.BackColor = System.Drawing.Color.Transparent
        Me.lblRefDoc.Font = New System.Drawing.Font("Segoe UI", 5.0!)
        Me.lblRefDoc.ForeColor = System.Drawing.Color.Navy
        Me.lblRefDoc.Location = New System.Drawing.Point(652, 0)
        Me.lblRefDoc.Name = "lblRefDoc"
        Me.lblRefDoc.Size = New System.Drawing.Size(20, 13)
        Me.lblRefDoc.TabIndex = 120
        Me.lblRefDoc.Text = "0"
        '
        'txtExpediente
        '
        Me.txtExpediente.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExpediente.Location = New System.Drawing.Point(138, 59)
        Me.txtExpediente.MaxLength = 20
        Me.txtExpediente.Name = "txtExpediente"
        Me.txtExpediente.Size = New System.Drawing.Size(136, 25)
        Me.txtExpediente.TabIndex = 125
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
        'TabPage5
        '
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel8)
        Me.TabPage5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage5.Location = New System.Drawing.Point(4, 26)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(826, 191)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "Comprobantes Vinculados"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 1
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.DbDocsVinc, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 2
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(820, 185)
        Me.TableLayoutPanel8.TabIndex = 115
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
        Me.DbDocsVinc.Size = New System.Drawing.Size(814, 138)
        Me.DbDocsVinc.TabIndex = 8
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblv6p, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblv6, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblv5p, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblv4p, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblv3p, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblv2p, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblv1p, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblv5, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblv4, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblv3, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblv2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblv1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 147)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(814, 35)
        Me.TableLayoutPanel2.TabIndex = 9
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
        'lblControlDig
        '
        Me.lblControlDig.AutoSize = True
        Me.lblControlDig.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblControlDig.ForeColor = System.Drawing.Color.Red
        Me.lblControlDig.Location = New System.Drawing.Point(57, 37)
        Me.lblControlDig.Name = "lblControlDig"
        Me.lblControlDig.Size = New System.Drawing.Size(14, 16)
        Me.lblControlDig.TabIndex = 126
        Me.lblControlDig.Text = "0"
        Me.lblControlDig.Visible = False
        '
        'lbltelef
        '
        Me.lbltelef.AutoSize = True
        Me.lbltelef.ForeColor = System.Drawing.Color.Maroon
        Me.lbltelef.Location = New System.Drawing.Point(6, 37)
        Me.lbltelef.Name = "lbltelef"
        Me.lbltelef.Size = New System.Drawing.Size(47, 17)
        Me.lbltelef.TabIndex = 128
        Me.lbltelef.Text = "correo"
        Me.lbltelef.Visible = False
        '
        'lblTipoReten
        '
        Me.lblTipoReten.AutoSize = True
        Me.lblTipoReten.Location = New System.Drawing.Point(10, 90)
        Me.lblTipoReten.Name = "lblTipoReten"
        Me.lblTipoReten.Size = New System.Drawing.Size(15, 17)
        Me.lblTipoReten.TabIndex = 127
        Me.lblTipoReten.Text = "0"
        Me.lblTipoReten.Visible = False
        '
        'lblResidentee
        '
        Me.lblResidentee.AutoSize = True
        Me.lblResidentee.Location = New System.Drawing.Point(48, 50)
        Me.lblResidentee.Name = "lblResidentee"
        Me.lblResidentee.Size = New System.Drawing.Size(15, 17)
        Me.lblResidentee.TabIndex = 126
        Me.lblResidentee.Text = "0"
        Me.lblResidentee.Visible = False
        '
        'lblmail
        '
        Me.lblmail.AutoSize = True
        Me.lblmail.ForeColor = System.Drawing.Color.Maroon
        Me.lblmail.Location = New System.Drawing.Point(37, 67)
        Me.lblmail.Name = "lblmail"
        Me.lblmail.Size = New System.Drawing.Size(47, 17)
        Me.lblmail.TabIndex = 93
        Me.lblmail.Text = "correo"
        Me.lblmail.Visible = False
        '
        'lblDirCliente
        '
        Me.lblDirCliente.AutoSize = True
        Me.lblDirCliente.ForeColor = System.Drawing.Color.Maroon
        Me.lblDirCliente.Location = New System.Drawing.Point(30, 18)
        Me.lblDirCliente.Name = "lblDirCliente"
        Me.lblDirCliente.Size = New System.Drawing.Size(47, 17)
        Me.lblDirCliente.TabIndex = 97
        Me.lblDirCliente.Text = "correo"
        Me.lblDirCliente.Visible = False
        '
        'lblIdProveedor
        '
        Me.lblIdProveedor.AutoSize = True
        Me.lblIdProveedor.ForeColor = System.Drawing.Color.Blue
        Me.lblIdProveedor.Location = New System.Drawing.Point(30, 90)
        Me.lblIdProveedor.Name = "lblIdProveedor"
        Me.lblIdProveedor.Size = New System.Drawing.Size(15, 17)
        Me.lblIdProveedor.TabIndex = 93
        Me.lblIdProveedor.Text = "0"
        Me.lblIdProveedor.Visible = False
        '
        'lbljur
        '
        Me.lbljur.AutoSize = True
        Me.lbljur.Location = New System.Drawing.Point(51, 89)
        Me.lbljur.Name = "lbljur"
        Me.lbljur.Size = New System.Drawing.Size(15, 17)
        Me.lbljur.TabIndex = 92
        Me.lbljur.Text = "0"
        Me.lbljur.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblResidentee)
        Me.GroupBox5.Controls.Add(Me.lblTipoReten)
        Me.GroupBox5.Controls.Add(Me.lbltelef)
        Me.GroupBox5.Controls.Add(Me.lblVinculoMain)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.lblperio1)
        Me.GroupBox5.Controls.Add(Me.lbljur)
        Me.GroupBox5.Controls.Add(Me.lblIdProveedor)
        Me.GroupBox5.Controls.Add(Me.lblDirCliente)
        Me.GroupBox5.Controls.Add(Me.lblmail)
        Me.GroupBox5.Controls.Add(Me.lblControlDig)
        Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox5.Location = New System.Drawing.Point(716, 25)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(115, 106)
        Me.GroupBox5.TabIndex = 112
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "ocultos"
        Me.GroupBox5.Visible = False
        '
        'lblVinculoMain
        '
        Me.lblVinculoMain.AutoSize = True
        Me.lblVinculoMain.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVinculoMain.ForeColor = System.Drawing.Color.Red
        Me.lblVinculoMain.Location = New System.Drawing.Point(11, 21)
        Me.lblVinculoMain.Name = "lblVinculoMain"
        Me.lblVinculoMain.Size = New System.Drawing.Size(14, 16)
        Me.lblVinculoMain.TabIndex = 119
        Me.lblVinculoMain.Text = "0"
        Me.lblVinculoMain.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Cyan
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(6, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 13)
        Me.Label8.TabIndex = 113
        Me.Label8.Visible = False
        '
        'lblperio1
        '
        Me.lblperio1.BackColor = System.Drawing.Color.Red
        Me.lblperio1.ForeColor = System.Drawing.Color.Navy
        Me.lblperio1.Location = New System.Drawing.Point(5, 77)
        Me.lblperio1.Name = "lblperio1"
        Me.lblperio1.Size = New System.Drawing.Size(20, 13)
        Me.lblperio1.TabIndex = 111
        Me.lblperio1.Visible = False
        '
        'RetencionesISLR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(854, 561)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "RetencionesISLR"
        Me.Text = "Retenciones de ISLR"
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
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.db2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.Pn1.ResumeLayout(False)
        Me.Pn1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.Pt1.ResumeLayout(False)
        Me.Pt1.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        CType(Me.DbDocsVinc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
