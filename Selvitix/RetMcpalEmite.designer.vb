Partial Class RetMcpalEmite
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RetMcpalEmite))
        Me.TlCancel = New System.Windows.Forms.ToolStripButton()
        Me.TlAplicaRetenc = New System.Windows.Forms.ToolStripButton()
        Me.txtDateEmiteComprobante = New System.Windows.Forms.DateTimePicker()
        Me.lblTotaRetiene = New System.Windows.Forms.Label()
        Me.lbltitaet = New System.Windows.Forms.Label()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlEditarComprobante = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ImprimirComprobanteActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirCintaParaDocumentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlNuevo = New System.Windows.Forms.ToolStripButton()
        Me.TlPdf = New System.Windows.Forms.ToolStripButton()
        Me.Tlemail = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtDateEmite = New System.Windows.Forms.DateTimePicker()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtnum = New System.Windows.Forms.TextBox()
        Me.txtctrl = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblNroComprobante = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlAnular = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtPorcent = New System.Windows.Forms.TextBox()
        Me.txtb1 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.tbGrid = New System.Windows.Forms.TableLayoutPanel()
        Me.lblClonTotalDoc = New System.Windows.Forms.Label()
        Me.lblClonSujeto = New System.Windows.Forms.Label()
        Me.lblInforma = New System.Windows.Forms.Label()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtDateEntrega = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtDirecction = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtNombre = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtrif = New System.Windows.Forms.TextBox()
        Me.TxtConcepto = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtTotalDoc = New System.Windows.Forms.TextBox()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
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
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btninicia = New System.Windows.Forms.ToolStripButton()
        Me.btnfinaliza = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlAplicar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlPrint1 = New System.Windows.Forms.ToolStripButton()
        Me.TlExport1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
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
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lbltitislrx = New System.Windows.Forms.Label()
        Me.datedesde2 = New System.Windows.Forms.DateTimePicker()
        Me.datedesde1 = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.db2f = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.mnusalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnucaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.AvanzaddosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblRefDoc = New System.Windows.Forms.Label()
        Me.lblVinculoMain = New System.Windows.Forms.Label()
        Me.lblmail = New System.Windows.Forms.Label()
        Me.lblIdProveedor = New System.Windows.Forms.Label()
        Me.lblControlDig = New System.Windows.Forms.Label()
        Me.ToolStrip3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.tbGrid.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.db2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.db2f, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TlCancel
        '
        Me.TlCancel.Enabled = False
        Me.TlCancel.Image = Global.Selvitix.My.Resources.Resources.diskcancel
        Me.TlCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlCancel.Name = "TlCancel"
        Me.TlCancel.Size = New System.Drawing.Size(89, 36)
        Me.TlCancel.Text = "Cancelar"
        '
        'TlAplicaRetenc
        '
        Me.TlAplicaRetenc.Enabled = False
        Me.TlAplicaRetenc.Image = Global.Selvitix.My.Resources.Resources.accept
        Me.TlAplicaRetenc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlAplicaRetenc.Name = "TlAplicaRetenc"
        Me.TlAplicaRetenc.Size = New System.Drawing.Size(136, 36)
        Me.TlAplicaRetenc.Text = "Aplicar Retención"
        '
        'txtDateEmiteComprobante
        '
        Me.txtDateEmiteComprobante.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateEmiteComprobante.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDateEmiteComprobante.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtDateEmiteComprobante.Location = New System.Drawing.Point(233, 354)
        Me.txtDateEmiteComprobante.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.txtDateEmiteComprobante.Name = "txtDateEmiteComprobante"
        Me.txtDateEmiteComprobante.Size = New System.Drawing.Size(132, 25)
        Me.txtDateEmiteComprobante.TabIndex = 109
        '
        'lblTotaRetiene
        '
        Me.lblTotaRetiene.BackColor = System.Drawing.Color.DimGray
        Me.lblTotaRetiene.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotaRetiene.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotaRetiene.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTotaRetiene.Location = New System.Drawing.Point(417, 0)
        Me.lblTotaRetiene.Name = "lblTotaRetiene"
        Me.lblTotaRetiene.Size = New System.Drawing.Size(408, 31)
        Me.lblTotaRetiene.TabIndex = 104
        Me.lblTotaRetiene.Text = "0"
        Me.lblTotaRetiene.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbltitaet
        '
        Me.lbltitaet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltitaet.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitaet.ForeColor = System.Drawing.Color.Navy
        Me.lbltitaet.Location = New System.Drawing.Point(3, 0)
        Me.lbltitaet.Name = "lbltitaet"
        Me.lbltitaet.Size = New System.Drawing.Size(408, 31)
        Me.lbltitaet.TabIndex = 103
        Me.lbltitaet.Text = "Total a Retener Bs."
        Me.lbltitaet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'TlEditarComprobante
        '
        Me.TlEditarComprobante.Enabled = False
        Me.TlEditarComprobante.Image = Global.Selvitix.My.Resources.Resources.style_edit
        Me.TlEditarComprobante.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlEditarComprobante.Name = "TlEditarComprobante"
        Me.TlEditarComprobante.Size = New System.Drawing.Size(94, 36)
        Me.TlEditarComprobante.Text = "Modificar"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirComprobanteActualToolStripMenuItem, Me.ImprimirCintaParaDocumentoToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = Global.Selvitix.My.Resources.Resources.printer_empty
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(98, 36)
        Me.ToolStripDropDownButton1.Text = "Imprimir"
        '
        'ImprimirComprobanteActualToolStripMenuItem
        '
        Me.ImprimirComprobanteActualToolStripMenuItem.Name = "ImprimirComprobanteActualToolStripMenuItem"
        Me.ImprimirComprobanteActualToolStripMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.ImprimirComprobanteActualToolStripMenuItem.Text = "Imprimir Comprobante Actual"
        '
        'ImprimirCintaParaDocumentoToolStripMenuItem
        '
        Me.ImprimirCintaParaDocumentoToolStripMenuItem.Name = "ImprimirCintaParaDocumentoToolStripMenuItem"
        Me.ImprimirCintaParaDocumentoToolStripMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.ImprimirCintaParaDocumentoToolStripMenuItem.Text = "Imprimir Cinta detallada para Documento"
        '
        'TlNuevo
        '
        Me.TlNuevo.Image = Global.Selvitix.My.Resources.Resources.page_white
        Me.TlNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlNuevo.Name = "TlNuevo"
        Me.TlNuevo.Size = New System.Drawing.Size(78, 36)
        Me.TlNuevo.Text = "Nuevo"
        Me.TlNuevo.ToolTipText = "Nuevo Comprobante de Retención"
        '
        'TlPdf
        '
        Me.TlPdf.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlPdf.Image = Global.Selvitix.My.Resources.Resources.pdficon
        Me.TlPdf.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlPdf.Name = "TlPdf"
        Me.TlPdf.Size = New System.Drawing.Size(36, 36)
        Me.TlPdf.ToolTipText = "Exportar en PDF"
        '
        'Tlemail
        '
        Me.Tlemail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tlemail.Image = Global.Selvitix.My.Resources.Resources.email_attach
        Me.Tlemail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tlemail.Name = "Tlemail"
        Me.Tlemail.Size = New System.Drawing.Size(36, 36)
        Me.Tlemail.ToolTipText = "Enviar Directo al correo del Proveedor"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(3, 135)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(187, 27)
        Me.Label30.TabIndex = 39
        Me.Label30.Text = "Fecha Documento"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDateEmite
        '
        Me.txtDateEmite.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateEmite.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDateEmite.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtDateEmite.Location = New System.Drawing.Point(233, 138)
        Me.txtDateEmite.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.txtDateEmite.Name = "txtDateEmite"
        Me.txtDateEmite.Size = New System.Drawing.Size(132, 25)
        Me.txtDateEmite.TabIndex = 38
        '
        'Label32
        '
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(3, 162)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(187, 27)
        Me.Label32.TabIndex = 41
        Me.Label32.Text = "Numero Documento"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtnum
        '
        Me.txtnum.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnum.Location = New System.Drawing.Point(233, 165)
        Me.txtnum.MaxLength = 20
        Me.txtnum.Name = "txtnum"
        Me.txtnum.Size = New System.Drawing.Size(132, 25)
        Me.txtnum.TabIndex = 40
        '
        'txtctrl
        '
        Me.txtctrl.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtctrl.Location = New System.Drawing.Point(233, 192)
        Me.txtctrl.MaxLength = 20
        Me.txtctrl.Name = "txtctrl"
        Me.txtctrl.Size = New System.Drawing.Size(132, 25)
        Me.txtctrl.TabIndex = 71
        '
        'Label33
        '
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(3, 189)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(187, 27)
        Me.Label33.TabIndex = 72
        Me.Label33.Text = "Numero Control"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip3
        '
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.lblNroComprobante, Me.ToolStripSeparator8, Me.TlNuevo, Me.ToolStripSeparator1, Me.TlEditarComprobante, Me.TlAnular, Me.ToolStripSeparator11, Me.TlCancel, Me.TlAplicaRetenc, Me.ToolStripSeparator5, Me.ToolStripDropDownButton1, Me.TlPdf, Me.Tlemail})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(834, 39)
        Me.ToolStrip3.TabIndex = 6
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(107, 36)
        Me.ToolStripLabel1.Text = "Nro. Comprobante"
        '
        'lblNroComprobante
        '
        Me.lblNroComprobante.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblNroComprobante.Name = "lblNroComprobante"
        Me.lblNroComprobante.Size = New System.Drawing.Size(19, 36)
        Me.lblNroComprobante.Text = "0"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'TlAnular
        '
        Me.TlAnular.Enabled = False
        Me.TlAnular.Image = Global.Selvitix.My.Resources.Resources.delete1
        Me.TlAnular.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlAnular.Name = "TlAnular"
        Me.TlAnular.Size = New System.Drawing.Size(78, 36)
        Me.TlAnular.Text = "Anular"
        Me.TlAnular.ToolTipText = "Anular Comprobante"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 39)
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(3, 54)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(187, 27)
        Me.Label40.TabIndex = 34
        Me.Label40.Text = "Razón Social "
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.HeaderText = "Sub Total"
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.ReadOnly = True
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.HeaderText = "Impuesto"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.ReadOnly = True
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.HeaderText = "Tipo"
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.ReadOnly = True
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.HeaderText = "Garantia"
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.ReadOnly = True
        '
        'txtPorcent
        '
        Me.txtPorcent.Location = New System.Drawing.Point(233, 300)
        Me.txtPorcent.MaxLength = 8
        Me.txtPorcent.Name = "txtPorcent"
        Me.txtPorcent.Size = New System.Drawing.Size(73, 25)
        Me.txtPorcent.TabIndex = 112
        '
        'txtb1
        '
        Me.txtb1.Location = New System.Drawing.Point(233, 273)
        Me.txtb1.MaxLength = 15
        Me.txtb1.Name = "txtb1"
        Me.txtb1.Size = New System.Drawing.Size(132, 25)
        Me.txtb1.TabIndex = 56
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label36.Location = New System.Drawing.Point(3, 297)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(187, 27)
        Me.Label36.TabIndex = 107
        Me.Label36.Text = "% Porcentaje Aplicable "
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(3, 216)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(187, 27)
        Me.Label38.TabIndex = 57
        Me.Label38.Text = "Total Documento"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.HeaderText = "Departamento"
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.ReadOnly = True
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.HeaderText = "Otros"
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.ReadOnly = True
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.HeaderText = "Seriales"
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.ReadOnly = True
        '
        'DataGridViewCheckBoxColumn3
        '
        Me.DataGridViewCheckBoxColumn3.HeaderText = "Obligar"
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        Me.DataGridViewCheckBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn41
        '
        Me.DataGridViewTextBoxColumn41.HeaderText = "CCE"
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        Me.DataGridViewTextBoxColumn41.ReadOnly = True
        '
        'DataGridViewTextBoxColumn42
        '
        Me.DataGridViewTextBoxColumn42.HeaderText = "Empty"
        Me.DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        Me.DataGridViewTextBoxColumn42.ReadOnly = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(840, 472)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Comprobante de Retención"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tbGrid, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 390.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(834, 466)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblTotaRetiene, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbltitaet, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 432)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(828, 31)
        Me.TableLayoutPanel2.TabIndex = 11
        '
        'tbGrid
        '
        Me.tbGrid.ColumnCount = 4
        Me.tbGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 193.0!))
        Me.tbGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.tbGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 459.0!))
        Me.tbGrid.Controls.Add(Me.lblClonTotalDoc, 3, 8)
        Me.tbGrid.Controls.Add(Me.lblClonSujeto, 3, 10)
        Me.tbGrid.Controls.Add(Me.lblInforma, 3, 11)
        Me.tbGrid.Controls.Add(Me.TableLayoutPanel8, 3, 13)
        Me.tbGrid.Controls.Add(Me.Label7, 0, 13)
        Me.tbGrid.Controls.Add(Me.txtDateEmiteComprobante, 2, 13)
        Me.tbGrid.Controls.Add(Me.Label42, 0, 9)
        Me.tbGrid.Controls.Add(Me.Label35, 0, 4)
        Me.tbGrid.Controls.Add(Me.Label34, 0, 0)
        Me.tbGrid.Controls.Add(Me.Label30, 0, 5)
        Me.tbGrid.Controls.Add(Me.txtDirecction, 2, 3)
        Me.tbGrid.Controls.Add(Me.Label6, 0, 3)
        Me.tbGrid.Controls.Add(Me.txtDateEmite, 2, 5)
        Me.tbGrid.Controls.Add(Me.TxtNombre, 2, 2)
        Me.tbGrid.Controls.Add(Me.txtctrl, 2, 7)
        Me.tbGrid.Controls.Add(Me.txtnum, 2, 6)
        Me.tbGrid.Controls.Add(Me.Label33, 0, 7)
        Me.tbGrid.Controls.Add(Me.Label32, 0, 6)
        Me.tbGrid.Controls.Add(Me.Label40, 0, 2)
        Me.tbGrid.Controls.Add(Me.Label39, 0, 1)
        Me.tbGrid.Controls.Add(Me.Button1, 1, 1)
        Me.tbGrid.Controls.Add(Me.txtrif, 2, 1)
        Me.tbGrid.Controls.Add(Me.TxtConcepto, 2, 12)
        Me.tbGrid.Controls.Add(Me.Label41, 0, 12)
        Me.tbGrid.Controls.Add(Me.txtPorcent, 2, 11)
        Me.tbGrid.Controls.Add(Me.Label36, 0, 11)
        Me.tbGrid.Controls.Add(Me.txtb1, 2, 10)
        Me.tbGrid.Controls.Add(Me.Label37, 0, 10)
        Me.tbGrid.Controls.Add(Me.txtTotalDoc, 2, 8)
        Me.tbGrid.Controls.Add(Me.Label38, 0, 8)
        Me.tbGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbGrid.Enabled = False
        Me.tbGrid.Location = New System.Drawing.Point(3, 42)
        Me.tbGrid.Name = "tbGrid"
        Me.tbGrid.RowCount = 14
        Me.tbGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.tbGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.tbGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.tbGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.tbGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.tbGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.tbGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.tbGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.tbGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.tbGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.tbGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.tbGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.tbGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.tbGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.tbGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tbGrid.Size = New System.Drawing.Size(828, 384)
        Me.tbGrid.TabIndex = 9
        '
        'lblClonTotalDoc
        '
        Me.lblClonTotalDoc.AutoSize = True
        Me.lblClonTotalDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblClonTotalDoc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClonTotalDoc.ForeColor = System.Drawing.Color.Maroon
        Me.lblClonTotalDoc.Location = New System.Drawing.Point(372, 216)
        Me.lblClonTotalDoc.Name = "lblClonTotalDoc"
        Me.lblClonTotalDoc.Size = New System.Drawing.Size(453, 27)
        Me.lblClonTotalDoc.TabIndex = 97
        Me.lblClonTotalDoc.Text = "correo"
        '
        'lblClonSujeto
        '
        Me.lblClonSujeto.AutoSize = True
        Me.lblClonSujeto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblClonSujeto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClonSujeto.ForeColor = System.Drawing.Color.Maroon
        Me.lblClonSujeto.Location = New System.Drawing.Point(372, 270)
        Me.lblClonSujeto.Name = "lblClonSujeto"
        Me.lblClonSujeto.Size = New System.Drawing.Size(453, 27)
        Me.lblClonSujeto.TabIndex = 96
        Me.lblClonSujeto.Text = "correo"
        '
        'lblInforma
        '
        Me.lblInforma.AutoSize = True
        Me.lblInforma.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInforma.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblInforma.ForeColor = System.Drawing.Color.Maroon
        Me.lblInforma.Location = New System.Drawing.Point(372, 297)
        Me.lblInforma.Name = "lblInforma"
        Me.lblInforma.Size = New System.Drawing.Size(453, 27)
        Me.lblInforma.TabIndex = 126
        Me.lblInforma.Text = "Nueva retención"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.txtDateEntrega, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(372, 354)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(453, 27)
        Me.TableLayoutPanel8.TabIndex = 50
        '
        'txtDateEntrega
        '
        Me.txtDateEntrega.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateEntrega.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDateEntrega.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtDateEntrega.Location = New System.Drawing.Point(229, 3)
        Me.txtDateEntrega.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.txtDateEntrega.Name = "txtDateEntrega"
        Me.txtDateEntrega.Size = New System.Drawing.Size(132, 25)
        Me.txtDateEntrega.TabIndex = 126
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(220, 31)
        Me.Label5.TabIndex = 125
        Me.Label5.Text = "Fecha de Entrega"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(3, 351)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(187, 33)
        Me.Label7.TabIndex = 124
        Me.Label7.Text = "Fecha de Retención"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.tbGrid.SetColumnSpan(Me.Label42, 3)
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Navy
        Me.Label42.Location = New System.Drawing.Point(3, 243)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(176, 21)
        Me.Label42.TabIndex = 127
        Me.Label42.Text = "Datos de la Retención"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.tbGrid.SetColumnSpan(Me.Label35, 3)
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Navy
        Me.Label35.Location = New System.Drawing.Point(3, 108)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(176, 21)
        Me.Label35.TabIndex = 126
        Me.Label35.Text = "Datos del Documento"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.tbGrid.SetColumnSpan(Me.Label34, 3)
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Navy
        Me.Label34.Location = New System.Drawing.Point(3, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(204, 21)
        Me.Label34.TabIndex = 125
        Me.Label34.Text = "Datos del Sujeto retenido"
        '
        'txtDirecction
        '
        Me.txtDirecction.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbGrid.SetColumnSpan(Me.txtDirecction, 2)
        Me.txtDirecction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDirecction.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtDirecction.Location = New System.Drawing.Point(233, 84)
        Me.txtDirecction.MaxLength = 100
        Me.txtDirecction.Name = "txtDirecction"
        Me.txtDirecction.ReadOnly = True
        Me.txtDirecction.Size = New System.Drawing.Size(592, 25)
        Me.txtDirecction.TabIndex = 122
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(3, 81)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(187, 27)
        Me.Label6.TabIndex = 121
        Me.Label6.Text = "Dirección Fiscal"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNombre
        '
        Me.TxtNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbGrid.SetColumnSpan(Me.TxtNombre, 2)
        Me.TxtNombre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtNombre.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TxtNombre.Location = New System.Drawing.Point(233, 57)
        Me.TxtNombre.MaxLength = 100
        Me.TxtNombre.Name = "TxtNombre"
        Me.TxtNombre.ReadOnly = True
        Me.TxtNombre.Size = New System.Drawing.Size(592, 25)
        Me.TxtNombre.TabIndex = 120
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(3, 27)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(187, 27)
        Me.Label39.TabIndex = 36
        Me.Label39.Text = "Rif Contribuyente"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(196, 30)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(31, 21)
        Me.Button1.TabIndex = 119
        Me.Button1.Text = "..."
        Me.ToolTip1.SetToolTip(Me.Button1, "Seleecionar desde listado")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtrif
        '
        Me.txtrif.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtrif.ForeColor = System.Drawing.Color.Black
        Me.txtrif.Location = New System.Drawing.Point(233, 30)
        Me.txtrif.MaxLength = 10
        Me.txtrif.Name = "txtrif"
        Me.txtrif.Size = New System.Drawing.Size(133, 25)
        Me.txtrif.TabIndex = 102
        '
        'TxtConcepto
        '
        Me.TxtConcepto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbGrid.SetColumnSpan(Me.TxtConcepto, 2)
        Me.TxtConcepto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtConcepto.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TxtConcepto.Location = New System.Drawing.Point(233, 327)
        Me.TxtConcepto.MaxLength = 30
        Me.TxtConcepto.Name = "TxtConcepto"
        Me.TxtConcepto.ReadOnly = True
        Me.TxtConcepto.Size = New System.Drawing.Size(592, 25)
        Me.TxtConcepto.TabIndex = 124
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(3, 324)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(187, 27)
        Me.Label41.TabIndex = 123
        Me.Label41.Text = "Concepto de la Retención"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(3, 270)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(187, 27)
        Me.Label37.TabIndex = 118
        Me.Label37.Text = "Monto Sujeto a Retención"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotalDoc
        '
        Me.txtTotalDoc.Location = New System.Drawing.Point(233, 219)
        Me.txtTotalDoc.MaxLength = 15
        Me.txtTotalDoc.Name = "txtTotalDoc"
        Me.txtTotalDoc.Size = New System.Drawing.Size(132, 25)
        Me.txtTotalDoc.TabIndex = 112
        '
        'DataGridViewTextBoxColumn40
        '
        Me.DataGridViewTextBoxColumn40.HeaderText = "Costo"
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.ReadOnly = True
        Me.DataGridViewTextBoxColumn40.Visible = False
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.HeaderText = "Precio"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.ReadOnly = True
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.HeaderText = "Detalle"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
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
        Me.Label4.Location = New System.Drawing.Point(210, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 17)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Total Retenido Bs."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(417, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(160, 17)
        Me.Label9.TabIndex = 40
        Me.Label9.Text = "Total de documentos Bs."
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(624, 0)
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
        Me.Label11.Location = New System.Drawing.Point(210, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(14, 16)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "0"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(417, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(14, 16)
        Me.Label16.TabIndex = 44
        Me.Label16.Text = "0"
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
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 413)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(828, 50)
        Me.TableLayoutPanel5.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(624, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(14, 16)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = "0"
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = Global.Selvitix.My.Resources.Resources.style_edit
        Me.PictureBox1.Location = New System.Drawing.Point(333, 35)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(23, 18)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 47
        Me.PictureBox1.TabStop = False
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
        Me.Panel1.Size = New System.Drawing.Size(828, 63)
        Me.Panel1.TabIndex = 0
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
        Me.Label28.Size = New System.Drawing.Size(350, 20)
        Me.Label28.TabIndex = 46
        Me.Label28.Text = "Seleción del  Periodo de Retenciones Municipales"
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
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(834, 466)
        Me.TableLayoutPanel7.TabIndex = 2
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btninicia, Me.btnfinaliza, Me.ToolStripSeparator2, Me.TlAplicar, Me.ToolStripSeparator4, Me.tlPrint1, Me.TlExport1, Me.ToolStripSeparator6})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(834, 39)
        Me.ToolStrip2.TabIndex = 11
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'btninicia
        '
        Me.btninicia.Image = Global.Selvitix.My.Resources.Resources.control_play_blue
        Me.btninicia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btninicia.Name = "btninicia"
        Me.btninicia.Size = New System.Drawing.Size(122, 36)
        Me.btninicia.Text = "Nuevo Periodo"
        Me.btninicia.ToolTipText = "Nuevo Periodo de Retenciones"
        '
        'btnfinaliza
        '
        Me.btnfinaliza.Image = Global.Selvitix.My.Resources.Resources.control_stop_blue
        Me.btnfinaliza.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnfinaliza.Name = "btnfinaliza"
        Me.btnfinaliza.Size = New System.Drawing.Size(130, 36)
        Me.btnfinaliza.Text = "Finalizar Periodo"
        Me.btnfinaliza.ToolTipText = "Finalizar Periodo"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'TlAplicar
        '
        Me.TlAplicar.Enabled = False
        Me.TlAplicar.Image = Global.Selvitix.My.Resources.Resources.accept
        Me.TlAplicar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlAplicar.Name = "TlAplicar"
        Me.TlAplicar.Size = New System.Drawing.Size(124, 36)
        Me.TlAplicar.Text = "Aplicar Periodo"
        Me.TlAplicar.ToolTipText = "Formaliza el Nuevo periodo de impuestos"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'tlPrint1
        '
        Me.tlPrint1.Image = Global.Selvitix.My.Resources.Resources.printer_empty
        Me.tlPrint1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlPrint1.Name = "tlPrint1"
        Me.tlPrint1.Size = New System.Drawing.Size(89, 36)
        Me.tlPrint1.Text = "Imprimir"
        Me.tlPrint1.ToolTipText = "Imprimir Listado"
        '
        'TlExport1
        '
        Me.TlExport1.Image = Global.Selvitix.My.Resources.Resources.arrow_switch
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
        Me.db1.Size = New System.Drawing.Size(828, 296)
        Me.db1.TabIndex = 7
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel7)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(840, 472)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Periodo Actual"
        Me.TabPage1.UseVisualStyleBackColor = True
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
        Me.TabControl1.Size = New System.Drawing.Size(848, 502)
        Me.TabControl1.TabIndex = 48
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(840, 472)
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
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(834, 466)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 4
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label19, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label20, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label21, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label22, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label23, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label24, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label25, 3, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label26, 2, 1)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 415)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(828, 48)
        Me.TableLayoutPanel6.TabIndex = 10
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
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(3, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(156, 17)
        Me.Label20.TabIndex = 38
        Me.Label20.Text = "Comprobantes emitidos"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(210, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 17)
        Me.Label21.TabIndex = 39
        Me.Label21.Text = "Total Retenido Bs."
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(417, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(160, 17)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = "Total de documentos Bs."
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(624, 0)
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
        Me.Label24.Location = New System.Drawing.Point(210, 20)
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
        Me.Label25.Location = New System.Drawing.Point(624, 20)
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
        Me.Label26.Location = New System.Drawing.Point(417, 20)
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
        Me.db2.Size = New System.Drawing.Size(828, 327)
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
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(828, 73)
        Me.TableLayoutPanel4.TabIndex = 11
        '
        'ToolStrip4
        '
        Me.ToolStrip4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlConsultarHist, Me.ToolStripSeparator12, Me.TlPrint2, Me.TlExport2, Me.ToolStripSeparator9})
        Me.ToolStrip4.Location = New System.Drawing.Point(428, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(400, 73)
        Me.ToolStrip4.TabIndex = 12
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'TlConsultarHist
        '
        Me.TlConsultarHist.Image = Global.Selvitix.My.Resources.Resources.application_form_magnify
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
        Me.TlPrint2.Image = Global.Selvitix.My.Resources.Resources.printer_empty
        Me.TlPrint2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlPrint2.Name = "TlPrint2"
        Me.TlPrint2.Size = New System.Drawing.Size(89, 70)
        Me.TlPrint2.Text = "Imprimir"
        Me.TlPrint2.ToolTipText = "Imprimir Listado"
        '
        'TlExport2
        '
        Me.TlExport2.Image = Global.Selvitix.My.Resources.Resources.arrow_switch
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
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lbltitislrx)
        Me.Panel3.Controls.Add(Me.datedesde2)
        Me.Panel3.Controls.Add(Me.datedesde1)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Controls.Add(Me.db2f)
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(397, 67)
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
        'db2f
        '
        Me.db2f.AllowUserToAddRows = False
        Me.db2f.AllowUserToDeleteRows = False
        Me.db2f.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.db2f.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db2f.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30, Me.DataGridViewTextBoxColumn31, Me.DataGridViewTextBoxColumn32, Me.DataGridViewTextBoxColumn33, Me.DataGridViewTextBoxColumn34, Me.DataGridViewTextBoxColumn35, Me.DataGridViewTextBoxColumn36, Me.DataGridViewTextBoxColumn37, Me.DataGridViewTextBoxColumn38, Me.DataGridViewTextBoxColumn39, Me.DataGridViewTextBoxColumn40, Me.DataGridViewCheckBoxColumn3, Me.DataGridViewTextBoxColumn41, Me.DataGridViewTextBoxColumn42})
        Me.db2f.Location = New System.Drawing.Point(269, -3)
        Me.db2f.Name = "db2f"
        Me.db2f.ReadOnly = True
        Me.db2f.Size = New System.Drawing.Size(17, 30)
        Me.db2f.TabIndex = 50
        Me.db2f.Visible = False
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.HeaderText = "Codigo"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me.ToolStripLabel2, Me.ToolStripSeparator10, Me.ToolStripButton6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(848, 39)
        Me.ToolStrip1.TabIndex = 47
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
        Me.ToolStripLabel2.Size = New System.Drawing.Size(339, 36)
        Me.ToolStripLabel2.Text = "Comprobantes de Retenciones Municipales"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = Global.Selvitix.My.Resources.Resources.door_out
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton6.ToolTipText = "Salir"
        '
        'mnusalir
        '
        Me.mnusalir.Name = "mnusalir"
        Me.mnusalir.Size = New System.Drawing.Size(131, 22)
        Me.mnusalir.Text = "&Salir"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucaja})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(848, 24)
        Me.MainMenu1.TabIndex = 46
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
        Me.CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem.Text = "Corregir Errores en la Fecha del Periodo"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(128, 6)
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblControlDig)
        Me.Panel2.Controls.Add(Me.lblRefDoc)
        Me.Panel2.Controls.Add(Me.lblVinculoMain)
        Me.Panel2.Controls.Add(Me.lblmail)
        Me.Panel2.Controls.Add(Me.lblIdProveedor)
        Me.Panel2.Location = New System.Drawing.Point(630, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(106, 57)
        Me.Panel2.TabIndex = 49
        Me.Panel2.Visible = False
        '
        'lblRefDoc
        '
        Me.lblRefDoc.BackColor = System.Drawing.Color.Transparent
        Me.lblRefDoc.Font = New System.Drawing.Font("Segoe UI", 5.0!)
        Me.lblRefDoc.ForeColor = System.Drawing.Color.Navy
        Me.lblRefDoc.Location = New System.Drawing.Point(16, 31)
        Me.lblRefDoc.Name = "lblRefDoc"
        Me.lblRefDoc.Size = New System.Drawing.Size(20, 13)
        Me.lblRefDoc.TabIndex = 207
        Me.lblRefDoc.Text = "0"
        '
        'lblVinculoMain
        '
        Me.lblVinculoMain.AutoSize = True
        Me.lblVinculoMain.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVinculoMain.ForeColor = System.Drawing.Color.Red
        Me.lblVinculoMain.Location = New System.Drawing.Point(65, 3)
        Me.lblVinculoMain.Name = "lblVinculoMain"
        Me.lblVinculoMain.Size = New System.Drawing.Size(14, 16)
        Me.lblVinculoMain.TabIndex = 119
        Me.lblVinculoMain.Text = "0"
        Me.lblVinculoMain.Visible = False
        '
        'lblmail
        '
        Me.lblmail.AutoSize = True
        Me.lblmail.ForeColor = System.Drawing.Color.Maroon
        Me.lblmail.Location = New System.Drawing.Point(22, 3)
        Me.lblmail.Name = "lblmail"
        Me.lblmail.Size = New System.Drawing.Size(37, 13)
        Me.lblmail.TabIndex = 95
        Me.lblmail.Text = "correo"
        Me.lblmail.Visible = False
        '
        'lblIdProveedor
        '
        Me.lblIdProveedor.AutoSize = True
        Me.lblIdProveedor.ForeColor = System.Drawing.Color.Blue
        Me.lblIdProveedor.Location = New System.Drawing.Point(3, 3)
        Me.lblIdProveedor.Name = "lblIdProveedor"
        Me.lblIdProveedor.Size = New System.Drawing.Size(13, 13)
        Me.lblIdProveedor.TabIndex = 94
        Me.lblIdProveedor.Text = "0"
        Me.lblIdProveedor.Visible = False
        '
        'lblControlDig
        '
        Me.lblControlDig.AutoSize = True
        Me.lblControlDig.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblControlDig.ForeColor = System.Drawing.Color.Red
        Me.lblControlDig.Location = New System.Drawing.Point(46, 20)
        Me.lblControlDig.Name = "lblControlDig"
        Me.lblControlDig.Size = New System.Drawing.Size(14, 16)
        Me.lblControlDig.TabIndex = 208
        Me.lblControlDig.Text = "0"
        Me.lblControlDig.Visible = False
        '
        'RetMcpalEmite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(848, 565)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "RetMcpalEmite"
        Me.Text = "Retenciones de Impuestos Municipales"
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.tbGrid.ResumeLayout(False)
        Me.tbGrid.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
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
        CType(Me.db2f, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
