Partial Class Plantillado
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Plantillado))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnufile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuexit = New System.Windows.Forms.ToolStripMenuItem()
        Me.c8 = New System.Windows.Forms.NumericUpDown()
        Me.chk8 = New System.Windows.Forms.CheckBox()
        Me.tf2 = New System.Windows.Forms.NumericUpDown()
        Me.c7 = New System.Windows.Forms.NumericUpDown()
        Me.chk7 = New System.Windows.Forms.CheckBox()
        Me.c6 = New System.Windows.Forms.NumericUpDown()
        Me.chk6 = New System.Windows.Forms.CheckBox()
        Me.c5 = New System.Windows.Forms.NumericUpDown()
        Me.chk5 = New System.Windows.Forms.CheckBox()
        Me.nc4 = New System.Windows.Forms.NumericUpDown()
        Me.c4 = New System.Windows.Forms.NumericUpDown()
        Me.chk4 = New System.Windows.Forms.CheckBox()
        Me.nc3 = New System.Windows.Forms.NumericUpDown()
        Me.c3 = New System.Windows.Forms.NumericUpDown()
        Me.chk3 = New System.Windows.Forms.CheckBox()
        Me.c2 = New System.Windows.Forms.NumericUpDown()
        Me.chk2 = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.c1 = New System.Windows.Forms.NumericUpDown()
        Me.chk1 = New System.Windows.Forms.CheckBox()
        Me.t3 = New System.Windows.Forms.NumericUpDown()
        Me.tf1 = New System.Windows.Forms.NumericUpDown()
        Me.e2 = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.e1 = New System.Windows.Forms.NumericUpDown()
        Me.t2 = New System.Windows.Forms.NumericUpDown()
        Me.t1 = New System.Windows.Forms.NumericUpDown()
        Me.e3 = New System.Windows.Forms.NumericUpDown()
        Me.epstotalgen = New System.Windows.Forms.NumericUpDown()
        Me.t4 = New System.Windows.Forms.NumericUpDown()
        Me.Chkserie = New System.Windows.Forms.CheckBox()
        Me.chktipouni = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.chkblack = New System.Windows.Forms.CheckBox()
        Me.chktransporte = New System.Windows.Forms.CheckBox()
        Me.chkcajasbul = New System.Windows.Forms.CheckBox()
        Me.chkvended = New System.Windows.Forms.CheckBox()
        Me.chkmaxitems = New System.Windows.Forms.CheckBox()
        Me.chktitulo = New System.Windows.Forms.CheckBox()
        Me.chktotal = New System.Windows.Forms.CheckBox()
        Me.chkmedios = New System.Windows.Forms.CheckBox()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlfind = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lbltipo = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.lblmodel = New System.Windows.Forms.ToolStripLabel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.paneltitulo = New System.Windows.Forms.Panel()
        Me.chkIncluirLogo = New System.Windows.Forms.CheckBox()
        Me.lblcomnderio = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.nu2logo = New System.Windows.Forms.NumericUpDown()
        Me.nu1logo = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmblogoubica = New System.Windows.Forms.ComboBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.epstotalgen2 = New System.Windows.Forms.NumericUpDown()
        Me.epstotalgen1 = New System.Windows.Forms.NumericUpDown()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.epdestot2 = New System.Windows.Forms.NumericUpDown()
        Me.epdestot1 = New System.Windows.Forms.NumericUpDown()
        Me.chkshowtotPay = New System.Windows.Forms.CheckBox()
        Me.chkshowtaxes = New System.Windows.Forms.CheckBox()
        Me.chkshowsubtot = New System.Windows.Forms.CheckBox()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NafterTotal = New System.Windows.Forms.NumericUpDown()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.epdestot = New System.Windows.Forms.NumericUpDown()
        Me.tf3 = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.e5v = New System.Windows.Forms.NumericUpDown()
        Me.e4v = New System.Windows.Forms.NumericUpDown()
        Me.chkNroPedido = New System.Windows.Forms.CheckBox()
        Me.ChkCondición = New System.Windows.Forms.CheckBox()
        Me.chkFecha = New System.Windows.Forms.CheckBox()
        Me.e3v = New System.Windows.Forms.NumericUpDown()
        Me.e2v = New System.Windows.Forms.NumericUpDown()
        Me.e1v = New System.Windows.Forms.NumericUpDown()
        Me.ChkTelefono = New System.Windows.Forms.CheckBox()
        Me.ChkDirección = New System.Windows.Forms.CheckBox()
        Me.chkRif = New System.Windows.Forms.CheckBox()
        Me.chkCliente = New System.Windows.Forms.CheckBox()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.pborigen = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.chk9 = New System.Windows.Forms.CheckBox()
        Me.c9 = New System.Windows.Forms.NumericUpDown()
        Me.chkTituloItems = New System.Windows.Forms.CheckBox()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.chkx6 = New System.Windows.Forms.CheckBox()
        Me.chkx5 = New System.Windows.Forms.CheckBox()
        Me.cx6 = New System.Windows.Forms.NumericUpDown()
        Me.cx5 = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chkinotra = New System.Windows.Forms.CheckBox()
        Me.chkrecuadros = New System.Windows.Forms.CheckBox()
        Me.chkelaborado = New System.Windows.Forms.CheckBox()
        Me.chkdatacambio = New System.Windows.Forms.CheckBox()
        Me.chkprefijo = New System.Windows.Forms.CheckBox()
        Me.chkmostrartotales = New System.Windows.Forms.CheckBox()
        Me.txtprefijo = New System.Windows.Forms.TextBox()
        Me.chklotes = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.nudocnumber = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ChkNroPedidoIMpreso = New System.Windows.Forms.CheckBox()
        Me.ChkCodeBarDoc = New System.Windows.Forms.CheckBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.MainMenu1.SuspendLayout()
        CType(Me.c8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tf2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nc4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nc3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tf1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.e2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.e1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.e3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.epstotalgen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.paneltitulo.SuspendLayout()
        CType(Me.nu2logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nu1logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.epstotalgen2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.epstotalgen1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.epdestot2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.epdestot1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NafterTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.epdestot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tf3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.e5v, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.e4v, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.e3v, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.e2v, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.e1v, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pborigen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cx6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cx5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.nudocnumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnufile})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(846, 24)
        Me.MainMenu1.TabIndex = 22
        '
        'mnufile
        '
        Me.mnufile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuexit})
        Me.mnufile.Name = "mnufile"
        Me.mnufile.Size = New System.Drawing.Size(60, 20)
        Me.mnufile.Text = "&Archivo"
        '
        'mnuexit
        '
        Me.mnuexit.Name = "mnuexit"
        Me.mnuexit.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnuexit.Size = New System.Drawing.Size(115, 22)
        Me.mnuexit.Text = "&Salir"
        '
        'c8
        '
        Me.c8.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.c8.Location = New System.Drawing.Point(362, 150)
        Me.c8.Maximum = New Decimal(New Integer() {900, 0, 0, 0})
        Me.c8.Name = "c8"
        Me.c8.Size = New System.Drawing.Size(44, 25)
        Me.c8.TabIndex = 38
        Me.c8.Value = New Decimal(New Integer() {540, 0, 0, 0})
        '
        'chk8
        '
        Me.chk8.AutoSize = True
        Me.chk8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.chk8.Location = New System.Drawing.Point(362, 120)
        Me.chk8.Name = "chk8"
        Me.chk8.Size = New System.Drawing.Size(88, 30)
        Me.chk8.TabIndex = 37
        Me.chk8.Text = "Descuento y " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Precio Ajus."
        Me.chk8.UseVisualStyleBackColor = True
        '
        'tf2
        '
        Me.tf2.Location = New System.Drawing.Point(319, 22)
        Me.tf2.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.tf2.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.tf2.Name = "tf2"
        Me.tf2.Size = New System.Drawing.Size(52, 25)
        Me.tf2.TabIndex = 35
        Me.tf2.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'c7
        '
        Me.c7.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.c7.Location = New System.Drawing.Point(690, 150)
        Me.c7.Maximum = New Decimal(New Integer() {900, 0, 0, 0})
        Me.c7.Name = "c7"
        Me.c7.Size = New System.Drawing.Size(44, 25)
        Me.c7.TabIndex = 25
        Me.c7.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'chk7
        '
        Me.chk7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk7.Location = New System.Drawing.Point(690, 118)
        Me.chk7.Name = "chk7"
        Me.chk7.Size = New System.Drawing.Size(66, 32)
        Me.chk7.TabIndex = 24
        Me.chk7.Text = "Tasas (Iva)"
        Me.chk7.UseVisualStyleBackColor = True
        '
        'c6
        '
        Me.c6.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.c6.Location = New System.Drawing.Point(600, 150)
        Me.c6.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.c6.Name = "c6"
        Me.c6.Size = New System.Drawing.Size(44, 25)
        Me.c6.TabIndex = 22
        Me.c6.Value = New Decimal(New Integer() {430, 0, 0, 0})
        '
        'chk6
        '
        Me.chk6.AutoSize = True
        Me.chk6.Checked = True
        Me.chk6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk6.Enabled = False
        Me.chk6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.chk6.Location = New System.Drawing.Point(600, 117)
        Me.chk6.Name = "chk6"
        Me.chk6.Size = New System.Drawing.Size(89, 30)
        Me.chk6.TabIndex = 21
        Me.chk6.Text = "Sub Total" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Moneda Ppal"
        Me.chk6.UseVisualStyleBackColor = True
        '
        'c5
        '
        Me.c5.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.c5.Location = New System.Drawing.Point(271, 150)
        Me.c5.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.c5.Name = "c5"
        Me.c5.Size = New System.Drawing.Size(44, 25)
        Me.c5.TabIndex = 19
        Me.c5.Value = New Decimal(New Integer() {350, 0, 0, 0})
        '
        'chk5
        '
        Me.chk5.AutoSize = True
        Me.chk5.Checked = True
        Me.chk5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk5.Enabled = False
        Me.chk5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.chk5.Location = New System.Drawing.Point(270, 120)
        Me.chk5.Name = "chk5"
        Me.chk5.Size = New System.Drawing.Size(89, 30)
        Me.chk5.TabIndex = 18
        Me.chk5.Text = "Precio Uni. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Moneda Ppal"
        Me.chk5.UseVisualStyleBackColor = True
        '
        'nc4
        '
        Me.nc4.Location = New System.Drawing.Point(206, 173)
        Me.nc4.Name = "nc4"
        Me.nc4.Size = New System.Drawing.Size(44, 25)
        Me.nc4.TabIndex = 17
        Me.nc4.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'c4
        '
        Me.c4.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.c4.Location = New System.Drawing.Point(206, 149)
        Me.c4.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.c4.Name = "c4"
        Me.c4.Size = New System.Drawing.Size(44, 25)
        Me.c4.TabIndex = 16
        Me.c4.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'chk4
        '
        Me.chk4.AutoSize = True
        Me.chk4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk4.Location = New System.Drawing.Point(206, 131)
        Me.chk4.Name = "chk4"
        Me.chk4.Size = New System.Drawing.Size(66, 17)
        Me.chk4.TabIndex = 15
        Me.chk4.Text = "Garantia"
        Me.chk4.UseVisualStyleBackColor = True
        '
        'nc3
        '
        Me.nc3.Location = New System.Drawing.Point(144, 172)
        Me.nc3.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nc3.Name = "nc3"
        Me.nc3.Size = New System.Drawing.Size(44, 25)
        Me.nc3.TabIndex = 14
        Me.nc3.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'c3
        '
        Me.c3.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.c3.Location = New System.Drawing.Point(144, 149)
        Me.c3.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.c3.Name = "c3"
        Me.c3.Size = New System.Drawing.Size(44, 25)
        Me.c3.TabIndex = 13
        Me.c3.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'chk3
        '
        Me.chk3.AutoSize = True
        Me.chk3.Checked = True
        Me.chk3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk3.Enabled = False
        Me.chk3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk3.Location = New System.Drawing.Point(144, 130)
        Me.chk3.Name = "chk3"
        Me.chk3.Size = New System.Drawing.Size(68, 17)
        Me.chk3.TabIndex = 12
        Me.chk3.Text = "Descrip.."
        Me.chk3.UseVisualStyleBackColor = True
        '
        'c2
        '
        Me.c2.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.c2.Location = New System.Drawing.Point(83, 149)
        Me.c2.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.c2.Name = "c2"
        Me.c2.Size = New System.Drawing.Size(44, 25)
        Me.c2.TabIndex = 10
        Me.c2.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'chk2
        '
        Me.chk2.AutoSize = True
        Me.chk2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk2.Location = New System.Drawing.Point(83, 130)
        Me.chk2.Name = "chk2"
        Me.chk2.Size = New System.Drawing.Size(59, 17)
        Me.chk2.TabIndex = 9
        Me.chk2.Text = "Código"
        Me.chk2.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 190)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 17)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "M"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label5.Location = New System.Drawing.Point(11, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(435, 15)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "X: Indica la posición horizontal (Izq-der) de las columnas de (inicio = 0 a fin =8" & _
    "00)"
        '
        'c1
        '
        Me.c1.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.c1.Location = New System.Drawing.Point(30, 150)
        Me.c1.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.c1.Name = "c1"
        Me.c1.Size = New System.Drawing.Size(44, 25)
        Me.c1.TabIndex = 5
        Me.c1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'chk1
        '
        Me.chk1.AutoSize = True
        Me.chk1.Checked = True
        Me.chk1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk1.Enabled = False
        Me.chk1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk1.Location = New System.Drawing.Point(30, 131)
        Me.chk1.Name = "chk1"
        Me.chk1.Size = New System.Drawing.Size(54, 17)
        Me.chk1.TabIndex = 4
        Me.chk1.Text = "Cant.."
        Me.chk1.UseVisualStyleBackColor = True
        '
        't3
        '
        Me.t3.Location = New System.Drawing.Point(319, 53)
        Me.t3.Name = "t3"
        Me.t3.Size = New System.Drawing.Size(52, 25)
        Me.t3.TabIndex = 2
        Me.t3.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'tf1
        '
        Me.tf1.Location = New System.Drawing.Point(739, 42)
        Me.tf1.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.tf1.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.tf1.Name = "tf1"
        Me.tf1.Size = New System.Drawing.Size(52, 25)
        Me.tf1.TabIndex = 37
        Me.tf1.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'e2
        '
        Me.e2.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.e2.Location = New System.Drawing.Point(473, 70)
        Me.e2.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.e2.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.e2.Name = "e2"
        Me.e2.Size = New System.Drawing.Size(52, 25)
        Me.e2.TabIndex = 13
        Me.e2.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(129, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(119, 21)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Alineación Izquierda"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'e1
        '
        Me.e1.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.e1.Location = New System.Drawing.Point(196, 70)
        Me.e1.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.e1.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.e1.Name = "e1"
        Me.e1.Size = New System.Drawing.Size(52, 25)
        Me.e1.TabIndex = 10
        Me.e1.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        't2
        '
        Me.t2.Location = New System.Drawing.Point(734, 196)
        Me.t2.Name = "t2"
        Me.t2.Size = New System.Drawing.Size(57, 25)
        Me.t2.TabIndex = 4
        '
        't1
        '
        Me.t1.Location = New System.Drawing.Point(313, 41)
        Me.t1.Name = "t1"
        Me.t1.Size = New System.Drawing.Size(52, 25)
        Me.t1.TabIndex = 0
        '
        'e3
        '
        Me.e3.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.e3.Location = New System.Drawing.Point(121, 113)
        Me.e3.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.e3.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.e3.Name = "e3"
        Me.e3.Size = New System.Drawing.Size(52, 25)
        Me.e3.TabIndex = 19
        Me.e3.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'epstotalgen
        '
        Me.epstotalgen.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.epstotalgen.Location = New System.Drawing.Point(643, 113)
        Me.epstotalgen.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.epstotalgen.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.epstotalgen.Name = "epstotalgen"
        Me.epstotalgen.Size = New System.Drawing.Size(52, 25)
        Me.epstotalgen.TabIndex = 16
        Me.epstotalgen.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        't4
        '
        Me.t4.Location = New System.Drawing.Point(319, 40)
        Me.t4.Name = "t4"
        Me.t4.Size = New System.Drawing.Size(57, 25)
        Me.t4.TabIndex = 4
        '
        'Chkserie
        '
        Me.Chkserie.AutoSize = True
        Me.Chkserie.Dock = System.Windows.Forms.DockStyle.Left
        Me.Chkserie.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chkserie.Location = New System.Drawing.Point(0, 0)
        Me.Chkserie.Name = "Chkserie"
        Me.Chkserie.Size = New System.Drawing.Size(114, 21)
        Me.Chkserie.TabIndex = 25
        Me.Chkserie.Text = "Numero de Serie "
        Me.Chkserie.UseVisualStyleBackColor = True
        '
        'chktipouni
        '
        Me.chktipouni.AutoSize = True
        Me.chktipouni.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chktipouni.Location = New System.Drawing.Point(423, 3)
        Me.chktipouni.Name = "chktipouni"
        Me.chktipouni.Size = New System.Drawing.Size(123, 17)
        Me.chktipouni.TabIndex = 40
        Me.chktipouni.Text = "Tipo Unidad / Cant"
        Me.chktipouni.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Blue
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(0, 63)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(846, 25)
        Me.Label30.TabIndex = 39
        Me.Label30.Text = "Opciones Generales a Mostrar en Documentos"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkblack
        '
        Me.chkblack.AutoSize = True
        Me.chkblack.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkblack.Location = New System.Drawing.Point(3, 3)
        Me.chkblack.Name = "chkblack"
        Me.chkblack.Size = New System.Drawing.Size(146, 17)
        Me.chkblack.TabIndex = 34
        Me.chkblack.Text = "Numero de Documento"
        Me.chkblack.UseVisualStyleBackColor = True
        '
        'chktransporte
        '
        Me.chktransporte.AutoSize = True
        Me.chktransporte.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chktransporte.Location = New System.Drawing.Point(213, 111)
        Me.chktransporte.Name = "chktransporte"
        Me.chktransporte.Size = New System.Drawing.Size(80, 17)
        Me.chktransporte.TabIndex = 33
        Me.chktransporte.Text = "Transporte"
        Me.chktransporte.UseVisualStyleBackColor = True
        '
        'chkcajasbul
        '
        Me.chkcajasbul.AutoSize = True
        Me.chkcajasbul.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcajasbul.Location = New System.Drawing.Point(213, 84)
        Me.chkcajasbul.Name = "chkcajasbul"
        Me.chkcajasbul.Size = New System.Drawing.Size(93, 17)
        Me.chkcajasbul.TabIndex = 32
        Me.chkcajasbul.Text = "Cajas/ Bultos"
        Me.chkcajasbul.UseVisualStyleBackColor = True
        '
        'chkvended
        '
        Me.chkvended.AutoSize = True
        Me.chkvended.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkvended.Location = New System.Drawing.Point(213, 3)
        Me.chkvended.Name = "chkvended"
        Me.chkvended.Size = New System.Drawing.Size(87, 17)
        Me.chkvended.TabIndex = 31
        Me.chkvended.Text = "Vendedores"
        Me.chkvended.UseVisualStyleBackColor = True
        '
        'chkmaxitems
        '
        Me.chkmaxitems.AutoSize = True
        Me.chkmaxitems.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkmaxitems.Location = New System.Drawing.Point(213, 57)
        Me.chkmaxitems.Name = "chkmaxitems"
        Me.chkmaxitems.Size = New System.Drawing.Size(96, 17)
        Me.chkmaxitems.TabIndex = 30
        Me.chkmaxitems.Text = "Total de Items"
        Me.chkmaxitems.UseVisualStyleBackColor = True
        '
        'chktitulo
        '
        Me.chktitulo.AutoSize = True
        Me.chktitulo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chktitulo.Location = New System.Drawing.Point(213, 30)
        Me.chktitulo.Name = "chktitulo"
        Me.chktitulo.Size = New System.Drawing.Size(178, 17)
        Me.chktitulo.TabIndex = 29
        Me.chktitulo.Text = "Titulo Principal (Encabezados)"
        Me.chktitulo.UseVisualStyleBackColor = True
        '
        'chktotal
        '
        Me.chktotal.AutoSize = True
        Me.chktotal.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chktotal.Location = New System.Drawing.Point(3, 111)
        Me.chktotal.Name = "chktotal"
        Me.chktotal.Size = New System.Drawing.Size(99, 17)
        Me.chktotal.TabIndex = 27
        Me.chktotal.Text = "Total en Letras"
        Me.chktotal.UseVisualStyleBackColor = True
        '
        'chkmedios
        '
        Me.chkmedios.AutoSize = True
        Me.chkmedios.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkmedios.Location = New System.Drawing.Point(3, 84)
        Me.chkmedios.Name = "chkmedios"
        Me.chkmedios.Size = New System.Drawing.Size(109, 17)
        Me.chkmedios.TabIndex = 26
        Me.chkmedios.Text = "Medios de Pago"
        Me.chkmedios.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton6, Me.ToolStripButton5, Me.ToolStripSeparator1, Me.tlfind, Me.ToolStripButton7, Me.ToolStripDropDownButton1, Me.ToolStripLabel1, Me.lbltipo, Me.ToolStripSeparator6, Me.ToolStripLabel3, Me.lblmodel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(846, 39)
        Me.ToolStrip1.TabIndex = 31
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = My.Resources.Resources.disk
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(105, 36)
        Me.ToolStripButton6.Text = "Almacenar"
        Me.ToolStripButton6.ToolTipText = "Guardar Plantilla"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.folder_table
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(113, 36)
        Me.ToolStripButton5.Text = "Por Defecto"
        Me.ToolStripButton5.ToolTipText = "Valores por Defecto"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'tlfind
        '
        Me.tlfind.Image = My.Resources.Resources.search
        Me.tlfind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlfind.Name = "tlfind"
        Me.tlfind.Size = New System.Drawing.Size(79, 36)
        Me.tlfind.Text = "Previa"
        Me.tlfind.ToolTipText = "Vista Previa"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = My.Resources.Resources.printer
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(93, 36)
        Me.ToolStripButton7.Text = "Imprimir"
        Me.ToolStripButton7.ToolTipText = "Imprimir Prueba"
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
        Me.ToolStripLabel1.Size = New System.Drawing.Size(100, 36)
        Me.ToolStripLabel1.Text = "Tipo Documento:"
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
        Me.ToolStripLabel3.Size = New System.Drawing.Size(42, 36)
        Me.ToolStripLabel3.Text = "Estilo:"
        '
        'lblmodel
        '
        Me.lblmodel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblmodel.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblmodel.Name = "lblmodel"
        Me.lblmodel.Size = New System.Drawing.Size(73, 36)
        Me.lblmodel.Text = "Forma Libre"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.LinkLabel1)
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Controls.Add(Me.t1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel6.Location = New System.Drawing.Point(3, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(826, 246)
        Me.Panel6.TabIndex = 34
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LinkLabel1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LinkLabel1.Location = New System.Drawing.Point(0, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(573, 21)
        Me.LinkLabel1.TabIndex = 450
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "1. Separación entre el borde superior de la hoja, hasta inicio de Impresión."
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(305, 25)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Cantidad de Lineas"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.Controls.Add(Me.LinkLabel6)
        Me.Panel7.Controls.Add(Me.Label13)
        Me.Panel7.Controls.Add(Me.t4)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel7.Location = New System.Drawing.Point(3, 3)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(826, 246)
        Me.Panel7.TabIndex = 37
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.LinkLabel6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LinkLabel6.Location = New System.Drawing.Point(0, 0)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(579, 21)
        Me.LinkLabel6.TabIndex = 455
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "6. Cantidad de lineas de avance de papel despues del cierre de documento."
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(10, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(305, 25)
        Me.Label13.TabIndex = 41
        Me.Label13.Text = "Cantidad de Lineas"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'paneltitulo
        '
        Me.paneltitulo.BackColor = System.Drawing.Color.Transparent
        Me.paneltitulo.Controls.Add(Me.chkIncluirLogo)
        Me.paneltitulo.Controls.Add(Me.lblcomnderio)
        Me.paneltitulo.Controls.Add(Me.LinkLabel2)
        Me.paneltitulo.Controls.Add(Me.Label18)
        Me.paneltitulo.Controls.Add(Me.Label17)
        Me.paneltitulo.Controls.Add(Me.nu2logo)
        Me.paneltitulo.Controls.Add(Me.nu1logo)
        Me.paneltitulo.Controls.Add(Me.Label16)
        Me.paneltitulo.Controls.Add(Me.Label15)
        Me.paneltitulo.Controls.Add(Me.cmblogoubica)
        Me.paneltitulo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.paneltitulo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.paneltitulo.Location = New System.Drawing.Point(3, 3)
        Me.paneltitulo.Name = "paneltitulo"
        Me.paneltitulo.Size = New System.Drawing.Size(826, 246)
        Me.paneltitulo.TabIndex = 33
        '
        'chkIncluirLogo
        '
        Me.chkIncluirLogo.AutoSize = True
        Me.chkIncluirLogo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncluirLogo.Location = New System.Drawing.Point(23, 48)
        Me.chkIncluirLogo.Name = "chkIncluirLogo"
        Me.chkIncluirLogo.Size = New System.Drawing.Size(87, 17)
        Me.chkIncluirLogo.TabIndex = 454
        Me.chkIncluirLogo.Text = "Incluir Logo"
        Me.chkIncluirLogo.UseVisualStyleBackColor = True
        '
        'lblcomnderio
        '
        Me.lblcomnderio.AutoSize = True
        Me.lblcomnderio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomnderio.Location = New System.Drawing.Point(548, 35)
        Me.lblcomnderio.Name = "lblcomnderio"
        Me.lblcomnderio.Size = New System.Drawing.Size(13, 15)
        Me.lblcomnderio.TabIndex = 452
        Me.lblcomnderio.Text = "0"
        Me.lblcomnderio.Visible = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.LinkLabel2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LinkLabel2.Location = New System.Drawing.Point(0, 0)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(65, 21)
        Me.LinkLabel2.TabIndex = 451
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "2. Logo"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(383, 63)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(22, 12)
        Me.Label18.TabIndex = 379
        Me.Label18.Text = "Alto"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(269, 64)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 12)
        Me.Label17.TabIndex = 378
        Me.Label17.Text = "Ancho"
        '
        'nu2logo
        '
        Me.nu2logo.Location = New System.Drawing.Point(416, 58)
        Me.nu2logo.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.nu2logo.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nu2logo.Name = "nu2logo"
        Me.nu2logo.Size = New System.Drawing.Size(52, 25)
        Me.nu2logo.TabIndex = 377
        Me.nu2logo.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nu1logo
        '
        Me.nu1logo.Location = New System.Drawing.Point(313, 57)
        Me.nu1logo.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.nu1logo.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nu1logo.Name = "nu1logo"
        Me.nu1logo.Size = New System.Drawing.Size(52, 25)
        Me.nu1logo.TabIndex = 376
        Me.nu1logo.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(162, 61)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(99, 15)
        Me.Label16.TabIndex = 375
        Me.Label16.Text = "Tamaño del Logo"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(154, 35)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(106, 15)
        Me.Label15.TabIndex = 374
        Me.Label15.Text = "Ubicación de Logo"
        '
        'cmblogoubica
        '
        Me.cmblogoubica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblogoubica.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmblogoubica.FormattingEnabled = True
        Me.cmblogoubica.Location = New System.Drawing.Point(266, 32)
        Me.cmblogoubica.MaxLength = 70
        Me.cmblogoubica.Name = "cmblogoubica"
        Me.cmblogoubica.Size = New System.Drawing.Size(276, 23)
        Me.cmblogoubica.TabIndex = 373
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.Label43)
        Me.Panel5.Controls.Add(Me.Label41)
        Me.Panel5.Controls.Add(Me.PictureBox18)
        Me.Panel5.Controls.Add(Me.Label39)
        Me.Panel5.Controls.Add(Me.Label40)
        Me.Panel5.Controls.Add(Me.epstotalgen2)
        Me.Panel5.Controls.Add(Me.epstotalgen1)
        Me.Panel5.Controls.Add(Me.Label36)
        Me.Panel5.Controls.Add(Me.Label21)
        Me.Panel5.Controls.Add(Me.PictureBox1)
        Me.Panel5.Controls.Add(Me.Label29)
        Me.Panel5.Controls.Add(Me.Label31)
        Me.Panel5.Controls.Add(Me.epdestot2)
        Me.Panel5.Controls.Add(Me.epdestot1)
        Me.Panel5.Controls.Add(Me.chkshowtotPay)
        Me.Panel5.Controls.Add(Me.chkshowtaxes)
        Me.Panel5.Controls.Add(Me.chkshowsubtot)
        Me.Panel5.Controls.Add(Me.PictureBox16)
        Me.Panel5.Controls.Add(Me.Label32)
        Me.Panel5.Controls.Add(Me.Label34)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Controls.Add(Me.NafterTotal)
        Me.Panel5.Controls.Add(Me.LinkLabel5)
        Me.Panel5.Controls.Add(Me.epdestot)
        Me.Panel5.Controls.Add(Me.tf3)
        Me.Panel5.Controls.Add(Me.Label26)
        Me.Panel5.Controls.Add(Me.e3)
        Me.Panel5.Controls.Add(Me.epstotalgen)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel5.Location = New System.Drawing.Point(3, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(826, 246)
        Me.Panel5.TabIndex = 36
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(524, 47)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(171, 17)
        Me.Label43.TabIndex = 509
        Me.Label43.Text = "Montos de Valores Totales"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(333, 47)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(118, 17)
        Me.Label41.TabIndex = 508
        Me.Label41.Text = "Titulos de Totales"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox18
        '
        Me.PictureBox18.Image = My.Resources.Resources.text_align_right
        Me.PictureBox18.Location = New System.Drawing.Point(589, 85)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox18.TabIndex = 506
        Me.PictureBox18.TabStop = False
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Silver
        Me.Label39.Location = New System.Drawing.Point(591, 85)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(104, 25)
        Me.Label39.TabIndex = 505
        Me.Label39.Text = "Posición"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(576, 64)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(119, 21)
        Me.Label40.TabIndex = 504
        Me.Label40.Text = "Alineación Derecha"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'epstotalgen2
        '
        Me.epstotalgen2.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.epstotalgen2.Location = New System.Drawing.Point(643, 169)
        Me.epstotalgen2.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.epstotalgen2.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.epstotalgen2.Name = "epstotalgen2"
        Me.epstotalgen2.Size = New System.Drawing.Size(52, 25)
        Me.epstotalgen2.TabIndex = 503
        Me.epstotalgen2.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'epstotalgen1
        '
        Me.epstotalgen1.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.epstotalgen1.Location = New System.Drawing.Point(643, 141)
        Me.epstotalgen1.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.epstotalgen1.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.epstotalgen1.Name = "epstotalgen1"
        Me.epstotalgen1.Size = New System.Drawing.Size(52, 25)
        Me.epstotalgen1.TabIndex = 502
        Me.epstotalgen1.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(43, 47)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(130, 17)
        Me.Label36.TabIndex = 497
        Me.Label36.Text = "Conceptos y Cobros"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(225, 92)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(87, 21)
        Me.Label21.TabIndex = 496
        Me.Label21.Text = "Muestra Titulo"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.text_align_right
        Me.PictureBox1.Location = New System.Drawing.Point(344, 85)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 494
        Me.PictureBox1.TabStop = False
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Silver
        Me.Label29.Location = New System.Drawing.Point(346, 85)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(104, 25)
        Me.Label29.TabIndex = 493
        Me.Label29.Text = "Posición"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label31.Location = New System.Drawing.Point(331, 64)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(119, 21)
        Me.Label31.TabIndex = 492
        Me.Label31.Text = "Alineación Derecha"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'epdestot2
        '
        Me.epdestot2.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.epdestot2.Location = New System.Drawing.Point(398, 169)
        Me.epdestot2.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.epdestot2.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.epdestot2.Name = "epdestot2"
        Me.epdestot2.Size = New System.Drawing.Size(52, 25)
        Me.epdestot2.TabIndex = 491
        Me.epdestot2.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'epdestot1
        '
        Me.epdestot1.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.epdestot1.Location = New System.Drawing.Point(398, 141)
        Me.epdestot1.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.epdestot1.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.epdestot1.Name = "epdestot1"
        Me.epdestot1.Size = New System.Drawing.Size(52, 25)
        Me.epdestot1.TabIndex = 490
        Me.epdestot1.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'chkshowtotPay
        '
        Me.chkshowtotPay.AutoSize = True
        Me.chkshowtotPay.Checked = True
        Me.chkshowtotPay.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkshowtotPay.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkshowtotPay.Location = New System.Drawing.Point(228, 172)
        Me.chkshowtotPay.Name = "chkshowtotPay"
        Me.chkshowtotPay.Size = New System.Drawing.Size(96, 19)
        Me.chkshowtotPay.TabIndex = 489
        Me.chkshowtotPay.Text = "Total a Pagar"
        Me.chkshowtotPay.UseVisualStyleBackColor = True
        '
        'chkshowtaxes
        '
        Me.chkshowtaxes.AutoSize = True
        Me.chkshowtaxes.Checked = True
        Me.chkshowtaxes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkshowtaxes.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkshowtaxes.Location = New System.Drawing.Point(228, 144)
        Me.chkshowtaxes.Name = "chkshowtaxes"
        Me.chkshowtaxes.Size = New System.Drawing.Size(84, 19)
        Me.chkshowtaxes.TabIndex = 488
        Me.chkshowtaxes.Text = "Impuestos"
        Me.chkshowtaxes.UseVisualStyleBackColor = True
        '
        'chkshowsubtot
        '
        Me.chkshowsubtot.AutoSize = True
        Me.chkshowsubtot.Checked = True
        Me.chkshowsubtot.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkshowsubtot.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkshowsubtot.Location = New System.Drawing.Point(228, 116)
        Me.chkshowsubtot.Name = "chkshowsubtot"
        Me.chkshowsubtot.Size = New System.Drawing.Size(77, 19)
        Me.chkshowsubtot.TabIndex = 487
        Me.chkshowsubtot.Text = "Sub Total"
        Me.chkshowsubtot.UseVisualStyleBackColor = True
        '
        'PictureBox16
        '
        Me.PictureBox16.Image = My.Resources.Resources.text_align_left
        Me.PictureBox16.Location = New System.Drawing.Point(64, 85)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox16.TabIndex = 479
        Me.PictureBox16.TabStop = False
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Silver
        Me.Label32.Location = New System.Drawing.Point(69, 85)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(104, 25)
        Me.Label32.TabIndex = 478
        Me.Label32.Text = "Posición"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(54, 64)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(119, 21)
        Me.Label34.TabIndex = 476
        Me.Label34.Text = "Alineación Izquierda"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(57, 208)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(466, 25)
        Me.Label3.TabIndex = 456
        Me.Label3.Text = "Cantidad de Lineas despues de totales antes del final de documento"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NafterTotal
        '
        Me.NafterTotal.Location = New System.Drawing.Point(527, 208)
        Me.NafterTotal.Name = "NafterTotal"
        Me.NafterTotal.Size = New System.Drawing.Size(57, 25)
        Me.NafterTotal.TabIndex = 455
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.LinkLabel5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LinkLabel5.Location = New System.Drawing.Point(0, 0)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(256, 21)
        Me.LinkLabel5.TabIndex = 454
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "5. Cierre de documento y totales"
        '
        'epdestot
        '
        Me.epdestot.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.epdestot.Location = New System.Drawing.Point(398, 113)
        Me.epdestot.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.epdestot.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.epdestot.Name = "epdestot"
        Me.epdestot.Size = New System.Drawing.Size(52, 25)
        Me.epdestot.TabIndex = 41
        Me.epdestot.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'tf3
        '
        Me.tf3.Location = New System.Drawing.Point(416, 3)
        Me.tf3.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.tf3.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.tf3.Name = "tf3"
        Me.tf3.Size = New System.Drawing.Size(52, 25)
        Me.tf3.TabIndex = 39
        Me.tf3.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(278, 3)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(136, 25)
        Me.Label26.TabIndex = 40
        Me.Label26.Text = "Tamaño de Letra"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.PictureBox17)
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.e5v)
        Me.Panel3.Controls.Add(Me.e4v)
        Me.Panel3.Controls.Add(Me.chkNroPedido)
        Me.Panel3.Controls.Add(Me.ChkCondición)
        Me.Panel3.Controls.Add(Me.chkFecha)
        Me.Panel3.Controls.Add(Me.e3v)
        Me.Panel3.Controls.Add(Me.e2v)
        Me.Panel3.Controls.Add(Me.e1v)
        Me.Panel3.Controls.Add(Me.ChkTelefono)
        Me.Panel3.Controls.Add(Me.ChkDirección)
        Me.Panel3.Controls.Add(Me.chkRif)
        Me.Panel3.Controls.Add(Me.chkCliente)
        Me.Panel3.Controls.Add(Me.LinkLabel3)
        Me.Panel3.Controls.Add(Me.pborigen)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Label33)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.tf1)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.e2)
        Me.Panel3.Controls.Add(Me.t2)
        Me.Panel3.Controls.Add(Me.e1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(826, 246)
        Me.Panel3.TabIndex = 34
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(300, 49)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(87, 21)
        Me.Label10.TabIndex = 474
        Me.Label10.Text = "Muestra Titulo"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(23, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(87, 21)
        Me.Label9.TabIndex = 473
        Me.Label9.Text = "Muestra Titulo"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox17
        '
        Me.PictureBox17.Image = My.Resources.Resources.text_align_right
        Me.PictureBox17.Location = New System.Drawing.Point(419, 42)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 472
        Me.PictureBox17.TabStop = False
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Silver
        Me.Label19.Location = New System.Drawing.Point(421, 42)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(104, 25)
        Me.Label19.TabIndex = 470
        Me.Label19.Text = "Posición"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(406, 21)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(119, 21)
        Me.Label20.TabIndex = 469
        Me.Label20.Text = "Alineación Derecha"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'e5v
        '
        Me.e5v.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.e5v.Location = New System.Drawing.Point(473, 126)
        Me.e5v.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.e5v.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.e5v.Name = "e5v"
        Me.e5v.Size = New System.Drawing.Size(52, 25)
        Me.e5v.TabIndex = 467
        Me.e5v.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'e4v
        '
        Me.e4v.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.e4v.Location = New System.Drawing.Point(473, 98)
        Me.e4v.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.e4v.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.e4v.Name = "e4v"
        Me.e4v.Size = New System.Drawing.Size(52, 25)
        Me.e4v.TabIndex = 466
        Me.e4v.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'chkNroPedido
        '
        Me.chkNroPedido.AutoSize = True
        Me.chkNroPedido.Checked = True
        Me.chkNroPedido.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNroPedido.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkNroPedido.Location = New System.Drawing.Point(303, 129)
        Me.chkNroPedido.Name = "chkNroPedido"
        Me.chkNroPedido.Size = New System.Drawing.Size(105, 19)
        Me.chkNroPedido.TabIndex = 464
        Me.chkNroPedido.Text = "Nro de Pedido"
        Me.chkNroPedido.UseVisualStyleBackColor = True
        '
        'ChkCondición
        '
        Me.ChkCondición.AutoSize = True
        Me.ChkCondición.Checked = True
        Me.ChkCondición.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkCondición.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkCondición.Location = New System.Drawing.Point(303, 101)
        Me.ChkCondición.Name = "ChkCondición"
        Me.ChkCondición.Size = New System.Drawing.Size(127, 19)
        Me.ChkCondición.TabIndex = 463
        Me.ChkCondición.Text = "Condición de Pago"
        Me.ChkCondición.UseVisualStyleBackColor = True
        '
        'chkFecha
        '
        Me.chkFecha.AutoSize = True
        Me.chkFecha.Checked = True
        Me.chkFecha.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFecha.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkFecha.Location = New System.Drawing.Point(303, 73)
        Me.chkFecha.Name = "chkFecha"
        Me.chkFecha.Size = New System.Drawing.Size(58, 19)
        Me.chkFecha.TabIndex = 462
        Me.chkFecha.Text = "Fecha"
        Me.chkFecha.UseVisualStyleBackColor = True
        '
        'e3v
        '
        Me.e3v.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.e3v.Location = New System.Drawing.Point(196, 155)
        Me.e3v.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.e3v.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.e3v.Name = "e3v"
        Me.e3v.Size = New System.Drawing.Size(52, 25)
        Me.e3v.TabIndex = 460
        Me.e3v.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'e2v
        '
        Me.e2v.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.e2v.Location = New System.Drawing.Point(196, 126)
        Me.e2v.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.e2v.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.e2v.Name = "e2v"
        Me.e2v.Size = New System.Drawing.Size(52, 25)
        Me.e2v.TabIndex = 459
        Me.e2v.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'e1v
        '
        Me.e1v.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.e1v.Location = New System.Drawing.Point(196, 98)
        Me.e1v.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.e1v.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.e1v.Name = "e1v"
        Me.e1v.Size = New System.Drawing.Size(52, 25)
        Me.e1v.TabIndex = 458
        Me.e1v.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'ChkTelefono
        '
        Me.ChkTelefono.AutoSize = True
        Me.ChkTelefono.Checked = True
        Me.ChkTelefono.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkTelefono.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkTelefono.Location = New System.Drawing.Point(26, 158)
        Me.ChkTelefono.Name = "ChkTelefono"
        Me.ChkTelefono.Size = New System.Drawing.Size(136, 19)
        Me.ChkTelefono.TabIndex = 457
        Me.ChkTelefono.Text = "Teléfono del cliente"
        Me.ChkTelefono.UseVisualStyleBackColor = True
        '
        'ChkDirección
        '
        Me.ChkDirección.AutoSize = True
        Me.ChkDirección.Checked = True
        Me.ChkDirección.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkDirección.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkDirección.Location = New System.Drawing.Point(26, 129)
        Me.ChkDirección.Name = "ChkDirección"
        Me.ChkDirección.Size = New System.Drawing.Size(141, 19)
        Me.ChkDirección.TabIndex = 456
        Me.ChkDirección.Text = "Dirección del Cliente"
        Me.ChkDirección.UseVisualStyleBackColor = True
        '
        'chkRif
        '
        Me.chkRif.AutoSize = True
        Me.chkRif.Checked = True
        Me.chkRif.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRif.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkRif.Location = New System.Drawing.Point(26, 101)
        Me.chkRif.Name = "chkRif"
        Me.chkRif.Size = New System.Drawing.Size(167, 19)
        Me.chkRif.TabIndex = 455
        Me.chkRif.Text = "Registro Fiscal del Cliente"
        Me.chkRif.UseVisualStyleBackColor = True
        '
        'chkCliente
        '
        Me.chkCliente.AutoSize = True
        Me.chkCliente.Checked = True
        Me.chkCliente.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCliente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkCliente.Location = New System.Drawing.Point(26, 73)
        Me.chkCliente.Name = "chkCliente"
        Me.chkCliente.Size = New System.Drawing.Size(134, 19)
        Me.chkCliente.TabIndex = 454
        Me.chkCliente.Text = "Nombre del Cliente"
        Me.chkCliente.UseVisualStyleBackColor = True
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.LinkLabel3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LinkLabel3.Location = New System.Drawing.Point(0, 0)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(157, 21)
        Me.LinkLabel3.TabIndex = 452
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "3. Datos del Cliente"
        '
        'pborigen
        '
        Me.pborigen.Image = My.Resources.Resources.text_align_left
        Me.pborigen.Location = New System.Drawing.Point(139, 42)
        Me.pborigen.Name = "pborigen"
        Me.pborigen.Size = New System.Drawing.Size(25, 25)
        Me.pborigen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pborigen.TabIndex = 354
        Me.pborigen.TabStop = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Silver
        Me.Label8.Location = New System.Drawing.Point(144, 42)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 25)
        Me.Label8.TabIndex = 51
        Me.Label8.Text = "Posición"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label33.Location = New System.Drawing.Point(612, 42)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(123, 25)
        Me.Label33.TabIndex = 50
        Me.Label33.Text = "Tamaño de Letra"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(581, 196)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(147, 25)
        Me.Label24.TabIndex = 40
        Me.Label24.Text = "Cantidad de Lineas"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Red
        Me.Label23.Location = New System.Drawing.Point(152, 196)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(421, 25)
        Me.Label23.TabIndex = 39
        Me.Label23.Text = "Separación entre Datos de Cliente hasta Inicio de Items "
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.PictureBox15)
        Me.Panel4.Controls.Add(Me.chk9)
        Me.Panel4.Controls.Add(Me.c9)
        Me.Panel4.Controls.Add(Me.chkTituloItems)
        Me.Panel4.Controls.Add(Me.LinkLabel4)
        Me.Panel4.Controls.Add(Me.PictureBox2)
        Me.Panel4.Controls.Add(Me.PictureBox11)
        Me.Panel4.Controls.Add(Me.PictureBox10)
        Me.Panel4.Controls.Add(Me.PictureBox9)
        Me.Panel4.Controls.Add(Me.PictureBox8)
        Me.Panel4.Controls.Add(Me.PictureBox7)
        Me.Panel4.Controls.Add(Me.PictureBox6)
        Me.Panel4.Controls.Add(Me.PictureBox4)
        Me.Panel4.Controls.Add(Me.PictureBox5)
        Me.Panel4.Controls.Add(Me.PictureBox3)
        Me.Panel4.Controls.Add(Me.chk7)
        Me.Panel4.Controls.Add(Me.chk6)
        Me.Panel4.Controls.Add(Me.chkx6)
        Me.Panel4.Controls.Add(Me.chkx5)
        Me.Panel4.Controls.Add(Me.cx6)
        Me.Panel4.Controls.Add(Me.cx5)
        Me.Panel4.Controls.Add(Me.chk5)
        Me.Panel4.Controls.Add(Me.chk4)
        Me.Panel4.Controls.Add(Me.chk2)
        Me.Panel4.Controls.Add(Me.Label22)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.Label35)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.tf2)
        Me.Panel4.Controls.Add(Me.c8)
        Me.Panel4.Controls.Add(Me.chk1)
        Me.Panel4.Controls.Add(Me.chk8)
        Me.Panel4.Controls.Add(Me.t3)
        Me.Panel4.Controls.Add(Me.c1)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.c2)
        Me.Panel4.Controls.Add(Me.chk3)
        Me.Panel4.Controls.Add(Me.c3)
        Me.Panel4.Controls.Add(Me.nc3)
        Me.Panel4.Controls.Add(Me.c7)
        Me.Panel4.Controls.Add(Me.c4)
        Me.Panel4.Controls.Add(Me.nc4)
        Me.Panel4.Controls.Add(Me.c6)
        Me.Panel4.Controls.Add(Me.c5)
        Me.Panel4.Controls.Add(Me.Label27)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(826, 246)
        Me.Panel4.TabIndex = 35
        '
        'PictureBox15
        '
        Me.PictureBox15.Image = My.Resources.Resources.text_align_right
        Me.PictureBox15.Location = New System.Drawing.Point(778, 177)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox15.TabIndex = 457
        Me.PictureBox15.TabStop = False
        '
        'chk9
        '
        Me.chk9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk9.Location = New System.Drawing.Point(759, 120)
        Me.chk9.Name = "chk9"
        Me.chk9.Size = New System.Drawing.Size(61, 30)
        Me.chk9.TabIndex = 455
        Me.chk9.Text = "Nro. Piezas"
        Me.chk9.UseVisualStyleBackColor = True
        '
        'c9
        '
        Me.c9.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.c9.Location = New System.Drawing.Point(759, 150)
        Me.c9.Maximum = New Decimal(New Integer() {900, 0, 0, 0})
        Me.c9.Name = "c9"
        Me.c9.Size = New System.Drawing.Size(44, 25)
        Me.c9.TabIndex = 456
        Me.c9.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'chkTituloItems
        '
        Me.chkTituloItems.AutoSize = True
        Me.chkTituloItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTituloItems.Location = New System.Drawing.Point(606, 22)
        Me.chkTituloItems.Name = "chkTituloItems"
        Me.chkTituloItems.Size = New System.Drawing.Size(150, 17)
        Me.chkTituloItems.TabIndex = 454
        Me.chkTituloItems.Text = "No Mostrar Titulo de Items"
        Me.chkTituloItems.UseVisualStyleBackColor = True
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.LinkLabel4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LinkLabel4.Location = New System.Drawing.Point(0, 0)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(192, 21)
        Me.LinkLabel4.TabIndex = 453
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "4. Descripciones e Items"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.text_align_right
        Me.PictureBox2.Location = New System.Drawing.Point(362, 178)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 366
        Me.PictureBox2.TabStop = False
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = My.Resources.Resources.text_align_left
        Me.PictureBox11.Location = New System.Drawing.Point(690, 178)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 365
        Me.PictureBox11.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = My.Resources.Resources.text_align_right
        Me.PictureBox10.Location = New System.Drawing.Point(600, 178)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox10.TabIndex = 364
        Me.PictureBox10.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = My.Resources.Resources.text_align_right
        Me.PictureBox9.Location = New System.Drawing.Point(524, 178)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox9.TabIndex = 363
        Me.PictureBox9.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = My.Resources.Resources.text_align_right
        Me.PictureBox8.Location = New System.Drawing.Point(448, 180)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.TabIndex = 362
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = My.Resources.Resources.text_align_right
        Me.PictureBox7.Location = New System.Drawing.Point(271, 178)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 361
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = My.Resources.Resources.text_align_left
        Me.PictureBox6.Location = New System.Drawing.Point(206, 199)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 360
        Me.PictureBox6.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.text_align_right
        Me.PictureBox4.Location = New System.Drawing.Point(30, 177)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 359
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.text_align_left
        Me.PictureBox5.Location = New System.Drawing.Point(144, 198)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 358
        Me.PictureBox5.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.text_align_left
        Me.PictureBox3.Location = New System.Drawing.Point(83, 177)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 356
        Me.PictureBox3.TabStop = False
        '
        'chkx6
        '
        Me.chkx6.AutoSize = True
        Me.chkx6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.chkx6.Location = New System.Drawing.Point(524, 118)
        Me.chkx6.Name = "chkx6"
        Me.chkx6.Size = New System.Drawing.Size(79, 30)
        Me.chkx6.TabIndex = 55
        Me.chkx6.Text = "Precio Uni. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Moneda B"
        Me.chkx6.UseVisualStyleBackColor = True
        '
        'chkx5
        '
        Me.chkx5.AutoSize = True
        Me.chkx5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.chkx5.Location = New System.Drawing.Point(448, 120)
        Me.chkx5.Name = "chkx5"
        Me.chkx5.Size = New System.Drawing.Size(79, 30)
        Me.chkx5.TabIndex = 51
        Me.chkx5.Text = "Precio Uni. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Moneda A"
        Me.chkx5.UseVisualStyleBackColor = True
        '
        'cx6
        '
        Me.cx6.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.cx6.Location = New System.Drawing.Point(524, 150)
        Me.cx6.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.cx6.Name = "cx6"
        Me.cx6.Size = New System.Drawing.Size(44, 25)
        Me.cx6.TabIndex = 56
        Me.cx6.Value = New Decimal(New Integer() {350, 0, 0, 0})
        '
        'cx5
        '
        Me.cx5.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.cx5.Location = New System.Drawing.Point(448, 150)
        Me.cx5.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.cx5.Name = "cx5"
        Me.cx5.Size = New System.Drawing.Size(44, 25)
        Me.cx5.TabIndex = 52
        Me.cx5.Value = New Decimal(New Integer() {350, 0, 0, 0})
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Gray
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(12, 53)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(303, 25)
        Me.Label22.TabIndex = 50
        Me.Label22.Text = "Cantidad de Items Maximos"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(166, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(149, 25)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "Tamaño de Letra"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(9, 169)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(16, 17)
        Me.Label35.TabIndex = 47
        Me.Label35.Text = "X"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(11, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(254, 15)
        Me.Label2.TabIndex = 45
        Me.Label2.Text = "M: Maximos caracteres permitidos en columna"
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Red
        Me.Label27.Location = New System.Drawing.Point(377, 55)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(400, 22)
        Me.Label27.TabIndex = 43
        Me.Label27.Text = "Determina el alto de la hoja por el numero de Items"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkinotra
        '
        Me.chkinotra.AutoSize = True
        Me.chkinotra.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkinotra.Location = New System.Drawing.Point(423, 111)
        Me.chkinotra.Name = "chkinotra"
        Me.chkinotra.Size = New System.Drawing.Size(157, 19)
        Me.chkinotra.TabIndex = 51
        Me.chkinotra.Text = "Leyenda de otra Moneda"
        Me.chkinotra.UseVisualStyleBackColor = True
        '
        'chkrecuadros
        '
        Me.chkrecuadros.AutoSize = True
        Me.chkrecuadros.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkrecuadros.Location = New System.Drawing.Point(633, 30)
        Me.chkrecuadros.Name = "chkrecuadros"
        Me.chkrecuadros.Size = New System.Drawing.Size(133, 17)
        Me.chkrecuadros.TabIndex = 50
        Me.chkrecuadros.Text = "Mostrar Rectangulos"
        Me.chkrecuadros.UseVisualStyleBackColor = True
        '
        'chkelaborado
        '
        Me.chkelaborado.AutoSize = True
        Me.chkelaborado.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkelaborado.Location = New System.Drawing.Point(633, 3)
        Me.chkelaborado.Name = "chkelaborado"
        Me.chkelaborado.Size = New System.Drawing.Size(143, 17)
        Me.chkelaborado.TabIndex = 49
        Me.chkelaborado.Text = "Mostrar Linea de Firma"
        Me.chkelaborado.UseVisualStyleBackColor = True
        '
        'chkdatacambio
        '
        Me.chkdatacambio.AutoSize = True
        Me.chkdatacambio.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkdatacambio.Location = New System.Drawing.Point(423, 84)
        Me.chkdatacambio.Name = "chkdatacambio"
        Me.chkdatacambio.Size = New System.Drawing.Size(164, 19)
        Me.chkdatacambio.TabIndex = 48
        Me.chkdatacambio.Text = "Datos de cambio/Moneda"
        Me.chkdatacambio.UseVisualStyleBackColor = True
        '
        'chkprefijo
        '
        Me.chkprefijo.AutoSize = True
        Me.chkprefijo.Dock = System.Windows.Forms.DockStyle.Left
        Me.chkprefijo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkprefijo.Location = New System.Drawing.Point(0, 0)
        Me.chkprefijo.Name = "chkprefijo"
        Me.chkprefijo.Size = New System.Drawing.Size(62, 21)
        Me.chkprefijo.TabIndex = 46
        Me.chkprefijo.Text = "Prefijo "
        Me.chkprefijo.UseVisualStyleBackColor = True
        '
        'chkmostrartotales
        '
        Me.chkmostrartotales.AutoSize = True
        Me.chkmostrartotales.Checked = True
        Me.chkmostrartotales.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkmostrartotales.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkmostrartotales.Location = New System.Drawing.Point(423, 57)
        Me.chkmostrartotales.Name = "chkmostrartotales"
        Me.chkmostrartotales.Size = New System.Drawing.Size(150, 19)
        Me.chkmostrartotales.TabIndex = 44
        Me.chkmostrartotales.Text = "Mostrar totales finales"
        Me.chkmostrartotales.UseVisualStyleBackColor = True
        '
        'txtprefijo
        '
        Me.txtprefijo.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtprefijo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprefijo.Location = New System.Drawing.Point(160, 0)
        Me.txtprefijo.MaxLength = 5
        Me.txtprefijo.Name = "txtprefijo"
        Me.txtprefijo.Size = New System.Drawing.Size(44, 22)
        Me.txtprefijo.TabIndex = 47
        Me.txtprefijo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chklotes
        '
        Me.chklotes.AutoSize = True
        Me.chklotes.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chklotes.Location = New System.Drawing.Point(423, 30)
        Me.chklotes.Name = "chklotes"
        Me.chklotes.Size = New System.Drawing.Size(122, 17)
        Me.chklotes.TabIndex = 42
        Me.chklotes.Text = "Lote y Vencimiento"
        Me.chklotes.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 88)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 142.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(846, 433)
        Me.TableLayoutPanel3.TabIndex = 34
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.ChkNroPedidoIMpreso, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ChkCodeBarDoc, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel8, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chkrecuadros, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chkinotra, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.chkelaborado, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel9, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.chkblack, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chkmedios, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.chkdatacambio, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.chktotal, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.chkvended, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chktitulo, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chktipouni, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chkmaxitems, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.chkcajasbul, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.chktransporte, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.chklotes, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chkmostrartotales, 2, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(840, 136)
        Me.TableLayoutPanel1.TabIndex = 35
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.nudocnumber)
        Me.Panel2.Controls.Add(Me.CheckBox1)
        Me.Panel2.Location = New System.Drawing.Point(633, 111)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(185, 19)
        Me.Panel2.TabIndex = 40
        '
        'nudocnumber
        '
        Me.nudocnumber.Dock = System.Windows.Forms.DockStyle.Right
        Me.nudocnumber.Location = New System.Drawing.Point(133, 0)
        Me.nudocnumber.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudocnumber.Name = "nudocnumber"
        Me.nudocnumber.Size = New System.Drawing.Size(52, 20)
        Me.nudocnumber.TabIndex = 47
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckBox1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(0, 0)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(130, 19)
        Me.CheckBox1.TabIndex = 46
        Me.CheckBox1.Text = "Digitos en Nro. Doc."
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'ChkNroPedidoIMpreso
        '
        Me.ChkNroPedidoIMpreso.AutoSize = True
        Me.ChkNroPedidoIMpreso.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkNroPedidoIMpreso.Location = New System.Drawing.Point(633, 84)
        Me.ChkNroPedidoIMpreso.Name = "ChkNroPedidoIMpreso"
        Me.ChkNroPedidoIMpreso.Size = New System.Drawing.Size(122, 17)
        Me.ChkNroPedidoIMpreso.TabIndex = 50
        Me.ChkNroPedidoIMpreso.Text = "Numero de Pedido"
        Me.ChkNroPedidoIMpreso.UseVisualStyleBackColor = True
        '
        'ChkCodeBarDoc
        '
        Me.ChkCodeBarDoc.AutoSize = True
        Me.ChkCodeBarDoc.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCodeBarDoc.Location = New System.Drawing.Point(633, 57)
        Me.ChkCodeBarDoc.Name = "ChkCodeBarDoc"
        Me.ChkCodeBarDoc.Size = New System.Drawing.Size(165, 17)
        Me.ChkCodeBarDoc.TabIndex = 453
        Me.ChkCodeBarDoc.Text = "Código de Barra de Pedido"
        Me.ChkCodeBarDoc.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Chkserie)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(3, 30)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(204, 21)
        Me.Panel8.TabIndex = 0
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.chkprefijo)
        Me.Panel9.Controls.Add(Me.txtprefijo)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(3, 57)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(204, 21)
        Me.Panel9.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 145)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(840, 285)
        Me.Panel1.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(840, 285)
        Me.TabControl1.TabIndex = 40
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel6)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(832, 252)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Inicio Documento"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.paneltitulo)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(832, 252)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Logo"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 29)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(832, 252)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Datos de Cliente"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Panel4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 29)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(832, 252)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Items"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Panel5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 29)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(832, 252)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Totales"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Panel7)
        Me.TabPage6.Location = New System.Drawing.Point(4, 29)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(832, 252)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Final Documento"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Plantillado
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(846, 521)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Plantillado"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Plantilla de Configuracíon"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.c8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tf2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nc4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nc3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tf1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.e2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.e1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.e3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.epstotalgen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.paneltitulo.ResumeLayout(False)
        Me.paneltitulo.PerformLayout()
        CType(Me.nu2logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nu1logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.epstotalgen2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.epstotalgen1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.epdestot2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.epdestot1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NafterTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.epdestot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tf3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.e5v, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.e4v, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.e3v, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.e2v, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.e1v, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pborigen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cx6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cx5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.nudocnumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
