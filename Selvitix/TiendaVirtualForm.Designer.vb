Partial Class TiendaVirtualForm
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TiendaVirtualForm))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlexit = New System.Windows.Forms.ToolStripButton()
        Me.pb1 = New System.Windows.Forms.ProgressBar()
        Me.g11 = New System.Windows.Forms.TabControl()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LinkCustomers = New System.Windows.Forms.LinkLabel()
        Me.PictCustomers = New System.Windows.Forms.PictureBox()
        Me.LblStatusClientes = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.pict4 = New System.Windows.Forms.PictureBox()
        Me.lblstatusdeparta = New System.Windows.Forms.Label()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.pict2 = New System.Windows.Forms.PictureBox()
        Me.lblstatusprod = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.pict3 = New System.Windows.Forms.PictureBox()
        Me.lblstatuspedidos = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.pbmain = New System.Windows.Forms.PictureBox()
        Me.lblstatusweb = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.pict1 = New System.Windows.Forms.PictureBox()
        Me.lblstatusparametros = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label154 = New System.Windows.Forms.Label()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtweb1 = New System.Windows.Forms.TextBox()
        Me.txtuser1 = New System.Windows.Forms.TextBox()
        Me.txtdatabase1 = New System.Windows.Forms.TextBox()
        Me.txtpass1 = New System.Windows.Forms.TextBox()
        Me.txtport1 = New System.Windows.Forms.TextBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.TabControl4 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.pnparametros = New System.Windows.Forms.Panel()
        Me.LblSql6 = New System.Windows.Forms.Label()
        Me.lblsql5 = New System.Windows.Forms.Label()
        Me.cmbmonedainweb = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblsql4 = New System.Windows.Forms.Label()
        Me.lblsql3 = New System.Windows.Forms.Label()
        Me.lblsql2 = New System.Windows.Forms.Label()
        Me.lblsql1 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtp0 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblp5 = New System.Windows.Forms.Label()
        Me.lblp4 = New System.Windows.Forms.Label()
        Me.lblp3 = New System.Windows.Forms.Label()
        Me.lblp2 = New System.Windows.Forms.Label()
        Me.lblp1 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtp1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtp2 = New System.Windows.Forms.TextBox()
        Me.txtp5 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtp3 = New System.Windows.Forms.TextBox()
        Me.txtp4 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.pnproductos = New System.Windows.Forms.Panel()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Txtprecio4 = New System.Windows.Forms.TextBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Txtprecio3 = New System.Windows.Forms.TextBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Txtprecio2 = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.txtextras = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.txtmarca = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.txtclasifica = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.txtsubdepart = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtgarantia = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtref = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtum = New System.Windows.Forms.TextBox()
        Me.cmbtipodeprecio = New System.Windows.Forms.ComboBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtobserva = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txti0 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txttax = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtcode = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtdescribe = New System.Windows.Forms.TextBox()
        Me.txtexistencia = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtdepartamento = New System.Windows.Forms.TextBox()
        Me.Txtprecio1 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.txtd0 = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txtd1 = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtd2 = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage14 = New System.Windows.Forms.TabPage()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.TxtVendedorPedido = New System.Windows.Forms.TextBox()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxtEmailPedido = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.TxtPhonePedido = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.TxtDirePedido = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TxtclientePedido = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.TxtidentificaclientePedido = New System.Windows.Forms.TextBox()
        Me.TxtTablaPedidos = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Txtidepedido = New System.Windows.Forms.TextBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.txte0 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txteprecio = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtecode = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtecantidad = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtepedido = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.TxtEmalCustomer = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.TxtPhoneCustomer = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.TxtDireccCustomer = New System.Windows.Forms.TextBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.TxtNombreCustomer = New System.Windows.Forms.TextBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.TxtRifCustomer = New System.Windows.Forms.TextBox()
        Me.TxtCustomer = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.TxtIdCustomer = New System.Windows.Forms.TextBox()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.txtsqlcosas = New System.Windows.Forms.TextBox()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tlexample = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlreplicar = New System.Windows.Forms.ToolStripButton()
        Me.tlkillall = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tlmodif = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlcancel = New System.Windows.Forms.ToolStripButton()
        Me.tlsave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlconect = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        Me.g11.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        CType(Me.PictCustomers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pict4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pict2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pict3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbmain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pict1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage13.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage12.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabControl4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.pnparametros.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.pnproductos.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator11, Me.ToolStripSeparator5, Me.ToolStripSeparator2, Me.tlexit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(734, 39)
        Me.ToolStrip1.TabIndex = 51
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'tlexit
        '
        Me.tlexit.Image = My.Resources.Resources.door_out
        Me.tlexit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlexit.Name = "tlexit"
        Me.tlexit.Size = New System.Drawing.Size(65, 36)
        Me.tlexit.Text = "Salir"
        Me.tlexit.ToolTipText = "Salir sin Guardar los cambios"
        '
        'pb1
        '
        Me.pb1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pb1.Location = New System.Drawing.Point(0, 544)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(734, 17)
        Me.pb1.TabIndex = 318
        '
        'g11
        '
        Me.g11.Controls.Add(Me.TabPage11)
        Me.g11.Controls.Add(Me.TabPage13)
        Me.g11.Controls.Add(Me.TabPage12)
        Me.g11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.g11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.g11.Location = New System.Drawing.Point(0, 39)
        Me.g11.Name = "g11"
        Me.g11.SelectedIndex = 0
        Me.g11.Size = New System.Drawing.Size(734, 505)
        Me.g11.TabIndex = 319
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.LinkLabel5)
        Me.TabPage11.Controls.Add(Me.LinkCustomers)
        Me.TabPage11.Controls.Add(Me.PictCustomers)
        Me.TabPage11.Controls.Add(Me.LblStatusClientes)
        Me.TabPage11.Controls.Add(Me.Label109)
        Me.TabPage11.Controls.Add(Me.Label87)
        Me.TabPage11.Controls.Add(Me.LinkLabel7)
        Me.TabPage11.Controls.Add(Me.LinkLabel6)
        Me.TabPage11.Controls.Add(Me.LinkLabel4)
        Me.TabPage11.Controls.Add(Me.pict4)
        Me.TabPage11.Controls.Add(Me.lblstatusdeparta)
        Me.TabPage11.Controls.Add(Me.LinkLabel3)
        Me.TabPage11.Controls.Add(Me.pict2)
        Me.TabPage11.Controls.Add(Me.lblstatusprod)
        Me.TabPage11.Controls.Add(Me.LinkLabel2)
        Me.TabPage11.Controls.Add(Me.pict3)
        Me.TabPage11.Controls.Add(Me.lblstatuspedidos)
        Me.TabPage11.Controls.Add(Me.LinkLabel1)
        Me.TabPage11.Controls.Add(Me.pbmain)
        Me.TabPage11.Controls.Add(Me.lblstatusweb)
        Me.TabPage11.Controls.Add(Me.Label73)
        Me.TabPage11.Controls.Add(Me.Label71)
        Me.TabPage11.Controls.Add(Me.Label67)
        Me.TabPage11.Controls.Add(Me.pict1)
        Me.TabPage11.Controls.Add(Me.lblstatusparametros)
        Me.TabPage11.Controls.Add(Me.Label1)
        Me.TabPage11.Controls.Add(Me.Label154)
        Me.TabPage11.Location = New System.Drawing.Point(4, 24)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(726, 477)
        Me.TabPage11.TabIndex = 0
        Me.TabPage11.Text = "Actualización"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(373, 246)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(217, 15)
        Me.LinkLabel5.TabIndex = 410
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Agregar todos los productos desde cero"
        '
        'LinkCustomers
        '
        Me.LinkCustomers.AutoSize = True
        Me.LinkCustomers.Location = New System.Drawing.Point(82, 252)
        Me.LinkCustomers.Name = "LinkCustomers"
        Me.LinkCustomers.Size = New System.Drawing.Size(59, 15)
        Me.LinkCustomers.TabIndex = 409
        Me.LinkCustomers.TabStop = True
        Me.LinkCustomers.Text = "Actualizar"
        '
        'PictCustomers
        '
        Me.PictCustomers.Image = My.Resources.Resources._error
        Me.PictCustomers.Location = New System.Drawing.Point(31, 227)
        Me.PictCustomers.Name = "PictCustomers"
        Me.PictCustomers.Size = New System.Drawing.Size(45, 45)
        Me.PictCustomers.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictCustomers.TabIndex = 408
        Me.PictCustomers.TabStop = False
        '
        'LblStatusClientes
        '
        Me.LblStatusClientes.AutoSize = True
        Me.LblStatusClientes.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStatusClientes.ForeColor = System.Drawing.Color.Black
        Me.LblStatusClientes.Location = New System.Drawing.Point(82, 227)
        Me.LblStatusClientes.Name = "LblStatusClientes"
        Me.LblStatusClientes.Size = New System.Drawing.Size(67, 17)
        Me.LblStatusClientes.TabIndex = 407
        Me.LblStatusClientes.Text = "En espera"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.ForeColor = System.Drawing.Color.Gray
        Me.Label109.Location = New System.Drawing.Point(28, 207)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(162, 17)
        Me.Label109.TabIndex = 406
        Me.Label109.Text = "Actualización de Clientes"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.DimGray
        Me.Label87.Location = New System.Drawing.Point(82, 63)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(216, 17)
        Me.Label87.TabIndex = 405
        Me.Label87.Text = "Pulse en cada Link para actualizar"
        '
        'LinkLabel7
        '
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.Location = New System.Drawing.Point(373, 221)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(279, 15)
        Me.LinkLabel7.TabIndex = 404
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "Actualizar solo los productos nuevos o modificados"
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Location = New System.Drawing.Point(373, 197)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(188, 15)
        Me.LinkLabel6.TabIndex = 403
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "Actualizar solo precios y existencia"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(82, 336)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(59, 15)
        Me.LinkLabel4.TabIndex = 401
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Actualizar"
        '
        'pict4
        '
        Me.pict4.Image = My.Resources.Resources._error
        Me.pict4.Location = New System.Drawing.Point(31, 311)
        Me.pict4.Name = "pict4"
        Me.pict4.Size = New System.Drawing.Size(45, 45)
        Me.pict4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pict4.TabIndex = 400
        Me.pict4.TabStop = False
        '
        'lblstatusdeparta
        '
        Me.lblstatusdeparta.AutoSize = True
        Me.lblstatusdeparta.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstatusdeparta.ForeColor = System.Drawing.Color.Black
        Me.lblstatusdeparta.Location = New System.Drawing.Point(82, 311)
        Me.lblstatusdeparta.Name = "lblstatusdeparta"
        Me.lblstatusdeparta.Size = New System.Drawing.Size(67, 17)
        Me.lblstatusdeparta.TabIndex = 399
        Me.lblstatusdeparta.Text = "En espera"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(373, 173)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(166, 15)
        Me.LinkLabel3.TabIndex = 398
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Actualizar toda la información"
        '
        'pict2
        '
        Me.pict2.Image = My.Resources.Resources._error
        Me.pict2.Location = New System.Drawing.Point(322, 148)
        Me.pict2.Name = "pict2"
        Me.pict2.Size = New System.Drawing.Size(45, 45)
        Me.pict2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pict2.TabIndex = 397
        Me.pict2.TabStop = False
        '
        'lblstatusprod
        '
        Me.lblstatusprod.AutoSize = True
        Me.lblstatusprod.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstatusprod.ForeColor = System.Drawing.Color.Black
        Me.lblstatusprod.Location = New System.Drawing.Point(373, 148)
        Me.lblstatusprod.Name = "lblstatusprod"
        Me.lblstatusprod.Size = New System.Drawing.Size(67, 17)
        Me.lblstatusprod.TabIndex = 396
        Me.lblstatusprod.Text = "En espera"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Enabled = False
        Me.LinkLabel2.Location = New System.Drawing.Point(386, 336)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(59, 15)
        Me.LinkLabel2.TabIndex = 395
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Actualizar"
        '
        'pict3
        '
        Me.pict3.Image = My.Resources.Resources._error
        Me.pict3.Location = New System.Drawing.Point(335, 311)
        Me.pict3.Name = "pict3"
        Me.pict3.Size = New System.Drawing.Size(45, 45)
        Me.pict3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pict3.TabIndex = 394
        Me.pict3.TabStop = False
        '
        'lblstatuspedidos
        '
        Me.lblstatuspedidos.AutoSize = True
        Me.lblstatuspedidos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblstatuspedidos.ForeColor = System.Drawing.Color.Black
        Me.lblstatuspedidos.Location = New System.Drawing.Point(386, 313)
        Me.lblstatuspedidos.Name = "lblstatuspedidos"
        Me.lblstatuspedidos.Size = New System.Drawing.Size(257, 15)
        Me.lblstatuspedidos.TabIndex = 393
        Me.lblstatuspedidos.Text = "Actualiza por el Módulo de Pedidos de Tienda"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(82, 173)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(59, 15)
        Me.LinkLabel1.TabIndex = 392
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Actualizar"
        '
        'pbmain
        '
        Me.pbmain.Image = My.Resources.Resources._error
        Me.pbmain.Location = New System.Drawing.Point(31, 46)
        Me.pbmain.Name = "pbmain"
        Me.pbmain.Size = New System.Drawing.Size(45, 45)
        Me.pbmain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbmain.TabIndex = 391
        Me.pbmain.TabStop = False
        '
        'lblstatusweb
        '
        Me.lblstatusweb.AutoSize = True
        Me.lblstatusweb.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstatusweb.ForeColor = System.Drawing.Color.Black
        Me.lblstatusweb.Location = New System.Drawing.Point(82, 46)
        Me.lblstatusweb.Name = "lblstatusweb"
        Me.lblstatusweb.Size = New System.Drawing.Size(67, 17)
        Me.lblstatusweb.TabIndex = 390
        Me.lblstatusweb.Text = "En espera"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.Gray
        Me.Label73.Location = New System.Drawing.Point(28, 26)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(294, 17)
        Me.Label73.TabIndex = 389
        Me.Label73.Text = "Conexión con Base de Datos de Tienda Virtual"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.Gray
        Me.Label71.Location = New System.Drawing.Point(28, 291)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(208, 17)
        Me.Label71.TabIndex = 386
        Me.Label71.Text = "Actualización de Departamentos"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.Gray
        Me.Label67.Location = New System.Drawing.Point(332, 291)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(162, 17)
        Me.Label67.TabIndex = 383
        Me.Label67.Text = "Actualización de Pedidos"
        '
        'pict1
        '
        Me.pict1.Image = My.Resources.Resources._error
        Me.pict1.Location = New System.Drawing.Point(31, 148)
        Me.pict1.Name = "pict1"
        Me.pict1.Size = New System.Drawing.Size(45, 45)
        Me.pict1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pict1.TabIndex = 380
        Me.pict1.TabStop = False
        '
        'lblstatusparametros
        '
        Me.lblstatusparametros.AutoSize = True
        Me.lblstatusparametros.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstatusparametros.ForeColor = System.Drawing.Color.Black
        Me.lblstatusparametros.Location = New System.Drawing.Point(82, 148)
        Me.lblstatusparametros.Name = "lblstatusparametros"
        Me.lblstatusparametros.Size = New System.Drawing.Size(67, 17)
        Me.lblstatusparametros.TabIndex = 378
        Me.lblstatusparametros.Text = "En espera"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(319, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(175, 17)
        Me.Label1.TabIndex = 377
        Me.Label1.Text = "Actualización de Productos"
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label154.ForeColor = System.Drawing.Color.Gray
        Me.Label154.Location = New System.Drawing.Point(28, 128)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(183, 17)
        Me.Label154.TabIndex = 368
        Me.Label154.Text = "Actualización de Parametros"
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.db1)
        Me.TabPage13.Location = New System.Drawing.Point(4, 24)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(726, 477)
        Me.TabPage13.TabIndex = 2
        Me.TabPage13.Text = "Estadistica"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Location = New System.Drawing.Point(0, 0)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(726, 477)
        Me.db1.TabIndex = 8
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.TabControl1)
        Me.TabPage12.Controls.Add(Me.ToolStrip2)
        Me.TabPage12.Location = New System.Drawing.Point(4, 24)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(726, 477)
        Me.TabPage12.TabIndex = 1
        Me.TabPage12.Text = "Configuración"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 42)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(720, 432)
        Me.TabControl1.TabIndex = 412
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.txtweb1)
        Me.TabPage1.Controls.Add(Me.txtuser1)
        Me.TabPage1.Controls.Add(Me.txtdatabase1)
        Me.TabPage1.Controls.Add(Me.txtpass1)
        Me.TabPage1.Controls.Add(Me.txtport1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(712, 404)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Datos de Conexión"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(24, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 17)
        Me.Label4.TabIndex = 418
        Me.Label4.Text = "Dirección Web"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(24, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 17)
        Me.Label5.TabIndex = 419
        Me.Label5.Text = "Nombre usuario"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(24, 91)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 17)
        Me.Label6.TabIndex = 420
        Me.Label6.Text = "Password"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Gray
        Me.Label7.Location = New System.Drawing.Point(24, 153)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 17)
        Me.Label7.TabIndex = 422
        Me.Label7.Text = "Base de Datos"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Gray
        Me.Label13.Location = New System.Drawing.Point(24, 122)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 17)
        Me.Label13.TabIndex = 421
        Me.Label13.Text = "Puerto"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtweb1
        '
        Me.txtweb1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtweb1.Location = New System.Drawing.Point(150, 26)
        Me.txtweb1.Name = "txtweb1"
        Me.txtweb1.ReadOnly = True
        Me.txtweb1.Size = New System.Drawing.Size(318, 25)
        Me.txtweb1.TabIndex = 372
        '
        'txtuser1
        '
        Me.txtuser1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtuser1.Location = New System.Drawing.Point(150, 57)
        Me.txtuser1.Name = "txtuser1"
        Me.txtuser1.ReadOnly = True
        Me.txtuser1.Size = New System.Drawing.Size(318, 25)
        Me.txtuser1.TabIndex = 402
        '
        'txtdatabase1
        '
        Me.txtdatabase1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdatabase1.Location = New System.Drawing.Point(150, 150)
        Me.txtdatabase1.Name = "txtdatabase1"
        Me.txtdatabase1.ReadOnly = True
        Me.txtdatabase1.Size = New System.Drawing.Size(318, 25)
        Me.txtdatabase1.TabIndex = 408
        '
        'txtpass1
        '
        Me.txtpass1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpass1.Location = New System.Drawing.Point(150, 88)
        Me.txtpass1.Name = "txtpass1"
        Me.txtpass1.ReadOnly = True
        Me.txtpass1.Size = New System.Drawing.Size(318, 25)
        Me.txtpass1.TabIndex = 404
        '
        'txtport1
        '
        Me.txtport1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtport1.Location = New System.Drawing.Point(150, 119)
        Me.txtport1.Name = "txtport1"
        Me.txtport1.ReadOnly = True
        Me.txtport1.Size = New System.Drawing.Size(318, 25)
        Me.txtport1.TabIndex = 406
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.TabControl4)
        Me.TabPage8.Location = New System.Drawing.Point(4, 24)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(712, 404)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Base de Datos en Tienda"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPage2)
        Me.TabControl4.Controls.Add(Me.TabPage3)
        Me.TabControl4.Controls.Add(Me.TabPage5)
        Me.TabControl4.Controls.Add(Me.TabPage9)
        Me.TabControl4.Controls.Add(Me.TabPage7)
        Me.TabControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl4.Location = New System.Drawing.Point(3, 3)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(706, 398)
        Me.TabControl4.TabIndex = 415
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.pnparametros)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(698, 370)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Parametros"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'pnparametros
        '
        Me.pnparametros.AutoScroll = True
        Me.pnparametros.Controls.Add(Me.LblSql6)
        Me.pnparametros.Controls.Add(Me.lblsql5)
        Me.pnparametros.Controls.Add(Me.cmbmonedainweb)
        Me.pnparametros.Controls.Add(Me.Label31)
        Me.pnparametros.Controls.Add(Me.lblsql4)
        Me.pnparametros.Controls.Add(Me.lblsql3)
        Me.pnparametros.Controls.Add(Me.lblsql2)
        Me.pnparametros.Controls.Add(Me.lblsql1)
        Me.pnparametros.Controls.Add(Me.Label60)
        Me.pnparametros.Controls.Add(Me.Label59)
        Me.pnparametros.Controls.Add(Me.Label58)
        Me.pnparametros.Controls.Add(Me.Label57)
        Me.pnparametros.Controls.Add(Me.Label56)
        Me.pnparametros.Controls.Add(Me.Label55)
        Me.pnparametros.Controls.Add(Me.Label53)
        Me.pnparametros.Controls.Add(Me.Label52)
        Me.pnparametros.Controls.Add(Me.txtp0)
        Me.pnparametros.Controls.Add(Me.Label33)
        Me.pnparametros.Controls.Add(Me.lblp5)
        Me.pnparametros.Controls.Add(Me.lblp4)
        Me.pnparametros.Controls.Add(Me.lblp3)
        Me.pnparametros.Controls.Add(Me.lblp2)
        Me.pnparametros.Controls.Add(Me.lblp1)
        Me.pnparametros.Controls.Add(Me.Label15)
        Me.pnparametros.Controls.Add(Me.Label14)
        Me.pnparametros.Controls.Add(Me.txtp1)
        Me.pnparametros.Controls.Add(Me.Label8)
        Me.pnparametros.Controls.Add(Me.Label9)
        Me.pnparametros.Controls.Add(Me.txtp2)
        Me.pnparametros.Controls.Add(Me.txtp5)
        Me.pnparametros.Controls.Add(Me.Label10)
        Me.pnparametros.Controls.Add(Me.Label11)
        Me.pnparametros.Controls.Add(Me.txtp3)
        Me.pnparametros.Controls.Add(Me.txtp4)
        Me.pnparametros.Controls.Add(Me.Label12)
        Me.pnparametros.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnparametros.Location = New System.Drawing.Point(3, 3)
        Me.pnparametros.Name = "pnparametros"
        Me.pnparametros.Size = New System.Drawing.Size(692, 364)
        Me.pnparametros.TabIndex = 0
        '
        'LblSql6
        '
        Me.LblSql6.AutoSize = True
        Me.LblSql6.Location = New System.Drawing.Point(601, 152)
        Me.LblSql6.Name = "LblSql6"
        Me.LblSql6.Size = New System.Drawing.Size(66, 15)
        Me.LblSql6.TabIndex = 470
        Me.LblSql6.Text = "Datos tabla"
        Me.LblSql6.Visible = False
        '
        'lblsql5
        '
        Me.lblsql5.AutoSize = True
        Me.lblsql5.Location = New System.Drawing.Point(601, 137)
        Me.lblsql5.Name = "lblsql5"
        Me.lblsql5.Size = New System.Drawing.Size(66, 15)
        Me.lblsql5.TabIndex = 469
        Me.lblsql5.Text = "Datos tabla"
        Me.lblsql5.Visible = False
        '
        'cmbmonedainweb
        '
        Me.cmbmonedainweb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmonedainweb.Enabled = False
        Me.cmbmonedainweb.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbmonedainweb.FormattingEnabled = True
        Me.cmbmonedainweb.Location = New System.Drawing.Point(338, 220)
        Me.cmbmonedainweb.MaxLength = 5
        Me.cmbmonedainweb.Name = "cmbmonedainweb"
        Me.cmbmonedainweb.Size = New System.Drawing.Size(251, 25)
        Me.cmbmonedainweb.TabIndex = 468
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Gray
        Me.Label31.Location = New System.Drawing.Point(25, 222)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(307, 18)
        Me.Label31.TabIndex = 467
        Me.Label31.Text = "Moneda a manejar en la Web"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblsql4
        '
        Me.lblsql4.AutoSize = True
        Me.lblsql4.Location = New System.Drawing.Point(601, 121)
        Me.lblsql4.Name = "lblsql4"
        Me.lblsql4.Size = New System.Drawing.Size(66, 15)
        Me.lblsql4.TabIndex = 442
        Me.lblsql4.Text = "Datos tabla"
        Me.lblsql4.Visible = False
        '
        'lblsql3
        '
        Me.lblsql3.AutoSize = True
        Me.lblsql3.Location = New System.Drawing.Point(601, 106)
        Me.lblsql3.Name = "lblsql3"
        Me.lblsql3.Size = New System.Drawing.Size(66, 15)
        Me.lblsql3.TabIndex = 441
        Me.lblsql3.Text = "Datos tabla"
        Me.lblsql3.Visible = False
        '
        'lblsql2
        '
        Me.lblsql2.AutoSize = True
        Me.lblsql2.Location = New System.Drawing.Point(601, 89)
        Me.lblsql2.Name = "lblsql2"
        Me.lblsql2.Size = New System.Drawing.Size(66, 15)
        Me.lblsql2.TabIndex = 440
        Me.lblsql2.Text = "Datos tabla"
        Me.lblsql2.Visible = False
        '
        'lblsql1
        '
        Me.lblsql1.AutoSize = True
        Me.lblsql1.Location = New System.Drawing.Point(601, 74)
        Me.lblsql1.Name = "lblsql1"
        Me.lblsql1.Size = New System.Drawing.Size(66, 15)
        Me.lblsql1.TabIndex = 439
        Me.lblsql1.Text = "Datos tabla"
        Me.lblsql1.Visible = False
        '
        'Label60
        '
        Me.Label60.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label60.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Maroon
        Me.Label60.Location = New System.Drawing.Point(242, 127)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(16, 24)
        Me.Label60.TabIndex = 438
        Me.Label60.Text = "2"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label59
        '
        Me.Label59.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label59.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Maroon
        Me.Label59.Location = New System.Drawing.Point(242, 96)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(16, 24)
        Me.Label59.TabIndex = 437
        Me.Label59.Text = "1"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label58
        '
        Me.Label58.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label58.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Maroon
        Me.Label58.Location = New System.Drawing.Point(242, 65)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(16, 24)
        Me.Label58.TabIndex = 436
        Me.Label58.Text = "0"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Me.Label57.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label57.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Maroon
        Me.Label57.Location = New System.Drawing.Point(261, 65)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(71, 24)
        Me.Label57.TabIndex = 435
        Me.Label57.Text = "Númerico"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label56
        '
        Me.Label56.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label56.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Maroon
        Me.Label56.Location = New System.Drawing.Point(261, 189)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(71, 24)
        Me.Label56.TabIndex = 434
        Me.Label56.Text = "Monetario"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label55
        '
        Me.Label55.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label55.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Maroon
        Me.Label55.Location = New System.Drawing.Point(261, 158)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(71, 24)
        Me.Label55.TabIndex = 433
        Me.Label55.Text = "Monetario"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label53.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Maroon
        Me.Label53.Location = New System.Drawing.Point(261, 96)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(71, 24)
        Me.Label53.TabIndex = 432
        Me.Label53.Text = "Númerico"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label52.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.Maroon
        Me.Label52.Location = New System.Drawing.Point(261, 127)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(71, 24)
        Me.Label52.TabIndex = 431
        Me.Label52.Text = "Númerico"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtp0
        '
        Me.txtp0.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtp0.Location = New System.Drawing.Point(338, 14)
        Me.txtp0.Name = "txtp0"
        Me.txtp0.ReadOnly = True
        Me.txtp0.Size = New System.Drawing.Size(251, 25)
        Me.txtp0.TabIndex = 430
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Gray
        Me.Label33.Location = New System.Drawing.Point(77, 16)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(255, 19)
        Me.Label33.TabIndex = 429
        Me.Label33.Text = "Nombre de la Tabla de Parametros"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp5
        '
        Me.lblp5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp5.ForeColor = System.Drawing.Color.Maroon
        Me.lblp5.Location = New System.Drawing.Point(151, 189)
        Me.lblp5.Name = "lblp5"
        Me.lblp5.Size = New System.Drawing.Size(104, 24)
        Me.lblp5.TabIndex = 425
        Me.lblp5.Text = "Valor Local"
        Me.lblp5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp4
        '
        Me.lblp4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp4.ForeColor = System.Drawing.Color.Maroon
        Me.lblp4.Location = New System.Drawing.Point(151, 158)
        Me.lblp4.Name = "lblp4"
        Me.lblp4.Size = New System.Drawing.Size(104, 24)
        Me.lblp4.TabIndex = 424
        Me.lblp4.Text = "Valor Local"
        Me.lblp4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp3
        '
        Me.lblp3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp3.ForeColor = System.Drawing.Color.DarkGray
        Me.lblp3.Location = New System.Drawing.Point(151, 127)
        Me.lblp3.Name = "lblp3"
        Me.lblp3.Size = New System.Drawing.Size(85, 24)
        Me.lblp3.TabIndex = 423
        Me.lblp3.Text = "Valor Local"
        Me.lblp3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp2
        '
        Me.lblp2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp2.ForeColor = System.Drawing.Color.DarkGray
        Me.lblp2.Location = New System.Drawing.Point(151, 96)
        Me.lblp2.Name = "lblp2"
        Me.lblp2.Size = New System.Drawing.Size(85, 24)
        Me.lblp2.TabIndex = 422
        Me.lblp2.Text = "Valor Local"
        Me.lblp2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp1
        '
        Me.lblp1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp1.ForeColor = System.Drawing.Color.DarkGray
        Me.lblp1.Location = New System.Drawing.Point(151, 65)
        Me.lblp1.Name = "lblp1"
        Me.lblp1.Size = New System.Drawing.Size(85, 24)
        Me.lblp1.TabIndex = 421
        Me.lblp1.Text = "Valor Local"
        Me.lblp1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Gray
        Me.Label15.Location = New System.Drawing.Point(339, 42)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(250, 17)
        Me.Label15.TabIndex = 420
        Me.Label15.Text = "Nombre de Campo Remoto"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Gray
        Me.Label14.Location = New System.Drawing.Point(148, 42)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 17)
        Me.Label14.TabIndex = 419
        Me.Label14.Text = "Valor Local"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtp1
        '
        Me.txtp1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtp1.Location = New System.Drawing.Point(338, 65)
        Me.txtp1.Name = "txtp1"
        Me.txtp1.ReadOnly = True
        Me.txtp1.Size = New System.Drawing.Size(251, 25)
        Me.txtp1.TabIndex = 410
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(25, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 17)
        Me.Label8.TabIndex = 409
        Me.Label8.Text = "Moneda Principal"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(25, 99)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 17)
        Me.Label9.TabIndex = 411
        Me.Label9.Text = "Moneda A"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtp2
        '
        Me.txtp2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtp2.Location = New System.Drawing.Point(338, 96)
        Me.txtp2.Name = "txtp2"
        Me.txtp2.ReadOnly = True
        Me.txtp2.Size = New System.Drawing.Size(251, 25)
        Me.txtp2.TabIndex = 412
        '
        'txtp5
        '
        Me.txtp5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtp5.Location = New System.Drawing.Point(338, 189)
        Me.txtp5.Name = "txtp5"
        Me.txtp5.ReadOnly = True
        Me.txtp5.Size = New System.Drawing.Size(251, 25)
        Me.txtp5.TabIndex = 418
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Location = New System.Drawing.Point(25, 130)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 17)
        Me.Label10.TabIndex = 413
        Me.Label10.Text = "Moneda B"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Gray
        Me.Label11.Location = New System.Drawing.Point(25, 193)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 17)
        Me.Label11.TabIndex = 417
        Me.Label11.Text = "Tasa de Cambio B"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtp3
        '
        Me.txtp3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtp3.Location = New System.Drawing.Point(338, 127)
        Me.txtp3.Name = "txtp3"
        Me.txtp3.ReadOnly = True
        Me.txtp3.Size = New System.Drawing.Size(251, 25)
        Me.txtp3.TabIndex = 414
        '
        'txtp4
        '
        Me.txtp4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtp4.Location = New System.Drawing.Point(338, 158)
        Me.txtp4.Name = "txtp4"
        Me.txtp4.ReadOnly = True
        Me.txtp4.Size = New System.Drawing.Size(251, 25)
        Me.txtp4.TabIndex = 416
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Location = New System.Drawing.Point(25, 162)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 17)
        Me.Label12.TabIndex = 415
        Me.Label12.Text = "Tasa de Cambio A"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.pnproductos)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(698, 372)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Productos"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'pnproductos
        '
        Me.pnproductos.AutoScroll = True
        Me.pnproductos.Controls.Add(Me.Label113)
        Me.pnproductos.Controls.Add(Me.Label114)
        Me.pnproductos.Controls.Add(Me.Txtprecio4)
        Me.pnproductos.Controls.Add(Me.Label111)
        Me.pnproductos.Controls.Add(Me.Label112)
        Me.pnproductos.Controls.Add(Me.Txtprecio3)
        Me.pnproductos.Controls.Add(Me.Label108)
        Me.pnproductos.Controls.Add(Me.Label110)
        Me.pnproductos.Controls.Add(Me.Txtprecio2)
        Me.pnproductos.Controls.Add(Me.Label85)
        Me.pnproductos.Controls.Add(Me.Label86)
        Me.pnproductos.Controls.Add(Me.txtextras)
        Me.pnproductos.Controls.Add(Me.Label83)
        Me.pnproductos.Controls.Add(Me.Label84)
        Me.pnproductos.Controls.Add(Me.txtmarca)
        Me.pnproductos.Controls.Add(Me.Label81)
        Me.pnproductos.Controls.Add(Me.Label82)
        Me.pnproductos.Controls.Add(Me.txtclasifica)
        Me.pnproductos.Controls.Add(Me.Label79)
        Me.pnproductos.Controls.Add(Me.Label80)
        Me.pnproductos.Controls.Add(Me.txtsubdepart)
        Me.pnproductos.Controls.Add(Me.Label72)
        Me.pnproductos.Controls.Add(Me.txtgarantia)
        Me.pnproductos.Controls.Add(Me.Label74)
        Me.pnproductos.Controls.Add(Me.Label61)
        Me.pnproductos.Controls.Add(Me.txtref)
        Me.pnproductos.Controls.Add(Me.Label70)
        Me.pnproductos.Controls.Add(Me.Label2)
        Me.pnproductos.Controls.Add(Me.Label3)
        Me.pnproductos.Controls.Add(Me.txtum)
        Me.pnproductos.Controls.Add(Me.cmbtipodeprecio)
        Me.pnproductos.Controls.Add(Me.Label69)
        Me.pnproductos.Controls.Add(Me.Label36)
        Me.pnproductos.Controls.Add(Me.txtobserva)
        Me.pnproductos.Controls.Add(Me.Label37)
        Me.pnproductos.Controls.Add(Me.txti0)
        Me.pnproductos.Controls.Add(Me.Label34)
        Me.pnproductos.Controls.Add(Me.Label16)
        Me.pnproductos.Controls.Add(Me.Label17)
        Me.pnproductos.Controls.Add(Me.txttax)
        Me.pnproductos.Controls.Add(Me.Label18)
        Me.pnproductos.Controls.Add(Me.Label19)
        Me.pnproductos.Controls.Add(Me.Label20)
        Me.pnproductos.Controls.Add(Me.Label21)
        Me.pnproductos.Controls.Add(Me.Label23)
        Me.pnproductos.Controls.Add(Me.Label24)
        Me.pnproductos.Controls.Add(Me.Label25)
        Me.pnproductos.Controls.Add(Me.txtcode)
        Me.pnproductos.Controls.Add(Me.Label26)
        Me.pnproductos.Controls.Add(Me.Label27)
        Me.pnproductos.Controls.Add(Me.txtdescribe)
        Me.pnproductos.Controls.Add(Me.txtexistencia)
        Me.pnproductos.Controls.Add(Me.Label28)
        Me.pnproductos.Controls.Add(Me.Label29)
        Me.pnproductos.Controls.Add(Me.txtdepartamento)
        Me.pnproductos.Controls.Add(Me.Txtprecio1)
        Me.pnproductos.Controls.Add(Me.Label30)
        Me.pnproductos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnproductos.Location = New System.Drawing.Point(3, 3)
        Me.pnproductos.Name = "pnproductos"
        Me.pnproductos.Size = New System.Drawing.Size(692, 366)
        Me.pnproductos.TabIndex = 1
        '
        'Label113
        '
        Me.Label113.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.Gray
        Me.Label113.Location = New System.Drawing.Point(22, 381)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(120, 17)
        Me.Label113.TabIndex = 496
        Me.Label113.Text = "Precio 4"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label114
        '
        Me.Label114.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label114.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.ForeColor = System.Drawing.Color.Maroon
        Me.Label114.Location = New System.Drawing.Point(148, 374)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(181, 24)
        Me.Label114.TabIndex = 495
        Me.Label114.Text = "Monetario"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txtprecio4
        '
        Me.Txtprecio4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtprecio4.Location = New System.Drawing.Point(335, 374)
        Me.Txtprecio4.Name = "Txtprecio4"
        Me.Txtprecio4.ReadOnly = True
        Me.Txtprecio4.Size = New System.Drawing.Size(251, 25)
        Me.Txtprecio4.TabIndex = 494
        '
        'Label111
        '
        Me.Label111.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.Color.Gray
        Me.Label111.Location = New System.Drawing.Point(22, 350)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(120, 17)
        Me.Label111.TabIndex = 493
        Me.Label111.Text = "Precio 3"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label112
        '
        Me.Label112.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label112.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.ForeColor = System.Drawing.Color.Maroon
        Me.Label112.Location = New System.Drawing.Point(148, 343)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(181, 24)
        Me.Label112.TabIndex = 492
        Me.Label112.Text = "Monetario"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txtprecio3
        '
        Me.Txtprecio3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtprecio3.Location = New System.Drawing.Point(335, 343)
        Me.Txtprecio3.Name = "Txtprecio3"
        Me.Txtprecio3.ReadOnly = True
        Me.Txtprecio3.Size = New System.Drawing.Size(251, 25)
        Me.Txtprecio3.TabIndex = 491
        '
        'Label108
        '
        Me.Label108.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ForeColor = System.Drawing.Color.Gray
        Me.Label108.Location = New System.Drawing.Point(22, 319)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(120, 17)
        Me.Label108.TabIndex = 490
        Me.Label108.Text = "Precio 2"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label110
        '
        Me.Label110.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label110.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.ForeColor = System.Drawing.Color.Maroon
        Me.Label110.Location = New System.Drawing.Point(148, 312)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(181, 24)
        Me.Label110.TabIndex = 489
        Me.Label110.Text = "Monetario"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txtprecio2
        '
        Me.Txtprecio2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtprecio2.Location = New System.Drawing.Point(335, 312)
        Me.Txtprecio2.Name = "Txtprecio2"
        Me.Txtprecio2.ReadOnly = True
        Me.Txtprecio2.Size = New System.Drawing.Size(251, 25)
        Me.Txtprecio2.TabIndex = 488
        '
        'Label85
        '
        Me.Label85.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label85.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.Maroon
        Me.Label85.Location = New System.Drawing.Point(148, 250)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(181, 24)
        Me.Label85.TabIndex = 487
        Me.Label85.Text = "Alfanumerico de 70 digitos"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label86
        '
        Me.Label86.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.Gray
        Me.Label86.Location = New System.Drawing.Point(22, 256)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(120, 17)
        Me.Label86.TabIndex = 485
        Me.Label86.Text = "Extras"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtextras
        '
        Me.txtextras.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtextras.Location = New System.Drawing.Point(335, 250)
        Me.txtextras.Name = "txtextras"
        Me.txtextras.ReadOnly = True
        Me.txtextras.Size = New System.Drawing.Size(251, 25)
        Me.txtextras.TabIndex = 486
        '
        'Label83
        '
        Me.Label83.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label83.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.Maroon
        Me.Label83.Location = New System.Drawing.Point(148, 219)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(181, 24)
        Me.Label83.TabIndex = 484
        Me.Label83.Text = "Alfanumerico de 70 digitos"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label84
        '
        Me.Label84.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.Gray
        Me.Label84.Location = New System.Drawing.Point(22, 225)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(120, 17)
        Me.Label84.TabIndex = 482
        Me.Label84.Text = "Marca"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmarca
        '
        Me.txtmarca.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmarca.Location = New System.Drawing.Point(335, 219)
        Me.txtmarca.Name = "txtmarca"
        Me.txtmarca.ReadOnly = True
        Me.txtmarca.Size = New System.Drawing.Size(251, 25)
        Me.txtmarca.TabIndex = 483
        '
        'Label81
        '
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label81.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.Maroon
        Me.Label81.Location = New System.Drawing.Point(148, 188)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(181, 24)
        Me.Label81.TabIndex = 481
        Me.Label81.Text = "Alfanumerico de 70 digitos"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label82
        '
        Me.Label82.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.Gray
        Me.Label82.Location = New System.Drawing.Point(22, 194)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(120, 17)
        Me.Label82.TabIndex = 479
        Me.Label82.Text = "Clasificación"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtclasifica
        '
        Me.txtclasifica.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtclasifica.Location = New System.Drawing.Point(335, 188)
        Me.txtclasifica.Name = "txtclasifica"
        Me.txtclasifica.ReadOnly = True
        Me.txtclasifica.Size = New System.Drawing.Size(251, 25)
        Me.txtclasifica.TabIndex = 480
        '
        'Label79
        '
        Me.Label79.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label79.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Maroon
        Me.Label79.Location = New System.Drawing.Point(148, 157)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(181, 24)
        Me.Label79.TabIndex = 478
        Me.Label79.Text = "Alfanumerico de 70 digitos"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label80
        '
        Me.Label80.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.Gray
        Me.Label80.Location = New System.Drawing.Point(15, 163)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(127, 18)
        Me.Label80.TabIndex = 476
        Me.Label80.Text = "Sub-Departamento"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtsubdepart
        '
        Me.txtsubdepart.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsubdepart.Location = New System.Drawing.Point(335, 157)
        Me.txtsubdepart.Name = "txtsubdepart"
        Me.txtsubdepart.ReadOnly = True
        Me.txtsubdepart.Size = New System.Drawing.Size(251, 25)
        Me.txtsubdepart.TabIndex = 477
        '
        'Label72
        '
        Me.Label72.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label72.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.Maroon
        Me.Label72.Location = New System.Drawing.Point(148, 596)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(181, 24)
        Me.Label72.TabIndex = 475
        Me.Label72.Text = "Alfanumerico de 50 digitos"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtgarantia
        '
        Me.txtgarantia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtgarantia.Location = New System.Drawing.Point(335, 596)
        Me.txtgarantia.Name = "txtgarantia"
        Me.txtgarantia.ReadOnly = True
        Me.txtgarantia.Size = New System.Drawing.Size(251, 25)
        Me.txtgarantia.TabIndex = 473
        '
        'Label74
        '
        Me.Label74.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.Gray
        Me.Label74.Location = New System.Drawing.Point(22, 599)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(120, 17)
        Me.Label74.TabIndex = 474
        Me.Label74.Text = "Garantía"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label61
        '
        Me.Label61.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label61.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Maroon
        Me.Label61.Location = New System.Drawing.Point(148, 565)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(181, 24)
        Me.Label61.TabIndex = 472
        Me.Label61.Text = "Alfanumerico de 15 digitos"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtref
        '
        Me.txtref.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtref.Location = New System.Drawing.Point(335, 565)
        Me.txtref.Name = "txtref"
        Me.txtref.ReadOnly = True
        Me.txtref.Size = New System.Drawing.Size(251, 25)
        Me.txtref.TabIndex = 471
        '
        'Label70
        '
        Me.Label70.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.Gray
        Me.Label70.Location = New System.Drawing.Point(22, 568)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(120, 17)
        Me.Label70.TabIndex = 470
        Me.Label70.Text = "Referencia"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(148, 534)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(181, 24)
        Me.Label2.TabIndex = 469
        Me.Label2.Text = "Númerico"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(3, 540)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(139, 19)
        Me.Label3.TabIndex = 467
        Me.Label3.Text = "Unidad de Medida"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtum
        '
        Me.txtum.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtum.Location = New System.Drawing.Point(335, 534)
        Me.txtum.Name = "txtum"
        Me.txtum.ReadOnly = True
        Me.txtum.Size = New System.Drawing.Size(251, 25)
        Me.txtum.TabIndex = 468
        '
        'cmbtipodeprecio
        '
        Me.cmbtipodeprecio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipodeprecio.Enabled = False
        Me.cmbtipodeprecio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtipodeprecio.FormattingEnabled = True
        Me.cmbtipodeprecio.Location = New System.Drawing.Point(335, 405)
        Me.cmbtipodeprecio.MaxLength = 5
        Me.cmbtipodeprecio.Name = "cmbtipodeprecio"
        Me.cmbtipodeprecio.Size = New System.Drawing.Size(251, 25)
        Me.cmbtipodeprecio.TabIndex = 466
        '
        'Label69
        '
        Me.Label69.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.Gray
        Me.Label69.Location = New System.Drawing.Point(22, 412)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(307, 18)
        Me.Label69.TabIndex = 465
        Me.Label69.Text = "Tipo de Precio a Manejar en la Web"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Maroon
        Me.Label36.Location = New System.Drawing.Point(148, 503)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(181, 24)
        Me.Label36.TabIndex = 437
        Me.Label36.Text = "Alfanumerico de 250 digitos"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtobserva
        '
        Me.txtobserva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtobserva.Location = New System.Drawing.Point(335, 503)
        Me.txtobserva.Name = "txtobserva"
        Me.txtobserva.ReadOnly = True
        Me.txtobserva.Size = New System.Drawing.Size(251, 25)
        Me.txtobserva.TabIndex = 435
        '
        'Label37
        '
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Gray
        Me.Label37.Location = New System.Drawing.Point(22, 506)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(120, 17)
        Me.Label37.TabIndex = 436
        Me.Label37.Text = "Observaciones"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txti0
        '
        Me.txti0.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txti0.Location = New System.Drawing.Point(335, 13)
        Me.txti0.Name = "txti0"
        Me.txti0.ReadOnly = True
        Me.txti0.Size = New System.Drawing.Size(251, 25)
        Me.txti0.TabIndex = 433
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Gray
        Me.Label34.Location = New System.Drawing.Point(74, 15)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(255, 19)
        Me.Label34.TabIndex = 432
        Me.Label34.Text = "Nombre de la Tabla de Productos"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Maroon
        Me.Label16.Location = New System.Drawing.Point(148, 472)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(181, 24)
        Me.Label16.TabIndex = 428
        Me.Label16.Text = "Numerico"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Gray
        Me.Label17.Location = New System.Drawing.Point(22, 288)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 17)
        Me.Label17.TabIndex = 427
        Me.Label17.Text = "Precio 1"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttax
        '
        Me.txttax.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttax.Location = New System.Drawing.Point(335, 472)
        Me.txttax.Name = "txttax"
        Me.txttax.ReadOnly = True
        Me.txttax.Size = New System.Drawing.Size(251, 25)
        Me.txttax.TabIndex = 426
        '
        'Label18
        '
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Maroon
        Me.Label18.Location = New System.Drawing.Point(148, 441)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(181, 24)
        Me.Label18.TabIndex = 425
        Me.Label18.Text = "Monetario"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Maroon
        Me.Label19.Location = New System.Drawing.Point(148, 281)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(181, 24)
        Me.Label19.TabIndex = 424
        Me.Label19.Text = "Monetario"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Maroon
        Me.Label20.Location = New System.Drawing.Point(148, 126)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(181, 24)
        Me.Label20.TabIndex = 423
        Me.Label20.Text = "Alfanumerico de 70 digitos"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Maroon
        Me.Label21.Location = New System.Drawing.Point(148, 95)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(181, 24)
        Me.Label21.TabIndex = 422
        Me.Label21.Text = "Alfanumerico de 199 digitos"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Maroon
        Me.Label23.Location = New System.Drawing.Point(148, 64)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(181, 24)
        Me.Label23.TabIndex = 421
        Me.Label23.Text = "Alfanumerico de 15 digitos"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Gray
        Me.Label24.Location = New System.Drawing.Point(336, 41)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(250, 17)
        Me.Label24.TabIndex = 420
        Me.Label24.Text = "Nombre de Campo Remoto"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Gray
        Me.Label25.Location = New System.Drawing.Point(145, 41)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120, 17)
        Me.Label25.TabIndex = 419
        Me.Label25.Text = "Valor Local"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtcode
        '
        Me.txtcode.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcode.Location = New System.Drawing.Point(335, 64)
        Me.txtcode.Name = "txtcode"
        Me.txtcode.ReadOnly = True
        Me.txtcode.Size = New System.Drawing.Size(251, 25)
        Me.txtcode.TabIndex = 410
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Gray
        Me.Label26.Location = New System.Drawing.Point(22, 67)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(120, 17)
        Me.Label26.TabIndex = 409
        Me.Label26.Text = "Código"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Gray
        Me.Label27.Location = New System.Drawing.Point(22, 132)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(120, 17)
        Me.Label27.TabIndex = 411
        Me.Label27.Text = "Departamento"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdescribe
        '
        Me.txtdescribe.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescribe.Location = New System.Drawing.Point(335, 95)
        Me.txtdescribe.Name = "txtdescribe"
        Me.txtdescribe.ReadOnly = True
        Me.txtdescribe.Size = New System.Drawing.Size(251, 25)
        Me.txtdescribe.TabIndex = 412
        '
        'txtexistencia
        '
        Me.txtexistencia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtexistencia.Location = New System.Drawing.Point(335, 441)
        Me.txtexistencia.Name = "txtexistencia"
        Me.txtexistencia.ReadOnly = True
        Me.txtexistencia.Size = New System.Drawing.Size(251, 25)
        Me.txtexistencia.TabIndex = 418
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Gray
        Me.Label28.Location = New System.Drawing.Point(22, 101)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(120, 17)
        Me.Label28.TabIndex = 413
        Me.Label28.Text = "Descripción"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Gray
        Me.Label29.Location = New System.Drawing.Point(22, 448)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(120, 17)
        Me.Label29.TabIndex = 417
        Me.Label29.Text = "Existencia"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdepartamento
        '
        Me.txtdepartamento.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdepartamento.Location = New System.Drawing.Point(335, 126)
        Me.txtdepartamento.Name = "txtdepartamento"
        Me.txtdepartamento.ReadOnly = True
        Me.txtdepartamento.Size = New System.Drawing.Size(251, 25)
        Me.txtdepartamento.TabIndex = 414
        '
        'Txtprecio1
        '
        Me.Txtprecio1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtprecio1.Location = New System.Drawing.Point(335, 281)
        Me.Txtprecio1.Name = "Txtprecio1"
        Me.Txtprecio1.ReadOnly = True
        Me.Txtprecio1.Size = New System.Drawing.Size(251, 25)
        Me.Txtprecio1.TabIndex = 416
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Gray
        Me.Label30.Location = New System.Drawing.Point(22, 478)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(120, 17)
        Me.Label30.TabIndex = 415
        Me.Label30.Text = "Impuesto"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.txtd0)
        Me.TabPage5.Controls.Add(Me.Label54)
        Me.TabPage5.Controls.Add(Me.Label62)
        Me.TabPage5.Controls.Add(Me.Label63)
        Me.TabPage5.Controls.Add(Me.Label64)
        Me.TabPage5.Controls.Add(Me.Label65)
        Me.TabPage5.Controls.Add(Me.txtd1)
        Me.TabPage5.Controls.Add(Me.Label66)
        Me.TabPage5.Controls.Add(Me.txtd2)
        Me.TabPage5.Controls.Add(Me.Label68)
        Me.TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(698, 372)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Departamentos"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'txtd0
        '
        Me.txtd0.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtd0.Location = New System.Drawing.Point(332, 16)
        Me.txtd0.Name = "txtd0"
        Me.txtd0.ReadOnly = True
        Me.txtd0.Size = New System.Drawing.Size(251, 25)
        Me.txtd0.TabIndex = 462
        '
        'Label54
        '
        Me.Label54.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Gray
        Me.Label54.Location = New System.Drawing.Point(71, 18)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(255, 19)
        Me.Label54.TabIndex = 461
        Me.Label54.Text = "Nombre de la Tabla de Departamentos"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label62
        '
        Me.Label62.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label62.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Maroon
        Me.Label62.Location = New System.Drawing.Point(145, 98)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(181, 24)
        Me.Label62.TabIndex = 451
        Me.Label62.Text = "Alfanumerico de 70 digitos"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label63
        '
        Me.Label63.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label63.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.Maroon
        Me.Label63.Location = New System.Drawing.Point(145, 67)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(181, 24)
        Me.Label63.TabIndex = 450
        Me.Label63.Text = "Númerico"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label64
        '
        Me.Label64.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.Gray
        Me.Label64.Location = New System.Drawing.Point(333, 44)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(250, 17)
        Me.Label64.TabIndex = 449
        Me.Label64.Text = "Nombre de Campo Remoto"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label65
        '
        Me.Label65.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.Gray
        Me.Label65.Location = New System.Drawing.Point(142, 44)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(120, 17)
        Me.Label65.TabIndex = 448
        Me.Label65.Text = "Valor Local"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtd1
        '
        Me.txtd1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtd1.Location = New System.Drawing.Point(332, 67)
        Me.txtd1.Name = "txtd1"
        Me.txtd1.ReadOnly = True
        Me.txtd1.Size = New System.Drawing.Size(251, 25)
        Me.txtd1.TabIndex = 439
        '
        'Label66
        '
        Me.Label66.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.Gray
        Me.Label66.Location = New System.Drawing.Point(19, 70)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(120, 17)
        Me.Label66.TabIndex = 438
        Me.Label66.Text = "Código"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtd2
        '
        Me.txtd2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtd2.Location = New System.Drawing.Point(332, 98)
        Me.txtd2.Name = "txtd2"
        Me.txtd2.ReadOnly = True
        Me.txtd2.Size = New System.Drawing.Size(251, 25)
        Me.txtd2.TabIndex = 441
        '
        'Label68
        '
        Me.Label68.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.Gray
        Me.Label68.Location = New System.Drawing.Point(19, 104)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(120, 17)
        Me.Label68.TabIndex = 442
        Me.Label68.Text = "Descripción"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.TabControl2)
        Me.TabPage9.Location = New System.Drawing.Point(4, 24)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(698, 372)
        Me.TabPage9.TabIndex = 5
        Me.TabPage9.Text = "Pedidos"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage14)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(3, 3)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(692, 366)
        Me.TabControl2.TabIndex = 413
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.Label115)
        Me.TabPage14.Controls.Add(Me.TxtVendedorPedido)
        Me.TabPage14.Controls.Add(Me.Label116)
        Me.TabPage14.Controls.Add(Me.Label22)
        Me.TabPage14.Controls.Add(Me.TxtEmailPedido)
        Me.TabPage14.Controls.Add(Me.Label32)
        Me.TabPage14.Controls.Add(Me.Label77)
        Me.TabPage14.Controls.Add(Me.TxtPhonePedido)
        Me.TabPage14.Controls.Add(Me.Label78)
        Me.TabPage14.Controls.Add(Me.Label75)
        Me.TabPage14.Controls.Add(Me.TxtDirePedido)
        Me.TabPage14.Controls.Add(Me.Label76)
        Me.TabPage14.Controls.Add(Me.Label39)
        Me.TabPage14.Controls.Add(Me.Label40)
        Me.TabPage14.Controls.Add(Me.Label41)
        Me.TabPage14.Controls.Add(Me.TxtclientePedido)
        Me.TabPage14.Controls.Add(Me.Label50)
        Me.TabPage14.Controls.Add(Me.TxtidentificaclientePedido)
        Me.TabPage14.Controls.Add(Me.TxtTablaPedidos)
        Me.TabPage14.Controls.Add(Me.Label89)
        Me.TabPage14.Controls.Add(Me.Label96)
        Me.TabPage14.Controls.Add(Me.Label97)
        Me.TabPage14.Controls.Add(Me.Label98)
        Me.TabPage14.Controls.Add(Me.Txtidepedido)
        Me.TabPage14.Controls.Add(Me.Label99)
        Me.TabPage14.Location = New System.Drawing.Point(4, 24)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage14.Size = New System.Drawing.Size(684, 338)
        Me.TabPage14.TabIndex = 3
        Me.TabPage14.Text = "Pedidos"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'Label115
        '
        Me.Label115.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label115.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.ForeColor = System.Drawing.Color.Maroon
        Me.Label115.Location = New System.Drawing.Point(157, 247)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(181, 24)
        Me.Label115.TabIndex = 504
        Me.Label115.Text = "Alfanumerico de 70 digitos"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVendedorPedido
        '
        Me.TxtVendedorPedido.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVendedorPedido.Location = New System.Drawing.Point(344, 247)
        Me.TxtVendedorPedido.Name = "TxtVendedorPedido"
        Me.TxtVendedorPedido.ReadOnly = True
        Me.TxtVendedorPedido.Size = New System.Drawing.Size(251, 25)
        Me.TxtVendedorPedido.TabIndex = 503
        '
        'Label116
        '
        Me.Label116.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.Gray
        Me.Label116.Location = New System.Drawing.Point(11, 254)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(140, 17)
        Me.Label116.TabIndex = 502
        Me.Label116.Text = "Nombre Vendedor"
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Maroon
        Me.Label22.Location = New System.Drawing.Point(157, 216)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(181, 24)
        Me.Label22.TabIndex = 501
        Me.Label22.Text = "Alfanumerico de 100 digitos"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtEmailPedido
        '
        Me.TxtEmailPedido.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEmailPedido.Location = New System.Drawing.Point(344, 216)
        Me.TxtEmailPedido.Name = "TxtEmailPedido"
        Me.TxtEmailPedido.ReadOnly = True
        Me.TxtEmailPedido.Size = New System.Drawing.Size(251, 25)
        Me.TxtEmailPedido.TabIndex = 500
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Gray
        Me.Label32.Location = New System.Drawing.Point(31, 223)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(120, 17)
        Me.Label32.TabIndex = 499
        Me.Label32.Text = "Email Cliente"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label77
        '
        Me.Label77.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label77.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.Maroon
        Me.Label77.Location = New System.Drawing.Point(157, 185)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(181, 24)
        Me.Label77.TabIndex = 498
        Me.Label77.Text = "Alfanumerico de 70 digitos"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPhonePedido
        '
        Me.TxtPhonePedido.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPhonePedido.Location = New System.Drawing.Point(344, 185)
        Me.TxtPhonePedido.Name = "TxtPhonePedido"
        Me.TxtPhonePedido.ReadOnly = True
        Me.TxtPhonePedido.Size = New System.Drawing.Size(251, 25)
        Me.TxtPhonePedido.TabIndex = 497
        '
        'Label78
        '
        Me.Label78.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.Gray
        Me.Label78.Location = New System.Drawing.Point(31, 192)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(120, 17)
        Me.Label78.TabIndex = 496
        Me.Label78.Text = "Teléfono Cliente"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label75
        '
        Me.Label75.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label75.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Maroon
        Me.Label75.Location = New System.Drawing.Point(157, 155)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(181, 24)
        Me.Label75.TabIndex = 495
        Me.Label75.Text = "Alfanumerico de 150 digitos"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDirePedido
        '
        Me.TxtDirePedido.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDirePedido.Location = New System.Drawing.Point(344, 155)
        Me.TxtDirePedido.Name = "TxtDirePedido"
        Me.TxtDirePedido.ReadOnly = True
        Me.TxtDirePedido.Size = New System.Drawing.Size(251, 25)
        Me.TxtDirePedido.TabIndex = 494
        '
        'Label76
        '
        Me.Label76.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.Gray
        Me.Label76.Location = New System.Drawing.Point(31, 162)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(120, 17)
        Me.Label76.TabIndex = 493
        Me.Label76.Text = "Dirección Cliente"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Gray
        Me.Label39.Location = New System.Drawing.Point(8, 100)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(143, 17)
        Me.Label39.TabIndex = 492
        Me.Label39.Text = "Identificación Cliente"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Maroon
        Me.Label40.Location = New System.Drawing.Point(157, 124)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(181, 24)
        Me.Label40.TabIndex = 491
        Me.Label40.Text = "Alfanumerico de 100 digitos"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Maroon
        Me.Label41.Location = New System.Drawing.Point(157, 93)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(181, 24)
        Me.Label41.TabIndex = 490
        Me.Label41.Text = "Alfanumerico de 15 digitos"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtclientePedido
        '
        Me.TxtclientePedido.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtclientePedido.Location = New System.Drawing.Point(344, 124)
        Me.TxtclientePedido.Name = "TxtclientePedido"
        Me.TxtclientePedido.ReadOnly = True
        Me.TxtclientePedido.Size = New System.Drawing.Size(251, 25)
        Me.TxtclientePedido.TabIndex = 489
        '
        'Label50
        '
        Me.Label50.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Gray
        Me.Label50.Location = New System.Drawing.Point(31, 131)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(120, 17)
        Me.Label50.TabIndex = 488
        Me.Label50.Text = "Nombre Cliente"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtidentificaclientePedido
        '
        Me.TxtidentificaclientePedido.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtidentificaclientePedido.Location = New System.Drawing.Point(344, 93)
        Me.TxtidentificaclientePedido.Name = "TxtidentificaclientePedido"
        Me.TxtidentificaclientePedido.ReadOnly = True
        Me.TxtidentificaclientePedido.Size = New System.Drawing.Size(251, 25)
        Me.TxtidentificaclientePedido.TabIndex = 487
        '
        'TxtTablaPedidos
        '
        Me.TxtTablaPedidos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTablaPedidos.Location = New System.Drawing.Point(344, 11)
        Me.TxtTablaPedidos.Name = "TxtTablaPedidos"
        Me.TxtTablaPedidos.ReadOnly = True
        Me.TxtTablaPedidos.Size = New System.Drawing.Size(251, 25)
        Me.TxtTablaPedidos.TabIndex = 486
        '
        'Label89
        '
        Me.Label89.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.Gray
        Me.Label89.Location = New System.Drawing.Point(83, 13)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(255, 19)
        Me.Label89.TabIndex = 485
        Me.Label89.Text = "Nombre de la Tabla de Pedidos"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label96
        '
        Me.Label96.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label96.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.Maroon
        Me.Label96.Location = New System.Drawing.Point(157, 62)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(181, 24)
        Me.Label96.TabIndex = 477
        Me.Label96.Text = "Numérico Autoincremento"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label97
        '
        Me.Label97.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.Gray
        Me.Label97.Location = New System.Drawing.Point(345, 39)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(250, 17)
        Me.Label97.TabIndex = 476
        Me.Label97.Text = "Nombre de Campo Remoto"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label98
        '
        Me.Label98.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.Gray
        Me.Label98.Location = New System.Drawing.Point(154, 39)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(120, 17)
        Me.Label98.TabIndex = 475
        Me.Label98.Text = "Valor Local"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txtidepedido
        '
        Me.Txtidepedido.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtidepedido.Location = New System.Drawing.Point(344, 62)
        Me.Txtidepedido.Name = "Txtidepedido"
        Me.Txtidepedido.ReadOnly = True
        Me.Txtidepedido.Size = New System.Drawing.Size(251, 25)
        Me.Txtidepedido.TabIndex = 466
        '
        'Label99
        '
        Me.Label99.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.Gray
        Me.Label99.Location = New System.Drawing.Point(18, 65)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(133, 21)
        Me.Label99.TabIndex = 465
        Me.Label99.Text = "Número de Pedido"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.txte0)
        Me.TabPage4.Controls.Add(Me.Label35)
        Me.TabPage4.Controls.Add(Me.Label38)
        Me.TabPage4.Controls.Add(Me.txteprecio)
        Me.TabPage4.Controls.Add(Me.Label42)
        Me.TabPage4.Controls.Add(Me.Label43)
        Me.TabPage4.Controls.Add(Me.Label44)
        Me.TabPage4.Controls.Add(Me.Label45)
        Me.TabPage4.Controls.Add(Me.Label46)
        Me.TabPage4.Controls.Add(Me.txtecode)
        Me.TabPage4.Controls.Add(Me.Label47)
        Me.TabPage4.Controls.Add(Me.Label48)
        Me.TabPage4.Controls.Add(Me.txtecantidad)
        Me.TabPage4.Controls.Add(Me.Label49)
        Me.TabPage4.Controls.Add(Me.txtepedido)
        Me.TabPage4.Controls.Add(Me.Label51)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(684, 338)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "Items de Pedidos"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'txte0
        '
        Me.txte0.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txte0.Location = New System.Drawing.Point(330, 14)
        Me.txte0.Name = "txte0"
        Me.txte0.ReadOnly = True
        Me.txte0.Size = New System.Drawing.Size(251, 25)
        Me.txte0.TabIndex = 458
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Gray
        Me.Label35.Location = New System.Drawing.Point(20, 16)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(304, 19)
        Me.Label35.TabIndex = 457
        Me.Label35.Text = "Nombre de la Tabla de Items de Pedidos"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Maroon
        Me.Label38.Location = New System.Drawing.Point(143, 127)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(181, 24)
        Me.Label38.TabIndex = 453
        Me.Label38.Text = "Monetario"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txteprecio
        '
        Me.txteprecio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txteprecio.Location = New System.Drawing.Point(330, 127)
        Me.txteprecio.Name = "txteprecio"
        Me.txteprecio.ReadOnly = True
        Me.txteprecio.Size = New System.Drawing.Size(251, 25)
        Me.txteprecio.TabIndex = 451
        '
        'Label42
        '
        Me.Label42.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Maroon
        Me.Label42.Location = New System.Drawing.Point(143, 158)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(181, 24)
        Me.Label42.TabIndex = 448
        Me.Label42.Text = "Numerico"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label43
        '
        Me.Label43.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label43.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Maroon
        Me.Label43.Location = New System.Drawing.Point(143, 96)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(181, 24)
        Me.Label43.TabIndex = 447
        Me.Label43.Text = "Monetario"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label44.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Maroon
        Me.Label44.Location = New System.Drawing.Point(143, 65)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(181, 24)
        Me.Label44.TabIndex = 446
        Me.Label44.Text = "Alfanumerico de 15 digitos"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Gray
        Me.Label45.Location = New System.Drawing.Point(331, 42)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(250, 17)
        Me.Label45.TabIndex = 445
        Me.Label45.Text = "Nombre de Campo Remoto"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Gray
        Me.Label46.Location = New System.Drawing.Point(140, 42)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(120, 17)
        Me.Label46.TabIndex = 444
        Me.Label46.Text = "Valor Local"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtecode
        '
        Me.txtecode.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtecode.Location = New System.Drawing.Point(330, 65)
        Me.txtecode.Name = "txtecode"
        Me.txtecode.ReadOnly = True
        Me.txtecode.Size = New System.Drawing.Size(251, 25)
        Me.txtecode.TabIndex = 435
        '
        'Label47
        '
        Me.Label47.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Gray
        Me.Label47.Location = New System.Drawing.Point(17, 68)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(120, 17)
        Me.Label47.TabIndex = 434
        Me.Label47.Text = "Código"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Gray
        Me.Label48.Location = New System.Drawing.Point(17, 164)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(120, 17)
        Me.Label48.TabIndex = 436
        Me.Label48.Text = "Nro. Pedido"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtecantidad
        '
        Me.txtecantidad.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtecantidad.Location = New System.Drawing.Point(330, 96)
        Me.txtecantidad.Name = "txtecantidad"
        Me.txtecantidad.ReadOnly = True
        Me.txtecantidad.Size = New System.Drawing.Size(251, 25)
        Me.txtecantidad.TabIndex = 437
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Gray
        Me.Label49.Location = New System.Drawing.Point(17, 102)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(120, 17)
        Me.Label49.TabIndex = 438
        Me.Label49.Text = "Cantidad"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtepedido
        '
        Me.txtepedido.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtepedido.Location = New System.Drawing.Point(330, 158)
        Me.txtepedido.Name = "txtepedido"
        Me.txtepedido.ReadOnly = True
        Me.txtepedido.Size = New System.Drawing.Size(251, 25)
        Me.txtepedido.TabIndex = 439
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Gray
        Me.Label51.Location = New System.Drawing.Point(17, 133)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(120, 17)
        Me.Label51.TabIndex = 440
        Me.Label51.Text = "Precio"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label88)
        Me.TabPage7.Controls.Add(Me.TxtEmalCustomer)
        Me.TabPage7.Controls.Add(Me.Label90)
        Me.TabPage7.Controls.Add(Me.Label91)
        Me.TabPage7.Controls.Add(Me.TxtPhoneCustomer)
        Me.TabPage7.Controls.Add(Me.Label92)
        Me.TabPage7.Controls.Add(Me.Label93)
        Me.TabPage7.Controls.Add(Me.TxtDireccCustomer)
        Me.TabPage7.Controls.Add(Me.Label94)
        Me.TabPage7.Controls.Add(Me.Label95)
        Me.TabPage7.Controls.Add(Me.Label100)
        Me.TabPage7.Controls.Add(Me.Label101)
        Me.TabPage7.Controls.Add(Me.TxtNombreCustomer)
        Me.TabPage7.Controls.Add(Me.Label102)
        Me.TabPage7.Controls.Add(Me.TxtRifCustomer)
        Me.TabPage7.Controls.Add(Me.TxtCustomer)
        Me.TabPage7.Controls.Add(Me.Label103)
        Me.TabPage7.Controls.Add(Me.Label104)
        Me.TabPage7.Controls.Add(Me.Label105)
        Me.TabPage7.Controls.Add(Me.Label106)
        Me.TabPage7.Controls.Add(Me.TxtIdCustomer)
        Me.TabPage7.Controls.Add(Me.Label107)
        Me.TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(698, 372)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Clientes"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Label88
        '
        Me.Label88.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label88.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.Maroon
        Me.Label88.Location = New System.Drawing.Point(168, 221)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(181, 24)
        Me.Label88.TabIndex = 523
        Me.Label88.Text = "Alfanumerico de 100 digitos"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtEmalCustomer
        '
        Me.TxtEmalCustomer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEmalCustomer.Location = New System.Drawing.Point(355, 221)
        Me.TxtEmalCustomer.Name = "TxtEmalCustomer"
        Me.TxtEmalCustomer.ReadOnly = True
        Me.TxtEmalCustomer.Size = New System.Drawing.Size(251, 25)
        Me.TxtEmalCustomer.TabIndex = 522
        '
        'Label90
        '
        Me.Label90.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.Color.Gray
        Me.Label90.Location = New System.Drawing.Point(42, 228)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(120, 17)
        Me.Label90.TabIndex = 521
        Me.Label90.Text = "Email Cliente"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label91
        '
        Me.Label91.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label91.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.ForeColor = System.Drawing.Color.Maroon
        Me.Label91.Location = New System.Drawing.Point(168, 190)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(181, 24)
        Me.Label91.TabIndex = 520
        Me.Label91.Text = "Alfanumerico de 70 digitos"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPhoneCustomer
        '
        Me.TxtPhoneCustomer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPhoneCustomer.Location = New System.Drawing.Point(355, 190)
        Me.TxtPhoneCustomer.Name = "TxtPhoneCustomer"
        Me.TxtPhoneCustomer.ReadOnly = True
        Me.TxtPhoneCustomer.Size = New System.Drawing.Size(251, 25)
        Me.TxtPhoneCustomer.TabIndex = 519
        '
        'Label92
        '
        Me.Label92.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.ForeColor = System.Drawing.Color.Gray
        Me.Label92.Location = New System.Drawing.Point(42, 197)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(120, 17)
        Me.Label92.TabIndex = 518
        Me.Label92.Text = "Teléfono Cliente"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label93
        '
        Me.Label93.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label93.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.ForeColor = System.Drawing.Color.Maroon
        Me.Label93.Location = New System.Drawing.Point(168, 160)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(181, 24)
        Me.Label93.TabIndex = 517
        Me.Label93.Text = "Alfanumerico de 150 digitos"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDireccCustomer
        '
        Me.TxtDireccCustomer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDireccCustomer.Location = New System.Drawing.Point(355, 160)
        Me.TxtDireccCustomer.Name = "TxtDireccCustomer"
        Me.TxtDireccCustomer.ReadOnly = True
        Me.TxtDireccCustomer.Size = New System.Drawing.Size(251, 25)
        Me.TxtDireccCustomer.TabIndex = 516
        '
        'Label94
        '
        Me.Label94.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.Gray
        Me.Label94.Location = New System.Drawing.Point(42, 167)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(120, 17)
        Me.Label94.TabIndex = 515
        Me.Label94.Text = "Dirección Cliente"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label95
        '
        Me.Label95.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.ForeColor = System.Drawing.Color.Gray
        Me.Label95.Location = New System.Drawing.Point(19, 105)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(143, 17)
        Me.Label95.TabIndex = 514
        Me.Label95.Text = "Identificación Cliente"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label100
        '
        Me.Label100.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label100.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.Maroon
        Me.Label100.Location = New System.Drawing.Point(168, 129)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(181, 24)
        Me.Label100.TabIndex = 513
        Me.Label100.Text = "Alfanumerico de 100 digitos"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label101
        '
        Me.Label101.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label101.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.Maroon
        Me.Label101.Location = New System.Drawing.Point(168, 98)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(181, 24)
        Me.Label101.TabIndex = 512
        Me.Label101.Text = "Alfanumerico de 15 digitos"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNombreCustomer
        '
        Me.TxtNombreCustomer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreCustomer.Location = New System.Drawing.Point(355, 129)
        Me.TxtNombreCustomer.Name = "TxtNombreCustomer"
        Me.TxtNombreCustomer.ReadOnly = True
        Me.TxtNombreCustomer.Size = New System.Drawing.Size(251, 25)
        Me.TxtNombreCustomer.TabIndex = 511
        '
        'Label102
        '
        Me.Label102.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.Color.Gray
        Me.Label102.Location = New System.Drawing.Point(42, 136)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(120, 17)
        Me.Label102.TabIndex = 510
        Me.Label102.Text = "Nombre Cliente"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRifCustomer
        '
        Me.TxtRifCustomer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRifCustomer.Location = New System.Drawing.Point(355, 98)
        Me.TxtRifCustomer.Name = "TxtRifCustomer"
        Me.TxtRifCustomer.ReadOnly = True
        Me.TxtRifCustomer.Size = New System.Drawing.Size(251, 25)
        Me.TxtRifCustomer.TabIndex = 509
        '
        'TxtCustomer
        '
        Me.TxtCustomer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCustomer.Location = New System.Drawing.Point(355, 16)
        Me.TxtCustomer.Name = "TxtCustomer"
        Me.TxtCustomer.ReadOnly = True
        Me.TxtCustomer.Size = New System.Drawing.Size(251, 25)
        Me.TxtCustomer.TabIndex = 508
        '
        'Label103
        '
        Me.Label103.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.Gray
        Me.Label103.Location = New System.Drawing.Point(94, 18)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(255, 19)
        Me.Label103.TabIndex = 507
        Me.Label103.Text = "Nombre de la Tabla de Clientes"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label104
        '
        Me.Label104.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label104.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.ForeColor = System.Drawing.Color.Maroon
        Me.Label104.Location = New System.Drawing.Point(168, 67)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(181, 24)
        Me.Label104.TabIndex = 506
        Me.Label104.Text = "Numérico Autoincremento"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label105
        '
        Me.Label105.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.ForeColor = System.Drawing.Color.Gray
        Me.Label105.Location = New System.Drawing.Point(356, 44)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(250, 17)
        Me.Label105.TabIndex = 505
        Me.Label105.Text = "Nombre de Campo Remoto"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label106
        '
        Me.Label106.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.Gray
        Me.Label106.Location = New System.Drawing.Point(165, 44)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(120, 17)
        Me.Label106.TabIndex = 504
        Me.Label106.Text = "Valor Local"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtIdCustomer
        '
        Me.TxtIdCustomer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIdCustomer.Location = New System.Drawing.Point(355, 67)
        Me.TxtIdCustomer.Name = "TxtIdCustomer"
        Me.TxtIdCustomer.ReadOnly = True
        Me.TxtIdCustomer.Size = New System.Drawing.Size(251, 25)
        Me.TxtIdCustomer.TabIndex = 503
        '
        'Label107
        '
        Me.Label107.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.Color.Gray
        Me.Label107.Location = New System.Drawing.Point(29, 70)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(133, 21)
        Me.Label107.TabIndex = 502
        Me.Label107.Text = "ID Cliente"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.txtsqlcosas)
        Me.TabPage6.Controls.Add(Me.ToolStrip3)
        Me.TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(712, 404)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Estructura de Base de Datos"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'txtsqlcosas
        '
        Me.txtsqlcosas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtsqlcosas.Location = New System.Drawing.Point(3, 42)
        Me.txtsqlcosas.Multiline = True
        Me.txtsqlcosas.Name = "txtsqlcosas"
        Me.txtsqlcosas.ReadOnly = True
        Me.txtsqlcosas.Size = New System.Drawing.Size(706, 359)
        Me.txtsqlcosas.TabIndex = 402
        '
        'ToolStrip3
        '
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlexample, Me.ToolStripSeparator6, Me.tlreplicar, Me.tlkillall})
        Me.ToolStrip3.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(706, 39)
        Me.ToolStrip3.TabIndex = 401
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'tlexample
        '
        Me.tlexample.Image = My.Resources.Resources.preview
        Me.tlexample.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlexample.Name = "tlexample"
        Me.tlexample.Size = New System.Drawing.Size(182, 36)
        Me.tlexample.Text = "Mostrar Tablas de Ejemplo"
        Me.tlexample.ToolTipText = "Crea el scrip con las posibles tablas"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'tlreplicar
        '
        Me.tlreplicar.Enabled = False
        Me.tlreplicar.Image = My.Resources.Resources.computer_go
        Me.tlreplicar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlreplicar.Name = "tlreplicar"
        Me.tlreplicar.Size = New System.Drawing.Size(174, 36)
        Me.tlreplicar.Text = "Crear Tablas en la Tienda"
        Me.tlreplicar.ToolTipText = "crea esatas tablas en la tienda virtual por primera vez"
        '
        'tlkillall
        '
        Me.tlkillall.Enabled = False
        Me.tlkillall.Image = My.Resources.Resources.deleteii
        Me.tlkillall.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlkillall.Name = "tlkillall"
        Me.tlkillall.Size = New System.Drawing.Size(227, 36)
        Me.tlkillall.Text = "Borrar todas las Tablas en la Tienda"
        Me.tlkillall.ToolTipText = "Elimina toda la data de la tienda"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlmodif, Me.ToolStripSeparator1, Me.tlcancel, Me.tlsave, Me.ToolStripSeparator3, Me.ToolStripSeparator4, Me.tlconect})
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(720, 39)
        Me.ToolStrip2.TabIndex = 400
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tlmodif
        '
        Me.tlmodif.Image = My.Resources.Resources.style_edit
        Me.tlmodif.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlmodif.Name = "tlmodif"
        Me.tlmodif.Size = New System.Drawing.Size(73, 36)
        Me.tlmodif.Text = "Editar"
        Me.tlmodif.ToolTipText = "Modificar Valores"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'tlcancel
        '
        Me.tlcancel.Enabled = False
        Me.tlcancel.Image = My.Resources.Resources.diskcancel
        Me.tlcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcancel.Name = "tlcancel"
        Me.tlcancel.Size = New System.Drawing.Size(139, 36)
        Me.tlcancel.Text = "Cancelar Cambios"
        Me.tlcancel.ToolTipText = "Cancela los cambios"
        '
        'tlsave
        '
        Me.tlsave.Enabled = False
        Me.tlsave.Image = My.Resources.Resources.disk
        Me.tlsave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsave.Name = "tlsave"
        Me.tlsave.Size = New System.Drawing.Size(135, 36)
        Me.tlsave.Text = "Guardar Cambios"
        Me.tlsave.ToolTipText = "Guardar los Cambios"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'tlconect
        '
        Me.tlconect.Image = My.Resources.Resources.connect
        Me.tlconect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlconect.Name = "tlconect"
        Me.tlconect.Size = New System.Drawing.Size(138, 36)
        Me.tlconect.Text = "Verificar Conexión"
        Me.tlconect.ToolTipText = "Verificar Conexión"
        '
        'TiendaVirtualForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 561)
        Me.Controls.Add(Me.g11)
        Me.Controls.Add(Me.pb1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TiendaVirtualForm"
        Me.Text = "Tienda Virtual en la Web"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.g11.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        CType(Me.PictCustomers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pict4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pict2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pict3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbmain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pict1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage13.ResumeLayout(False)
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabControl4.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.pnparametros.ResumeLayout(False)
        Me.pnparametros.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.pnproductos.ResumeLayout(False)
        Me.pnproductos.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage14.ResumeLayout(False)
        Me.TabPage14.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
