Partial Class Consignac
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Consignac))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tab2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmbtipo = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TodasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelMesActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelMesAnteriorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelAñoActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HoyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbltipos = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lt3 = New System.Windows.Forms.Label()
        Me.lto1 = New System.Windows.Forms.Label()
        Me.lto2 = New System.Windows.Forms.Label()
        Me.lt1 = New System.Windows.Forms.Label()
        Me.lt2 = New System.Windows.Forms.Label()
        Me.lto3 = New System.Windows.Forms.Label()
        Me.dbhistcon = New System.Windows.Forms.DataGridView()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbltotalventa = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.LBLSUBtotal = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lbltotalarticulos = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.label4 = New System.Windows.Forms.Label()
        Me.lbldespro = New System.Windows.Forms.Label()
        Me.lbldesproTot = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lblbs4 = New System.Windows.Forms.Label()
        Me.lblb5 = New System.Windows.Forms.Label()
        Me.lbli4 = New System.Windows.Forms.Label()
        Me.lbli1 = New System.Windows.Forms.Label()
        Me.lblex = New System.Windows.Forms.Label()
        Me.lbli3 = New System.Windows.Forms.Label()
        Me.lblb3 = New System.Windows.Forms.Label()
        Me.lbli2 = New System.Windows.Forms.Label()
        Me.lblb2 = New System.Windows.Forms.Label()
        Me.lblb1 = New System.Windows.Forms.Label()
        Me.lbltotcosto = New System.Windows.Forms.Label()
        Me.lblimpuestos = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.DbError = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbliva = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tlnewprod = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblrenglon = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.lblpedidoid = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlquita1 = New System.Windows.Forms.ToolStripButton()
        Me.tlquitatodo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblapreparar = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tladd = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlcancelcovert = New System.Windows.Forms.ToolStripButton()
        Me.tlconvertir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlupdate = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuchangepthersprice = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarAPrecio1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarAPrecio2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarAPrecio3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarAPrecio4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Precio5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoloActualizarEnSuMismoPrecioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabctas = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.db2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblbucleserial = New System.Windows.Forms.Label()
        Me.lbltotdeuda = New System.Windows.Forms.Label()
        Me.lblstatus = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbldesde = New System.Windows.Forms.Label()
        Me.lblrifcliente = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.lblcliente = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tlnew = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlcustomer = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.lblidcliente = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tledit = New System.Windows.Forms.ToolStripButton()
        Me.TlKillConsigna = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblcambiar = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblidcuenta = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.lblconar = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtlink = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblclientesoy = New System.Windows.Forms.ToolStripLabel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.db3 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1.SuspendLayout()
        Me.tab2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.dbhistcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.DbError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.tabctas.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.db2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        CType(Me.db3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(744, 24)
        Me.MenuStrip1.TabIndex = 23
        Me.MenuStrip1.Text = "&Archivo"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'tab2
        '
        Me.tab2.Controls.Add(Me.TabPage3)
        Me.tab2.Controls.Add(Me.TabPage5)
        Me.tab2.Controls.Add(Me.TabPage4)
        Me.tab2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab2.Location = New System.Drawing.Point(0, 24)
        Me.tab2.Name = "tab2"
        Me.tab2.SelectedIndex = 0
        Me.tab2.Size = New System.Drawing.Size(744, 427)
        Me.tab2.TabIndex = 42
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(736, 397)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Listado de Consignaciones"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.dbhistcon, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(730, 391)
        Me.TableLayoutPanel2.TabIndex = 10
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbtipo, Me.lbltipos, Me.ToolStripSeparator1, Me.ToolStripButton6, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(730, 41)
        Me.ToolStrip1.TabIndex = 206
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmbtipo
        '
        Me.cmbtipo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TodasToolStripMenuItem, Me.DelMesActualToolStripMenuItem, Me.DelMesAnteriorToolStripMenuItem, Me.DelAñoActualToolStripMenuItem, Me.ToolStripMenuItem3, Me.HoyToolStripMenuItem})
        Me.cmbtipo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtipo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmbtipo.Name = "cmbtipo"
        Me.cmbtipo.Size = New System.Drawing.Size(136, 38)
        Me.cmbtipo.Text = "Opciones de Consulta"
        '
        'TodasToolStripMenuItem
        '
        Me.TodasToolStripMenuItem.Name = "TodasToolStripMenuItem"
        Me.TodasToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.TodasToolStripMenuItem.Text = "Todas"
        '
        'DelMesActualToolStripMenuItem
        '
        Me.DelMesActualToolStripMenuItem.Name = "DelMesActualToolStripMenuItem"
        Me.DelMesActualToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.DelMesActualToolStripMenuItem.Text = "Del mes actual"
        '
        'DelMesAnteriorToolStripMenuItem
        '
        Me.DelMesAnteriorToolStripMenuItem.Name = "DelMesAnteriorToolStripMenuItem"
        Me.DelMesAnteriorToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.DelMesAnteriorToolStripMenuItem.Text = "Del mes anterior"
        '
        'DelAñoActualToolStripMenuItem
        '
        Me.DelAñoActualToolStripMenuItem.Name = "DelAñoActualToolStripMenuItem"
        Me.DelAñoActualToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.DelAñoActualToolStripMenuItem.Text = "Del año actual"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(160, 22)
        Me.ToolStripMenuItem3.Text = "Del año anterior"
        '
        'HoyToolStripMenuItem
        '
        Me.HoyToolStripMenuItem.Name = "HoyToolStripMenuItem"
        Me.HoyToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.HoyToolStripMenuItem.Text = "Hoy"
        '
        'lbltipos
        '
        Me.lbltipos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltipos.ForeColor = System.Drawing.Color.Maroon
        Me.lbltipos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.lbltipos.Name = "lbltipos"
        Me.lbltipos.Size = New System.Drawing.Size(44, 38)
        Me.lbltipos.Text = "Todas"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 41)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(89, 38)
        Me.ToolStripButton6.Text = "Imprimir"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(87, 38)
        Me.ToolStripButton1.Text = "Exportar"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 405.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.lt3, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lto1, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lto2, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lt1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lt2, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lto3, 2, 1)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 339)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 48.97959!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 51.02041!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(724, 49)
        Me.TableLayoutPanel4.TabIndex = 204
        '
        'lt3
        '
        Me.lt3.AutoSize = True
        Me.lt3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lt3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lt3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lt3.Location = New System.Drawing.Point(567, 0)
        Me.lt3.Name = "lt3"
        Me.lt3.Size = New System.Drawing.Size(154, 24)
        Me.lt3.TabIndex = 43
        Me.lt3.Text = "Rrrr"
        Me.lt3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lto1
        '
        Me.lto1.AutoSize = True
        Me.lto1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lto1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lto1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lto1.Location = New System.Drawing.Point(3, 24)
        Me.lto1.Name = "lto1"
        Me.lto1.Size = New System.Drawing.Size(399, 25)
        Me.lto1.TabIndex = 17
        Me.lto1.Text = "0"
        Me.lto1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lto2
        '
        Me.lto2.AutoSize = True
        Me.lto2.BackColor = System.Drawing.Color.DimGray
        Me.lto2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lto2.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lto2.ForeColor = System.Drawing.Color.Yellow
        Me.lto2.Location = New System.Drawing.Point(408, 24)
        Me.lto2.Name = "lto2"
        Me.lto2.Size = New System.Drawing.Size(153, 25)
        Me.lto2.TabIndex = 16
        Me.lto2.Text = "0"
        Me.lto2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lt1
        '
        Me.lt1.AutoSize = True
        Me.lt1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lt1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lt1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lt1.Location = New System.Drawing.Point(3, 0)
        Me.lt1.Name = "lt1"
        Me.lt1.Size = New System.Drawing.Size(399, 24)
        Me.lt1.TabIndex = 10
        Me.lt1.Text = "Recibos listados"
        Me.lt1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lt2
        '
        Me.lt2.AutoSize = True
        Me.lt2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lt2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lt2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lt2.Location = New System.Drawing.Point(408, 0)
        Me.lt2.Name = "lt2"
        Me.lt2.Size = New System.Drawing.Size(153, 24)
        Me.lt2.TabIndex = 12
        Me.lt2.Text = "Rrrr"
        Me.lt2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lto3
        '
        Me.lto3.AutoSize = True
        Me.lto3.BackColor = System.Drawing.Color.DimGray
        Me.lto3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lto3.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lto3.ForeColor = System.Drawing.Color.Yellow
        Me.lto3.Location = New System.Drawing.Point(567, 24)
        Me.lto3.Name = "lto3"
        Me.lto3.Size = New System.Drawing.Size(154, 25)
        Me.lto3.TabIndex = 43
        Me.lto3.Text = "0"
        Me.lto3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dbhistcon
        '
        Me.dbhistcon.AllowUserToAddRows = False
        Me.dbhistcon.AllowUserToDeleteRows = False
        Me.dbhistcon.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dbhistcon.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbhistcon.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2})
        Me.dbhistcon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbhistcon.Location = New System.Drawing.Point(3, 44)
        Me.dbhistcon.MultiSelect = False
        Me.dbhistcon.Name = "dbhistcon"
        Me.dbhistcon.ReadOnly = True
        Me.dbhistcon.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbhistcon.Size = New System.Drawing.Size(724, 289)
        Me.dbhistcon.TabIndex = 7
        '
        'Column2
        '
        Me.Column2.HeaderText = "ID"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 50
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPage5.Location = New System.Drawing.Point(4, 26)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(736, 397)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "Consignación Especifica"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.TableLayoutPanel7, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.ToolStrip2, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 3
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 87.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(736, 397)
        Me.TableLayoutPanel6.TabIndex = 42
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel1, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.ToolStrip3, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.tabctas, 0, 1)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 124)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 3
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 62.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(730, 270)
        Me.TableLayoutPanel7.TabIndex = 43
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 191.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 211)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(724, 56)
        Me.TableLayoutPanel1.TabIndex = 229
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lbltotalventa, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(536, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 48.21429!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 51.78571!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(185, 50)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Gainsboro
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(179, 24)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Total"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotalventa
        '
        Me.lbltotalventa.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbltotalventa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotalventa.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalventa.ForeColor = System.Drawing.Color.DimGray
        Me.lbltotalventa.Location = New System.Drawing.Point(3, 24)
        Me.lbltotalventa.Name = "lbltotalventa"
        Me.lbltotalventa.Size = New System.Drawing.Size(179, 26)
        Me.lbltotalventa.TabIndex = 0
        Me.lbltotalventa.Text = "0"
        Me.lbltotalventa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 5
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.00001!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.LBLSUBtotal, 4, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label21, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lbltotalarticulos, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel8, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lbldesproTot, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel6, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lbltotcosto, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lblimpuestos, 3, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label6, 4, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel5, 3, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(527, 50)
        Me.TableLayoutPanel5.TabIndex = 1
        '
        'LBLSUBtotal
        '
        Me.LBLSUBtotal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LBLSUBtotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBLSUBtotal.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLSUBtotal.ForeColor = System.Drawing.Color.Navy
        Me.LBLSUBtotal.Location = New System.Drawing.Point(423, 25)
        Me.LBLSUBtotal.Name = "LBLSUBtotal"
        Me.LBLSUBtotal.Size = New System.Drawing.Size(101, 25)
        Me.LBLSUBtotal.TabIndex = 30
        Me.LBLSUBtotal.Text = "0"
        Me.LBLSUBtotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Gainsboro
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Maroon
        Me.Label21.Location = New System.Drawing.Point(3, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(99, 25)
        Me.Label21.TabIndex = 49
        Me.Label21.Text = "Total articulos"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotalarticulos
        '
        Me.lbltotalarticulos.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbltotalarticulos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotalarticulos.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalarticulos.Location = New System.Drawing.Point(3, 25)
        Me.lbltotalarticulos.Name = "lbltotalarticulos"
        Me.lbltotalarticulos.Size = New System.Drawing.Size(99, 25)
        Me.lbltotalarticulos.TabIndex = 48
        Me.lbltotalarticulos.Text = "0"
        Me.lbltotalarticulos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.label4)
        Me.Panel8.Controls.Add(Me.lbldespro)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(108, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(99, 19)
        Me.Panel8.TabIndex = 138
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.Location = New System.Drawing.Point(0, 2)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(59, 15)
        Me.label4.TabIndex = 27
        Me.label4.Text = "Desc. Uni."
        Me.label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbldespro
        '
        Me.lbldespro.AutoSize = True
        Me.lbldespro.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbldespro.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldespro.ForeColor = System.Drawing.Color.Red
        Me.lbldespro.Location = New System.Drawing.Point(75, 0)
        Me.lbldespro.Name = "lbldespro"
        Me.lbldespro.Size = New System.Drawing.Size(24, 15)
        Me.lbldespro.TabIndex = 34
        Me.lbldespro.Text = "0.0"
        '
        'lbldesproTot
        '
        Me.lbldesproTot.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbldesproTot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldesproTot.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldesproTot.ForeColor = System.Drawing.Color.Navy
        Me.lbldesproTot.Location = New System.Drawing.Point(108, 25)
        Me.lbldesproTot.Name = "lbldesproTot"
        Me.lbldesproTot.Size = New System.Drawing.Size(99, 25)
        Me.lbldesproTot.TabIndex = 127
        Me.lbldesproTot.Text = "0"
        Me.lbldesproTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.lblbs4)
        Me.Panel6.Controls.Add(Me.lblb5)
        Me.Panel6.Controls.Add(Me.lbli4)
        Me.Panel6.Controls.Add(Me.lbli1)
        Me.Panel6.Controls.Add(Me.lblex)
        Me.Panel6.Controls.Add(Me.lbli3)
        Me.Panel6.Controls.Add(Me.lblb3)
        Me.Panel6.Controls.Add(Me.lbli2)
        Me.Panel6.Controls.Add(Me.lblb2)
        Me.Panel6.Controls.Add(Me.lblb1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(213, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(99, 19)
        Me.Panel6.TabIndex = 47
        Me.Panel6.Visible = False
        '
        'lblbs4
        '
        Me.lblbs4.AutoSize = True
        Me.lblbs4.Location = New System.Drawing.Point(70, -1)
        Me.lblbs4.Name = "lblbs4"
        Me.lblbs4.Size = New System.Drawing.Size(15, 17)
        Me.lblbs4.TabIndex = 141
        Me.lblbs4.Text = "0"
        Me.lblbs4.Visible = False
        '
        'lblb5
        '
        Me.lblb5.AutoSize = True
        Me.lblb5.Location = New System.Drawing.Point(84, -6)
        Me.lblb5.Name = "lblb5"
        Me.lblb5.Size = New System.Drawing.Size(15, 17)
        Me.lblb5.TabIndex = 140
        Me.lblb5.Text = "0"
        Me.lblb5.Visible = False
        '
        'lbli4
        '
        Me.lbli4.AutoSize = True
        Me.lbli4.Location = New System.Drawing.Point(23, -3)
        Me.lbli4.Name = "lbli4"
        Me.lbli4.Size = New System.Drawing.Size(15, 17)
        Me.lbli4.TabIndex = 138
        Me.lbli4.Text = "0"
        Me.lbli4.Visible = False
        '
        'lbli1
        '
        Me.lbli1.AutoSize = True
        Me.lbli1.Location = New System.Drawing.Point(72, 9)
        Me.lbli1.Name = "lbli1"
        Me.lbli1.Size = New System.Drawing.Size(15, 17)
        Me.lbli1.TabIndex = 44
        Me.lbli1.Text = "0"
        Me.lbli1.Visible = False
        '
        'lblex
        '
        Me.lblex.AutoSize = True
        Me.lblex.Location = New System.Drawing.Point(53, -1)
        Me.lblex.Name = "lblex"
        Me.lblex.Size = New System.Drawing.Size(15, 17)
        Me.lblex.TabIndex = 43
        Me.lblex.Text = "0"
        Me.lblex.Visible = False
        '
        'lbli3
        '
        Me.lbli3.AutoSize = True
        Me.lbli3.Location = New System.Drawing.Point(110, 9)
        Me.lbli3.Name = "lbli3"
        Me.lbli3.Size = New System.Drawing.Size(15, 17)
        Me.lbli3.TabIndex = 46
        Me.lbli3.Text = "0"
        Me.lbli3.Visible = False
        '
        'lblb3
        '
        Me.lblb3.AutoSize = True
        Me.lblb3.Location = New System.Drawing.Point(38, 0)
        Me.lblb3.Name = "lblb3"
        Me.lblb3.Size = New System.Drawing.Size(15, 17)
        Me.lblb3.TabIndex = 42
        Me.lblb3.Text = "0"
        Me.lblb3.Visible = False
        '
        'lbli2
        '
        Me.lbli2.AutoSize = True
        Me.lbli2.Location = New System.Drawing.Point(91, 9)
        Me.lbli2.Name = "lbli2"
        Me.lbli2.Size = New System.Drawing.Size(15, 17)
        Me.lbli2.TabIndex = 45
        Me.lbli2.Text = "0"
        Me.lbli2.Visible = False
        '
        'lblb2
        '
        Me.lblb2.AutoSize = True
        Me.lblb2.Location = New System.Drawing.Point(17, 0)
        Me.lblb2.Name = "lblb2"
        Me.lblb2.Size = New System.Drawing.Size(15, 17)
        Me.lblb2.TabIndex = 41
        Me.lblb2.Text = "0"
        Me.lblb2.Visible = False
        '
        'lblb1
        '
        Me.lblb1.AutoSize = True
        Me.lblb1.Location = New System.Drawing.Point(3, 0)
        Me.lblb1.Name = "lblb1"
        Me.lblb1.Size = New System.Drawing.Size(15, 17)
        Me.lblb1.TabIndex = 40
        Me.lblb1.Text = "0"
        Me.lblb1.Visible = False
        '
        'lbltotcosto
        '
        Me.lbltotcosto.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbltotcosto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotcosto.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotcosto.ForeColor = System.Drawing.Color.Navy
        Me.lbltotcosto.Location = New System.Drawing.Point(213, 25)
        Me.lbltotcosto.Name = "lbltotcosto"
        Me.lbltotcosto.Size = New System.Drawing.Size(99, 25)
        Me.lbltotcosto.TabIndex = 39
        Me.lbltotcosto.Text = "0"
        Me.lbltotcosto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotcosto.Visible = False
        '
        'lblimpuestos
        '
        Me.lblimpuestos.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblimpuestos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblimpuestos.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblimpuestos.ForeColor = System.Drawing.Color.Navy
        Me.lblimpuestos.Location = New System.Drawing.Point(318, 25)
        Me.lblimpuestos.Name = "lblimpuestos"
        Me.lblimpuestos.Size = New System.Drawing.Size(99, 25)
        Me.lblimpuestos.TabIndex = 28
        Me.lblimpuestos.Text = "0"
        Me.lblimpuestos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Gainsboro
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Maroon
        Me.Label6.Location = New System.Drawing.Point(423, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 25)
        Me.Label6.TabIndex = 139
        Me.Label6.Text = "Sub Total"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.DbError)
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.lbliva)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(318, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(99, 19)
        Me.Panel5.TabIndex = 57
        '
        'DbError
        '
        Me.DbError.AllowUserToAddRows = False
        Me.DbError.AllowUserToDeleteRows = False
        Me.DbError.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbError.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4})
        Me.DbError.Location = New System.Drawing.Point(51, -1)
        Me.DbError.Name = "DbError"
        Me.DbError.ReadOnly = True
        Me.DbError.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbError.Size = New System.Drawing.Size(29, 15)
        Me.DbError.TabIndex = 45
        Me.DbError.Visible = False
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 15)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Total Iva"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbliva
        '
        Me.lbliva.AutoSize = True
        Me.lbliva.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbliva.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbliva.ForeColor = System.Drawing.Color.Red
        Me.lbliva.Location = New System.Drawing.Point(75, 0)
        Me.lbliva.Name = "lbliva"
        Me.lbliva.Size = New System.Drawing.Size(24, 15)
        Me.lbliva.TabIndex = 34
        Me.lbliva.Text = "0.0"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlnewprod, Me.ToolStripSeparator13, Me.lblrenglon, Me.ToolStripLabel4, Me.ToolStripSeparator9, Me.ToolStripLabel2, Me.lblpedidoid, Me.ToolStripSeparator15, Me.tlquita1, Me.tlquitatodo, Me.ToolStripSeparator3, Me.lblapreparar, Me.ToolStripLabel5, Me.ToolStripSeparator10, Me.tladd, Me.ToolStripSeparator8, Me.tlcancelcovert, Me.tlconvertir, Me.ToolStripSeparator19, Me.tlupdate})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(730, 39)
        Me.ToolStrip3.TabIndex = 44
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'tlnewprod
        '
        Me.tlnewprod.Enabled = False
        Me.tlnewprod.Image = My.Resources.Resources.addinv
        Me.tlnewprod.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlnewprod.Name = "tlnewprod"
        Me.tlnewprod.Size = New System.Drawing.Size(36, 36)
        Me.tlnewprod.ToolTipText = "Incluir pedido a consignar"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 39)
        '
        'lblrenglon
        '
        Me.lblrenglon.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrenglon.ForeColor = System.Drawing.Color.Gray
        Me.lblrenglon.Name = "lblrenglon"
        Me.lblrenglon.Size = New System.Drawing.Size(14, 36)
        Me.lblrenglon.Text = "0"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel4.ForeColor = System.Drawing.Color.IndianRed
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(155, 36)
        Me.ToolStripLabel4.Text = "Productos en Consignación"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(70, 36)
        Me.ToolStripLabel2.Text = "Pedido Nro."
        '
        'lblpedidoid
        '
        Me.lblpedidoid.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpedidoid.ForeColor = System.Drawing.Color.Gray
        Me.lblpedidoid.Name = "lblpedidoid"
        Me.lblpedidoid.Size = New System.Drawing.Size(14, 36)
        Me.lblpedidoid.Text = "0"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 39)
        '
        'tlquita1
        '
        Me.tlquita1.Enabled = False
        Me.tlquita1.Image = My.Resources.Resources.delete1
        Me.tlquita1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlquita1.Name = "tlquita1"
        Me.tlquita1.Size = New System.Drawing.Size(36, 36)
        Me.tlquita1.ToolTipText = "Quitar el producto seleccionado y devolverlo al inventario"
        '
        'tlquitatodo
        '
        Me.tlquitatodo.Enabled = False
        Me.tlquitatodo.Image = My.Resources.Resources.deleteii
        Me.tlquitatodo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlquitatodo.Name = "tlquitatodo"
        Me.tlquitatodo.Size = New System.Drawing.Size(36, 36)
        Me.tlquitatodo.ToolTipText = "Quitar Todos los Productos y devolver al inventario"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'lblapreparar
        '
        Me.lblapreparar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblapreparar.ForeColor = System.Drawing.Color.Gray
        Me.lblapreparar.Name = "lblapreparar"
        Me.lblapreparar.Size = New System.Drawing.Size(14, 36)
        Me.lblapreparar.Text = "0"
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(117, 36)
        Me.ToolStripLabel5.Text = "Productos a Preparar"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 39)
        '
        'tladd
        '
        Me.tladd.Enabled = False
        Me.tladd.Image = My.Resources.Resources.add
        Me.tladd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tladd.Name = "tladd"
        Me.tladd.Size = New System.Drawing.Size(36, 36)
        Me.tladd.ToolTipText = "Remueve de consignación y envia a pedido de facturación"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'tlcancelcovert
        '
        Me.tlcancelcovert.Enabled = False
        Me.tlcancelcovert.Image = My.Resources.Resources.diskcancel
        Me.tlcancelcovert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcancelcovert.Name = "tlcancelcovert"
        Me.tlcancelcovert.Size = New System.Drawing.Size(36, 36)
        Me.tlcancelcovert.ToolTipText = "Cancelar la preparación para facturar"
        '
        'tlconvertir
        '
        Me.tlconvertir.Enabled = False
        Me.tlconvertir.Image = My.Resources.Resources.con_pedido
        Me.tlconvertir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlconvertir.Name = "tlconvertir"
        Me.tlconvertir.Size = New System.Drawing.Size(36, 36)
        Me.tlconvertir.ToolTipText = "Convierte los productos listados en un pedido de venta"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 39)
        '
        'tlupdate
        '
        Me.tlupdate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuchangepthersprice})
        Me.tlupdate.Enabled = False
        Me.tlupdate.ForeColor = System.Drawing.Color.Black
        Me.tlupdate.Image = My.Resources.Resources.control_repeat
        Me.tlupdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlupdate.Name = "tlupdate"
        Me.tlupdate.Size = New System.Drawing.Size(45, 36)
        Me.tlupdate.ToolTipText = "Actualizar"
        '
        'mnuchangepthersprice
        '
        Me.mnuchangepthersprice.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CambiarAPrecio1ToolStripMenuItem, Me.CambiarAPrecio2ToolStripMenuItem, Me.CambiarAPrecio3ToolStripMenuItem, Me.CambiarAPrecio4ToolStripMenuItem, Me.Precio5ToolStripMenuItem, Me.SoloActualizarEnSuMismoPrecioToolStripMenuItem})
        Me.mnuchangepthersprice.Name = "mnuchangepthersprice"
        Me.mnuchangepthersprice.Size = New System.Drawing.Size(344, 22)
        Me.mnuchangepthersprice.Text = "Actulizar precios de productos basados en el Precio"
        '
        'CambiarAPrecio1ToolStripMenuItem
        '
        Me.CambiarAPrecio1ToolStripMenuItem.Name = "CambiarAPrecio1ToolStripMenuItem"
        Me.CambiarAPrecio1ToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.CambiarAPrecio1ToolStripMenuItem.Text = "Precio 1"
        '
        'CambiarAPrecio2ToolStripMenuItem
        '
        Me.CambiarAPrecio2ToolStripMenuItem.Name = "CambiarAPrecio2ToolStripMenuItem"
        Me.CambiarAPrecio2ToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.CambiarAPrecio2ToolStripMenuItem.Text = "Precio 2"
        '
        'CambiarAPrecio3ToolStripMenuItem
        '
        Me.CambiarAPrecio3ToolStripMenuItem.Name = "CambiarAPrecio3ToolStripMenuItem"
        Me.CambiarAPrecio3ToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.CambiarAPrecio3ToolStripMenuItem.Text = "Precio 3"
        '
        'CambiarAPrecio4ToolStripMenuItem
        '
        Me.CambiarAPrecio4ToolStripMenuItem.Name = "CambiarAPrecio4ToolStripMenuItem"
        Me.CambiarAPrecio4ToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.CambiarAPrecio4ToolStripMenuItem.Text = "Precio 4"
        '
        'Precio5ToolStripMenuItem
        '
        Me.Precio5ToolStripMenuItem.Name = "Precio5ToolStripMenuItem"
        Me.Precio5ToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.Precio5ToolStripMenuItem.Text = "Precio 5"
        '
        'SoloActualizarEnSuMismoPrecioToolStripMenuItem
        '
        Me.SoloActualizarEnSuMismoPrecioToolStripMenuItem.Name = "SoloActualizarEnSuMismoPrecioToolStripMenuItem"
        Me.SoloActualizarEnSuMismoPrecioToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.SoloActualizarEnSuMismoPrecioToolStripMenuItem.Text = "Solo Actualizar en su mismo precio"
        '
        'tabctas
        '
        Me.tabctas.Controls.Add(Me.TabPage1)
        Me.tabctas.Controls.Add(Me.TabPage2)
        Me.tabctas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabctas.Location = New System.Drawing.Point(3, 44)
        Me.tabctas.Name = "tabctas"
        Me.tabctas.SelectedIndex = 0
        Me.tabctas.Size = New System.Drawing.Size(724, 161)
        Me.tabctas.TabIndex = 230
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Db1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(716, 131)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Productos en Consignación"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Db1
        '
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.AllowUserToDeleteRows = False
        Me.Db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2})
        Me.Db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Db1.Location = New System.Drawing.Point(3, 3)
        Me.Db1.Name = "Db1"
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.Size = New System.Drawing.Size(710, 125)
        Me.Db1.TabIndex = 44
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.db2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(716, 131)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Productos a Facturar"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'db2
        '
        Me.db2.AllowUserToAddRows = False
        Me.db2.AllowUserToDeleteRows = False
        Me.db2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.db2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db2.Location = New System.Drawing.Point(3, 3)
        Me.db2.Name = "db2"
        Me.db2.ReadOnly = True
        Me.db2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db2.Size = New System.Drawing.Size(710, 125)
        Me.db2.TabIndex = 45
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblbucleserial)
        Me.Panel1.Controls.Add(Me.lbltotdeuda)
        Me.Panel1.Controls.Add(Me.lblstatus)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lbldesde)
        Me.Panel1.Controls.Add(Me.lblrifcliente)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label86)
        Me.Panel1.Controls.Add(Me.lblcliente)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Location = New System.Drawing.Point(3, 44)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(718, 74)
        Me.Panel1.TabIndex = 227
        '
        'lblbucleserial
        '
        Me.lblbucleserial.BackColor = System.Drawing.Color.Red
        Me.lblbucleserial.Location = New System.Drawing.Point(690, 0)
        Me.lblbucleserial.Name = "lblbucleserial"
        Me.lblbucleserial.Size = New System.Drawing.Size(18, 18)
        Me.lblbucleserial.TabIndex = 316
        Me.lblbucleserial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblbucleserial.Visible = False
        '
        'lbltotdeuda
        '
        Me.lbltotdeuda.BackColor = System.Drawing.Color.DarkGray
        Me.lbltotdeuda.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lbltotdeuda.ForeColor = System.Drawing.Color.Blue
        Me.lbltotdeuda.Location = New System.Drawing.Point(604, 46)
        Me.lbltotdeuda.Name = "lbltotdeuda"
        Me.lbltotdeuda.Size = New System.Drawing.Size(114, 25)
        Me.lbltotdeuda.TabIndex = 227
        Me.lbltotdeuda.Text = "0"
        Me.lbltotdeuda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblstatus
        '
        Me.lblstatus.BackColor = System.Drawing.Color.DarkGray
        Me.lblstatus.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblstatus.ForeColor = System.Drawing.Color.Blue
        Me.lblstatus.Location = New System.Drawing.Point(404, 46)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(97, 25)
        Me.lblstatus.TabIndex = 229
        Me.lblstatus.Text = "0"
        Me.lblstatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Gainsboro
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(504, 46)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(100, 25)
        Me.Label24.TabIndex = 226
        Me.Label24.Text = "Total Deuda"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Gainsboro
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(169, 46)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 25)
        Me.Label14.TabIndex = 218
        Me.Label14.Text = "Fecha"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Gainsboro
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(325, 46)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(79, 25)
        Me.Label33.TabIndex = 228
        Me.Label33.Text = "Status"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gainsboro
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(162, 25)
        Me.Label2.TabIndex = 315
        Me.Label2.Text = "Datos de Consignación"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldesde
        '
        Me.lbldesde.BackColor = System.Drawing.Color.DarkGray
        Me.lbldesde.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lbldesde.ForeColor = System.Drawing.Color.Blue
        Me.lbldesde.Location = New System.Drawing.Point(240, 46)
        Me.lbldesde.Name = "lbldesde"
        Me.lbldesde.Size = New System.Drawing.Size(82, 25)
        Me.lbldesde.TabIndex = 235
        Me.lbldesde.Text = "0"
        Me.lbldesde.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblrifcliente
        '
        Me.lblrifcliente.BackColor = System.Drawing.Color.Gainsboro
        Me.lblrifcliente.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblrifcliente.ForeColor = System.Drawing.Color.Blue
        Me.lblrifcliente.Location = New System.Drawing.Point(604, 20)
        Me.lblrifcliente.Name = "lblrifcliente"
        Me.lblrifcliente.Size = New System.Drawing.Size(114, 25)
        Me.lblrifcliente.TabIndex = 198
        Me.lblrifcliente.Text = "0"
        Me.lblrifcliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Silver
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 25)
        Me.Label1.TabIndex = 314
        Me.Label1.Text = "Cliente"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label86
        '
        Me.Label86.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label86.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label86.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label86.ForeColor = System.Drawing.Color.White
        Me.Label86.Location = New System.Drawing.Point(0, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(718, 18)
        Me.Label86.TabIndex = 313
        Me.Label86.Text = "Datos del Cliente"
        '
        'lblcliente
        '
        Me.lblcliente.BackColor = System.Drawing.Color.Gainsboro
        Me.lblcliente.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblcliente.ForeColor = System.Drawing.Color.Blue
        Me.lblcliente.Location = New System.Drawing.Point(93, 20)
        Me.lblcliente.Name = "lblcliente"
        Me.lblcliente.Size = New System.Drawing.Size(443, 25)
        Me.lblcliente.TabIndex = 199
        Me.lblcliente.Text = "Disponible"
        Me.lblcliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Silver
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(540, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(61, 25)
        Me.Label23.TabIndex = 202
        Me.Label23.Text = "ID"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlnew, Me.ToolStripSeparator5, Me.tlcustomer, Me.ToolStripSeparator4, Me.ToolStripLabel3, Me.lblidcliente, Me.ToolStripSeparator6, Me.tledit, Me.TlKillConsigna, Me.ToolStripSeparator11, Me.lblcambiar, Me.ToolStripSeparator12, Me.ToolStripLabel1, Me.lblidcuenta, Me.ToolStripSeparator2, Me.ToolStripButton2, Me.ToolStripSeparator7, Me.ToolStripButton12})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(736, 39)
        Me.ToolStrip2.TabIndex = 44
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tlnew
        '
        Me.tlnew.Image = My.Resources.Resources.page_white
        Me.tlnew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlnew.Name = "tlnew"
        Me.tlnew.Size = New System.Drawing.Size(77, 36)
        Me.tlnew.Text = "Nueva"
        Me.tlnew.ToolTipText = "Nueva Consignación"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'tlcustomer
        '
        Me.tlcustomer.Enabled = False
        Me.tlcustomer.Image = My.Resources.Resources.group_add
        Me.tlcustomer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcustomer.Name = "tlcustomer"
        Me.tlcustomer.Size = New System.Drawing.Size(80, 36)
        Me.tlcustomer.Text = "Cliente"
        Me.tlcustomer.ToolTipText = "Agregar Cliente"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(58, 36)
        Me.ToolStripLabel3.Text = "ID Cliente"
        '
        'lblidcliente
        '
        Me.lblidcliente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcliente.ForeColor = System.Drawing.Color.Gray
        Me.lblidcliente.Name = "lblidcliente"
        Me.lblidcliente.Size = New System.Drawing.Size(14, 36)
        Me.lblidcliente.Text = "0"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'tledit
        '
        Me.tledit.Enabled = False
        Me.tledit.Image = My.Resources.Resources.style_edit
        Me.tledit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tledit.Name = "tledit"
        Me.tledit.Size = New System.Drawing.Size(73, 36)
        Me.tledit.Text = "Editar"
        Me.tledit.ToolTipText = "Editar productos en consignación"
        '
        'TlKillConsigna
        '
        Me.TlKillConsigna.Enabled = False
        Me.TlKillConsigna.Image = My.Resources.Resources.cross
        Me.TlKillConsigna.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlKillConsigna.Name = "TlKillConsigna"
        Me.TlKillConsigna.Size = New System.Drawing.Size(86, 36)
        Me.TlKillConsigna.Text = "Eliminar"
        Me.TlKillConsigna.ToolTipText = "Eliminar Consignación"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 39)
        '
        'lblcambiar
        '
        Me.lblcambiar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcambiar.ForeColor = System.Drawing.Color.IndianRed
        Me.lblcambiar.Name = "lblcambiar"
        Me.lblcambiar.Size = New System.Drawing.Size(73, 36)
        Me.lblcambiar.Text = "Sin Cambios"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(94, 36)
        Me.ToolStripLabel1.Text = "ID Consignación"
        '
        'lblidcuenta
        '
        Me.lblidcuenta.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcuenta.ForeColor = System.Drawing.Color.Gray
        Me.lblidcuenta.Name = "lblidcuenta"
        Me.lblidcuenta.Size = New System.Drawing.Size(14, 36)
        Me.lblidcuenta.Text = "0"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton2.ToolTipText = "Imprimir Pedido"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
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
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel8)
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(736, 397)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Mis Consignaciones"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 1
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.ToolStrip4, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel9, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.db3, 0, 1)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 3
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 71.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(730, 391)
        Me.TableLayoutPanel8.TabIndex = 11
        '
        'ToolStrip4
        '
        Me.ToolStrip4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblconar, Me.ToolStripSeparator14, Me.txtlink, Me.ToolStripButton5, Me.ToolStripSeparator17, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripSeparator16, Me.lblclientesoy})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(730, 37)
        Me.ToolStrip4.TabIndex = 206
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'lblconar
        '
        Me.lblconar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblconar.ForeColor = System.Drawing.Color.Maroon
        Me.lblconar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.lblconar.Name = "lblconar"
        Me.lblconar.Size = New System.Drawing.Size(186, 34)
        Me.lblconar.Text = "Para consultar Escriba su Rif "
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 37)
        '
        'txtlink
        '
        Me.txtlink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtlink.Name = "txtlink"
        Me.txtlink.Size = New System.Drawing.Size(100, 37)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.accept
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(36, 34)
        Me.ToolStripButton5.ToolTipText = "Busca consignaciones del Cliente"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 37)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(36, 34)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(87, 34)
        Me.ToolStripButton4.Text = "Exportar"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 37)
        '
        'lblclientesoy
        '
        Me.lblclientesoy.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblclientesoy.ForeColor = System.Drawing.Color.Maroon
        Me.lblclientesoy.Name = "lblclientesoy"
        Me.lblclientesoy.Size = New System.Drawing.Size(51, 34)
        Me.lblclientesoy.Text = "Cliente?"
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 420.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel9.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Label7, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label10, 1, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(3, 323)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.84615!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.15385!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(724, 65)
        Me.TableLayoutPanel9.TabIndex = 204
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(3, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(414, 44)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "0"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Gainsboro
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(423, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(298, 44)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "0"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(414, 21)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Recibos listados"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(423, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(298, 21)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Rrrr"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'db3
        '
        Me.db3.AllowUserToAddRows = False
        Me.db3.AllowUserToDeleteRows = False
        Me.db3.BackgroundColor = System.Drawing.SystemColors.Control
        Me.db3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3})
        Me.db3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db3.Location = New System.Drawing.Point(3, 40)
        Me.db3.MultiSelect = False
        Me.db3.Name = "db3"
        Me.db3.ReadOnly = True
        Me.db3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db3.Size = New System.Drawing.Size(724, 277)
        Me.db3.TabIndex = 7
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 50
        '
        'Consignac
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(744, 451)
        Me.Controls.Add(Me.tab2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Consignac"
        Me.Text = "Consignaciones a Clientes"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.tab2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.dbhistcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.DbError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.tabctas.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.db2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        CType(Me.db3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
