Partial Class Gastos
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Gastos))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Dbcompra = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LblFalta = New System.Windows.Forms.Label()
        Me.LblPedidoE = New System.Windows.Forms.Label()
        Me.LblPagadoDev = New System.Windows.Forms.Label()
        Me.lblopcione = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbtiposall = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton3 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TodasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblpordonde = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ContadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CréditoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TodasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblContadoCredito = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlbutton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ListadoGeneralToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadTotalizadoPorRubroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnrevisar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.cmbmoving = New System.Windows.Forms.ComboBox()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblitemsall = New System.Windows.Forms.Label()
        Me.LblTotalMoneda2 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.LblTotalMoneda1 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TlP1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtrifprov = New System.Windows.Forms.TextBox()
        Me.txtidprov = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtprov = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlnew = New System.Windows.Forms.ToolStripButton()
        Me.tledit = New System.Windows.Forms.ToolStripButton()
        Me.tlkill = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnfin = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.label48 = New System.Windows.Forms.ToolStripLabel()
        Me.lbltotal1clon = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnaplica = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlSeePayWay = New System.Windows.Forms.ToolStripButton()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TlDocMain = New System.Windows.Forms.TableLayoutPanel()
        Me.ChkSinNroDoc = New System.Windows.Forms.CheckBox()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.cmbtipodoc = New System.Windows.Forms.ComboBox()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.cmbcondicion = New System.Windows.Forms.ComboBox()
        Me.cmbcaracteristicas = New System.Windows.Forms.ComboBox()
        Me.lblDefinition = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.txtdescribo = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbgastos = New System.Windows.Forms.ComboBox()
        Me.chknodeducible = New System.Windows.Forms.CheckBox()
        Me.chkentra = New System.Windows.Forms.CheckBox()
        Me.Label207 = New System.Windows.Forms.Label()
        Me.Label172 = New System.Windows.Forms.Label()
        Me.cmbtipomenda = New System.Windows.Forms.ComboBox()
        Me.txtdateaplica = New System.Windows.Forms.DateTimePicker()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtdateemite = New System.Windows.Forms.DateTimePicker()
        Me.txtnumfac = New System.Windows.Forms.TextBox()
        Me.txtnvinculotne = New System.Windows.Forms.TextBox()
        Me.txttasacambio = New System.Windows.Forms.TextBox()
        Me.Label173 = New System.Windows.Forms.Label()
        Me.Label162 = New System.Windows.Forms.Label()
        Me.txtna = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtdatevence = New System.Windows.Forms.DateTimePicker()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtcontrol = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TlTotales = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.lbli3 = New System.Windows.Forms.Label()
        Me.lbli2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblpcosto3 = New System.Windows.Forms.Label()
        Me.lbli1 = New System.Windows.Forms.Label()
        Me.lblpcosto2 = New System.Windows.Forms.Label()
        Me.lblpcosto1 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtbase3 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtbase1 = New System.Windows.Forms.TextBox()
        Me.lblformat = New System.Windows.Forms.Label()
        Me.txtbase2 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtexento = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblpcostoexento = New System.Windows.Forms.Label()
        Me.lblpcostopercibido = New System.Windows.Forms.Label()
        Me.txtpercibido = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.lblpigtf = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtigtf = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbldoc1 = New System.Windows.Forms.Label()
        Me.LblCompran = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.LblOtherMOney = New System.Windows.Forms.Label()
        Me.LblClonInformation = New System.Windows.Forms.Label()
        Me.lblpagadodeuda = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lbltotalGasto = New System.Windows.Forms.Label()
        Me.LblSaldoFavProveedor = New System.Windows.Forms.Label()
        Me.lblchequestyle = New System.Windows.Forms.Label()
        Me.lblfulprot = New System.Windows.Forms.Label()
        Me.lblmainubica = New System.Windows.Forms.Label()
        Me.tl1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pb1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EjecutarUnaVerificaciónDeReferenciasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DBPrepara = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.Dbcompra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TlP1.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TlDocMain.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TlTotales.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.DBPrepara, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(854, 591)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(846, 561)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Historico de Gastos y Servicios"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Dbcompra, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel1, 0, 2)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 137.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(846, 561)
        Me.TableLayoutPanel3.TabIndex = 9
        '
        'Dbcompra
        '
        Me.Dbcompra.AllowUserToAddRows = False
        Me.Dbcompra.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dbcompra.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn4, Me.Column25, Me.Column26, Me.Column27, Me.Column28, Me.Column29, Me.Column30, Me.Column31})
        Me.Dbcompra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dbcompra.Location = New System.Drawing.Point(3, 140)
        Me.Dbcompra.Name = "Dbcompra"
        Me.Dbcompra.ReadOnly = True
        Me.Dbcompra.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dbcompra.Size = New System.Drawing.Size(840, 388)
        Me.Dbcompra.TabIndex = 7
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Referencia"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Fecha"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Factura"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Control"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "ID Prov"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Proveedor"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Rif"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Vencimiento"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Moneda"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "% Desc"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "% Desc"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "%Desc"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'Column25
        '
        Me.Column25.HeaderText = "Recargo"
        Me.Column25.Name = "Column25"
        Me.Column25.ReadOnly = True
        '
        'Column26
        '
        Me.Column26.HeaderText = "Estado"
        Me.Column26.Name = "Column26"
        Me.Column26.ReadOnly = True
        '
        'Column27
        '
        Me.Column27.HeaderText = "Aplicada"
        Me.Column27.Name = "Column27"
        Me.Column27.ReadOnly = True
        '
        'Column28
        '
        Me.Column28.HeaderText = "Calcular IVA"
        Me.Column28.Name = "Column28"
        Me.Column28.ReadOnly = True
        Me.Column28.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column28.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column29
        '
        Me.Column29.HeaderText = "Total Compra"
        Me.Column29.Name = "Column29"
        Me.Column29.ReadOnly = True
        '
        'Column30
        '
        Me.Column30.HeaderText = "Usuario"
        Me.Column30.Name = "Column30"
        Me.Column30.ReadOnly = True
        '
        'Column31
        '
        Me.Column31.HeaderText = "Equipo"
        Me.Column31.Name = "Column31"
        Me.Column31.ReadOnly = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(840, 131)
        Me.Panel3.TabIndex = 35
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LblFalta)
        Me.Panel2.Controls.Add(Me.LblPedidoE)
        Me.Panel2.Controls.Add(Me.LblPagadoDev)
        Me.Panel2.Controls.Add(Me.lblopcione)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.cmbtiposall)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Controls.Add(Me.ToolStrip3)
        Me.Panel2.Controls.Add(Me.Label41)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label72)
        Me.Panel2.Controls.Add(Me.date2)
        Me.Panel2.Controls.Add(Me.cmbmoving)
        Me.Panel2.Controls.Add(Me.date1)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(840, 131)
        Me.Panel2.TabIndex = 211
        '
        'LblFalta
        '
        Me.LblFalta.AutoSize = True
        Me.LblFalta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFalta.ForeColor = System.Drawing.Color.Navy
        Me.LblFalta.Location = New System.Drawing.Point(395, 39)
        Me.LblFalta.Name = "LblFalta"
        Me.LblFalta.Size = New System.Drawing.Size(15, 16)
        Me.LblFalta.TabIndex = 476
        Me.LblFalta.Text = "0"
        Me.LblFalta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblFalta.Visible = False
        '
        'LblPedidoE
        '
        Me.LblPedidoE.AutoSize = True
        Me.LblPedidoE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPedidoE.ForeColor = System.Drawing.Color.Navy
        Me.LblPedidoE.Location = New System.Drawing.Point(412, 41)
        Me.LblPedidoE.Name = "LblPedidoE"
        Me.LblPedidoE.Size = New System.Drawing.Size(15, 16)
        Me.LblPedidoE.TabIndex = 475
        Me.LblPedidoE.Text = "0"
        Me.LblPedidoE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPedidoE.Visible = False
        '
        'LblPagadoDev
        '
        Me.LblPagadoDev.AutoSize = True
        Me.LblPagadoDev.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPagadoDev.ForeColor = System.Drawing.Color.Navy
        Me.LblPagadoDev.Location = New System.Drawing.Point(429, 39)
        Me.LblPagadoDev.Name = "LblPagadoDev"
        Me.LblPagadoDev.Size = New System.Drawing.Size(15, 16)
        Me.LblPagadoDev.TabIndex = 474
        Me.LblPagadoDev.Text = "0"
        Me.LblPagadoDev.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPagadoDev.Visible = False
        '
        'lblopcione
        '
        Me.lblopcione.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lblopcione.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblopcione.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblopcione.ForeColor = System.Drawing.Color.White
        Me.lblopcione.Location = New System.Drawing.Point(0, 39)
        Me.lblopcione.Name = "lblopcione"
        Me.lblopcione.Size = New System.Drawing.Size(840, 25)
        Me.lblopcione.TabIndex = 314
        Me.lblopcione.Text = "Listado Histórico de Gastos"
        Me.lblopcione.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label8.Location = New System.Drawing.Point(370, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 15)
        Me.Label8.TabIndex = 225
        Me.Label8.Text = "Tipo de Gasto"
        '
        'cmbtiposall
        '
        Me.cmbtiposall.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtiposall.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtiposall.FormattingEnabled = True
        Me.cmbtiposall.Location = New System.Drawing.Point(455, 71)
        Me.cmbtiposall.MaxLength = 70
        Me.cmbtiposall.Name = "cmbtiposall"
        Me.cmbtiposall.Size = New System.Drawing.Size(217, 25)
        Me.cmbtiposall.TabIndex = 224
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label39.Location = New System.Drawing.Point(14, 76)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(57, 15)
        Me.Label39.TabIndex = 49
        Me.Label39.Text = "Opciones"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripSeparator14, Me.ToolStripDropDownButton3, Me.lblpordonde, Me.ToolStripDropDownButton2, Me.lblContadoCredito, Me.ToolStripSeparator13, Me.ToolStripSeparator15, Me.tlbutton1, Me.ToolStripSeparator8, Me.ToolStripButton4, Me.btnrevisar, Me.ToolStripSeparator18, Me.ToolStripButton12})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(840, 39)
        Me.ToolStrip3.TabIndex = 48
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(111, 36)
        Me.ToolStripButton2.Text = "Nuevo Gasto"
        Me.ToolStripButton2.ToolTipText = "Nuevo Gasto"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripDropDownButton3
        '
        Me.ToolStripDropDownButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripMenuItem1, Me.TodasToolStripMenuItem})
        Me.ToolStripDropDownButton3.Image = My.Resources.Resources.application_form_magnify
        Me.ToolStripDropDownButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton3.Name = "ToolStripDropDownButton3"
        Me.ToolStripDropDownButton3.Size = New System.Drawing.Size(82, 36)
        Me.ToolStripDropDownButton3.Text = "Filtrar"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(133, 22)
        Me.ToolStripMenuItem4.Text = "Fiscales"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(133, 22)
        Me.ToolStripMenuItem1.Text = "No Fiscales"
        '
        'TodasToolStripMenuItem
        '
        Me.TodasToolStripMenuItem.Name = "TodasToolStripMenuItem"
        Me.TodasToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.TodasToolStripMenuItem.Text = "Todo"
        '
        'lblpordonde
        '
        Me.lblpordonde.ForeColor = System.Drawing.Color.Maroon
        Me.lblpordonde.Name = "lblpordonde"
        Me.lblpordonde.Size = New System.Drawing.Size(34, 36)
        Me.lblpordonde.Text = "Todo"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContadoToolStripMenuItem, Me.CréditoToolStripMenuItem, Me.TodasToolStripMenuItem1})
        Me.ToolStripDropDownButton2.Image = My.Resources.Resources.application_form_magnify
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(45, 36)
        Me.ToolStripDropDownButton2.ToolTipText = "Opciones de Busqueda"
        '
        'ContadoToolStripMenuItem
        '
        Me.ContadoToolStripMenuItem.Name = "ContadoToolStripMenuItem"
        Me.ContadoToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.ContadoToolStripMenuItem.Text = "Contado"
        '
        'CréditoToolStripMenuItem
        '
        Me.CréditoToolStripMenuItem.Name = "CréditoToolStripMenuItem"
        Me.CréditoToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.CréditoToolStripMenuItem.Text = "Crédito"
        '
        'TodasToolStripMenuItem1
        '
        Me.TodasToolStripMenuItem1.Name = "TodasToolStripMenuItem1"
        Me.TodasToolStripMenuItem1.Size = New System.Drawing.Size(120, 22)
        Me.TodasToolStripMenuItem1.Text = "Todo"
        '
        'lblContadoCredito
        '
        Me.lblContadoCredito.ForeColor = System.Drawing.Color.Maroon
        Me.lblContadoCredito.Name = "lblContadoCredito"
        Me.lblContadoCredito.Size = New System.Drawing.Size(34, 36)
        Me.lblContadoCredito.Text = "Todo"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 39)
        '
        'tlbutton1
        '
        Me.tlbutton1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tlbutton1.Image = My.Resources.Resources.accept
        Me.tlbutton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbutton1.Name = "tlbutton1"
        Me.tlbutton1.Size = New System.Drawing.Size(95, 36)
        Me.tlbutton1.Text = "Consultar"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListadoGeneralToolStripMenuItem, Me.ListadTotalizadoPorRubroToolStripMenuItem})
        Me.ToolStripButton4.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(45, 36)
        Me.ToolStripButton4.ToolTipText = "Imprimir listado"
        '
        'ListadoGeneralToolStripMenuItem
        '
        Me.ListadoGeneralToolStripMenuItem.Name = "ListadoGeneralToolStripMenuItem"
        Me.ListadoGeneralToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.ListadoGeneralToolStripMenuItem.Text = "Listado general"
        '
        'ListadTotalizadoPorRubroToolStripMenuItem
        '
        Me.ListadTotalizadoPorRubroToolStripMenuItem.Name = "ListadTotalizadoPorRubroToolStripMenuItem"
        Me.ListadTotalizadoPorRubroToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.ListadTotalizadoPorRubroToolStripMenuItem.Text = "Listado totalizado por tipo de gasto"
        '
        'btnrevisar
        '
        Me.btnrevisar.Image = My.Resources.Resources.arrow_switch
        Me.btnrevisar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnrevisar.Name = "btnrevisar"
        Me.btnrevisar.Size = New System.Drawing.Size(36, 36)
        Me.btnrevisar.ToolTipText = "Exportar listado"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 39)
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
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label41.ForeColor = System.Drawing.Color.Maroon
        Me.Label41.Location = New System.Drawing.Point(374, 103)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(375, 17)
        Me.Label41.TabIndex = 47
        Me.Label41.Text = "Seleccione los filtros y fecha, luego Pulse en el Botón Consultar"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(56, 99)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(15, 17)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "0"
        Me.Label16.Visible = False
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.ForeColor = System.Drawing.Color.Gray
        Me.Label72.Location = New System.Drawing.Point(74, 103)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(45, 17)
        Me.Label72.TabIndex = 40
        Me.Label72.Text = "Desde"
        '
        'date2
        '
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date2.Location = New System.Drawing.Point(270, 97)
        Me.date2.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(94, 25)
        Me.date2.TabIndex = 44
        '
        'cmbmoving
        '
        Me.cmbmoving.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmoving.FormattingEnabled = True
        Me.cmbmoving.Location = New System.Drawing.Point(77, 71)
        Me.cmbmoving.Name = "cmbmoving"
        Me.cmbmoving.Size = New System.Drawing.Size(287, 25)
        Me.cmbmoving.TabIndex = 39
        '
        'date1
        '
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date1.Location = New System.Drawing.Point(120, 97)
        Me.date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(94, 25)
        Me.date1.TabIndex = 13
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Gray
        Me.Label20.Location = New System.Drawing.Point(220, 103)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(41, 17)
        Me.Label20.TabIndex = 41
        Me.Label20.Text = "Hasta"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 89.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label32, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblitemsall, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblTotalMoneda2, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label22, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblTotalMoneda1, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label31, 4, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 534)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(840, 24)
        Me.TableLayoutPanel1.TabIndex = 36
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Gray
        Me.Label32.Location = New System.Drawing.Point(130, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(84, 16)
        Me.Label32.TabIndex = 45
        Me.Label32.Text = "Total Gastos"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblitemsall
        '
        Me.lblitemsall.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblitemsall.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblitemsall.ForeColor = System.Drawing.Color.DimGray
        Me.lblitemsall.Location = New System.Drawing.Point(92, 0)
        Me.lblitemsall.Name = "lblitemsall"
        Me.lblitemsall.Size = New System.Drawing.Size(32, 24)
        Me.lblitemsall.TabIndex = 45
        Me.lblitemsall.Text = "0"
        Me.lblitemsall.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblTotalMoneda2
        '
        Me.LblTotalMoneda2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotalMoneda2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblTotalMoneda2.Location = New System.Drawing.Point(664, 0)
        Me.LblTotalMoneda2.Name = "LblTotalMoneda2"
        Me.LblTotalMoneda2.Size = New System.Drawing.Size(154, 24)
        Me.LblTotalMoneda2.TabIndex = 45
        Me.LblTotalMoneda2.Text = "0"
        Me.LblTotalMoneda2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Gray
        Me.Label22.Location = New System.Drawing.Point(3, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(83, 24)
        Me.Label22.TabIndex = 44
        Me.Label22.Text = "Documentos"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotalMoneda1
        '
        Me.LblTotalMoneda1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotalMoneda1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblTotalMoneda1.Location = New System.Drawing.Point(308, 0)
        Me.LblTotalMoneda1.Name = "LblTotalMoneda1"
        Me.LblTotalMoneda1.Size = New System.Drawing.Size(154, 24)
        Me.LblTotalMoneda1.TabIndex = 43
        Me.LblTotalMoneda1.Text = "0"
        Me.LblTotalMoneda1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Gray
        Me.Label31.Location = New System.Drawing.Point(486, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(84, 16)
        Me.Label31.TabIndex = 44
        Me.Label31.Text = "Total Gastos"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(846, 561)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Gastos / Servicios"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoScroll = True
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TlP1, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label28, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TabControl2, 0, 3)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(840, 555)
        Me.TableLayoutPanel2.TabIndex = 224
        '
        'TlP1
        '
        Me.TlP1.ColumnCount = 3
        Me.TlP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TlP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TlP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TlP1.Controls.Add(Me.TableLayoutPanel6, 1, 0)
        Me.TlP1.Controls.Add(Me.Label34, 0, 0)
        Me.TlP1.Controls.Add(Me.Label26, 0, 1)
        Me.TlP1.Controls.Add(Me.txtprov, 1, 1)
        Me.TlP1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TlP1.Enabled = False
        Me.TlP1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TlP1.Location = New System.Drawing.Point(3, 64)
        Me.TlP1.Name = "TlP1"
        Me.TlP1.RowCount = 2
        Me.TlP1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 54.83871!))
        Me.TlP1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.16129!))
        Me.TlP1.Size = New System.Drawing.Size(834, 69)
        Me.TlP1.TabIndex = 573
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 6
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 148.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 71.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.txtrifprov, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.txtidprov, 4, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label33, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Button10, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(123, 3)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(700, 31)
        Me.TableLayoutPanel6.TabIndex = 574
        '
        'txtrifprov
        '
        Me.txtrifprov.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtrifprov.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrifprov.Location = New System.Drawing.Point(3, 3)
        Me.txtrifprov.MaxLength = 140
        Me.txtrifprov.Name = "txtrifprov"
        Me.txtrifprov.ReadOnly = True
        Me.txtrifprov.Size = New System.Drawing.Size(142, 25)
        Me.txtrifprov.TabIndex = 512
        '
        'txtidprov
        '
        Me.txtidprov.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtidprov.Enabled = False
        Me.txtidprov.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidprov.Location = New System.Drawing.Point(301, 3)
        Me.txtidprov.MaxLength = 4
        Me.txtidprov.Name = "txtidprov"
        Me.txtidprov.ReadOnly = True
        Me.txtidprov.Size = New System.Drawing.Size(74, 25)
        Me.txtidprov.TabIndex = 511
        Me.txtidprov.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(263, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(32, 31)
        Me.Label33.TabIndex = 514
        Me.Label33.Text = "ID"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button10
        '
        Me.Button10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(151, 3)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(35, 25)
        Me.Button10.TabIndex = 509
        Me.Button10.Text = "..."
        Me.tpl1.SetToolTip(Me.Button10, "Pulse aqui para acceder al módulo de distribuidores")
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(3, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(114, 37)
        Me.Label34.TabIndex = 513
        Me.Label34.Text = "Rif"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(3, 37)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(114, 32)
        Me.Label26.TabIndex = 572
        Me.Label26.Text = "Proveedor"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtprov
        '
        Me.txtprov.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprov.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprov.Location = New System.Drawing.Point(123, 40)
        Me.txtprov.MaxLength = 140
        Me.txtprov.Name = "txtprov"
        Me.txtprov.ReadOnly = True
        Me.txtprov.Size = New System.Drawing.Size(700, 25)
        Me.txtprov.TabIndex = 510
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Gray
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(3, 40)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(834, 21)
        Me.Label28.TabIndex = 556
        Me.Label28.Text = "Datos del Proveedor y Documento"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlnew, Me.tledit, Me.tlkill, Me.ToolStripSeparator3, Me.btnfin, Me.ToolStripSeparator7, Me.ToolStripSeparator4, Me.ToolStripSeparator5, Me.label48, Me.lbltotal1clon, Me.ToolStripSeparator6, Me.btnaplica, Me.ToolStripSeparator2, Me.TlSeePayWay})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(840, 39)
        Me.ToolStrip1.TabIndex = 209
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlnew
        '
        Me.tlnew.Image = My.Resources.Resources.page_white
        Me.tlnew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlnew.Name = "tlnew"
        Me.tlnew.Size = New System.Drawing.Size(36, 36)
        Me.tlnew.ToolTipText = "Nueva Gasto"
        '
        'tledit
        '
        Me.tledit.Enabled = False
        Me.tledit.Image = My.Resources.Resources.style_edit
        Me.tledit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tledit.Name = "tledit"
        Me.tledit.Size = New System.Drawing.Size(36, 36)
        Me.tledit.ToolTipText = "Editar gasto"
        '
        'tlkill
        '
        Me.tlkill.Enabled = False
        Me.tlkill.Image = My.Resources.Resources.cross
        Me.tlkill.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlkill.Name = "tlkill"
        Me.tlkill.Size = New System.Drawing.Size(36, 36)
        Me.tlkill.ToolTipText = "Eliminar gasto"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'btnfin
        '
        Me.btnfin.Enabled = False
        Me.btnfin.Image = My.Resources.Resources.diskcancel
        Me.btnfin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnfin.Name = "btnfin"
        Me.btnfin.Size = New System.Drawing.Size(89, 36)
        Me.btnfin.Text = "Cancelar"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'label48
        '
        Me.label48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.label48.Name = "label48"
        Me.label48.Size = New System.Drawing.Size(82, 36)
        Me.label48.Text = "Compra Total "
        '
        'lbltotal1clon
        '
        Me.lbltotal1clon.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lbltotal1clon.Name = "lbltotal1clon"
        Me.lbltotal1clon.Size = New System.Drawing.Size(15, 36)
        Me.lbltotal1clon.Text = "0"
        Me.lbltotal1clon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'btnaplica
        '
        Me.btnaplica.Enabled = False
        Me.btnaplica.Image = My.Resources.Resources.accept
        Me.btnaplica.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnaplica.Name = "btnaplica"
        Me.btnaplica.Size = New System.Drawing.Size(80, 36)
        Me.btnaplica.Text = "Aplicar"
        Me.btnaplica.ToolTipText = "Aplica el documento de gasto"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'TlSeePayWay
        '
        Me.TlSeePayWay.Enabled = False
        Me.TlSeePayWay.Image = My.Resources.Resources.preview
        Me.TlSeePayWay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlSeePayWay.Name = "TlSeePayWay"
        Me.TlSeePayWay.Size = New System.Drawing.Size(135, 36)
        Me.TlSeePayWay.Text = "Detalles de Pagos"
        Me.TlSeePayWay.ToolTipText = "Ver los detalles del Pago realizado"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl2.Location = New System.Drawing.Point(3, 139)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(834, 413)
        Me.TabControl2.TabIndex = 223
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel7)
        Me.TabPage2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(826, 383)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = "1. Detalles de Documento"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.TlDocMain, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TlTotales, 0, 1)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 281.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(803, 603)
        Me.TableLayoutPanel7.TabIndex = 574
        '
        'TlDocMain
        '
        Me.TlDocMain.ColumnCount = 6
        Me.TlDocMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TlDocMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 177.0!))
        Me.TlDocMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TlDocMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 163.0!))
        Me.TlDocMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.TlDocMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TlDocMain.Controls.Add(Me.ChkSinNroDoc, 1, 2)
        Me.TlDocMain.Controls.Add(Me.Label126, 0, 0)
        Me.TlDocMain.Controls.Add(Me.cmbtipodoc, 1, 0)
        Me.TlDocMain.Controls.Add(Me.Label164, 0, 1)
        Me.TlDocMain.Controls.Add(Me.cmbcondicion, 1, 1)
        Me.TlDocMain.Controls.Add(Me.cmbcaracteristicas, 4, 0)
        Me.TlDocMain.Controls.Add(Me.lblDefinition, 4, 1)
        Me.TlDocMain.Controls.Add(Me.Label38, 3, 0)
        Me.TlDocMain.Controls.Add(Me.Label124, 3, 1)
        Me.TlDocMain.Controls.Add(Me.txtdescribo, 1, 9)
        Me.TlDocMain.Controls.Add(Me.Label9, 0, 9)
        Me.TlDocMain.Controls.Add(Me.Label25, 0, 8)
        Me.TlDocMain.Controls.Add(Me.cmbgastos, 1, 8)
        Me.TlDocMain.Controls.Add(Me.chknodeducible, 3, 8)
        Me.TlDocMain.Controls.Add(Me.chkentra, 5, 8)
        Me.TlDocMain.Controls.Add(Me.Label207, 0, 7)
        Me.TlDocMain.Controls.Add(Me.Label172, 0, 6)
        Me.TlDocMain.Controls.Add(Me.cmbtipomenda, 1, 6)
        Me.TlDocMain.Controls.Add(Me.txtdateaplica, 1, 5)
        Me.TlDocMain.Controls.Add(Me.PictureBox2, 2, 5)
        Me.TlDocMain.Controls.Add(Me.Label17, 0, 5)
        Me.TlDocMain.Controls.Add(Me.Label95, 0, 4)
        Me.TlDocMain.Controls.Add(Me.Label14, 0, 3)
        Me.TlDocMain.Controls.Add(Me.txtdateemite, 1, 4)
        Me.TlDocMain.Controls.Add(Me.txtnumfac, 1, 3)
        Me.TlDocMain.Controls.Add(Me.txtnvinculotne, 4, 7)
        Me.TlDocMain.Controls.Add(Me.txttasacambio, 4, 6)
        Me.TlDocMain.Controls.Add(Me.Label173, 3, 6)
        Me.TlDocMain.Controls.Add(Me.Label162, 5, 6)
        Me.TlDocMain.Controls.Add(Me.txtna, 4, 5)
        Me.TlDocMain.Controls.Add(Me.Label74, 3, 5)
        Me.TlDocMain.Controls.Add(Me.txtdatevence, 4, 4)
        Me.TlDocMain.Controls.Add(Me.Label19, 3, 4)
        Me.TlDocMain.Controls.Add(Me.txtcontrol, 4, 3)
        Me.TlDocMain.Controls.Add(Me.Label13, 3, 3)
        Me.TlDocMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TlDocMain.Enabled = False
        Me.TlDocMain.Location = New System.Drawing.Point(3, 3)
        Me.TlDocMain.Name = "TlDocMain"
        Me.TlDocMain.RowCount = 10
        Me.TlDocMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TlDocMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TlDocMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TlDocMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TlDocMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TlDocMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TlDocMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TlDocMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TlDocMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TlDocMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TlDocMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TlDocMain.Size = New System.Drawing.Size(797, 275)
        Me.TlDocMain.TabIndex = 573
        '
        'ChkSinNroDoc
        '
        Me.ChkSinNroDoc.AutoSize = True
        Me.TlDocMain.SetColumnSpan(Me.ChkSinNroDoc, 2)
        Me.ChkSinNroDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChkSinNroDoc.Enabled = False
        Me.ChkSinNroDoc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkSinNroDoc.Location = New System.Drawing.Point(153, 57)
        Me.ChkSinNroDoc.Name = "ChkSinNroDoc"
        Me.ChkSinNroDoc.Size = New System.Drawing.Size(201, 21)
        Me.ChkSinNroDoc.TabIndex = 499
        Me.ChkSinNroDoc.Text = "Sin Numero de Documento"
        Me.ChkSinNroDoc.UseVisualStyleBackColor = True
        '
        'Label126
        '
        Me.Label126.BackColor = System.Drawing.Color.Transparent
        Me.Label126.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label126.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.ForeColor = System.Drawing.Color.Black
        Me.Label126.Location = New System.Drawing.Point(3, 0)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(144, 27)
        Me.Label126.TabIndex = 520
        Me.Label126.Text = "Tipo Documento"
        Me.Label126.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbtipodoc
        '
        Me.cmbtipodoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbtipodoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipodoc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtipodoc.FormattingEnabled = True
        Me.cmbtipodoc.Location = New System.Drawing.Point(153, 3)
        Me.cmbtipodoc.MaxLength = 70
        Me.cmbtipodoc.Name = "cmbtipodoc"
        Me.cmbtipodoc.Size = New System.Drawing.Size(171, 25)
        Me.cmbtipodoc.TabIndex = 519
        '
        'Label164
        '
        Me.Label164.BackColor = System.Drawing.Color.Transparent
        Me.Label164.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label164.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label164.ForeColor = System.Drawing.Color.Black
        Me.Label164.Location = New System.Drawing.Point(3, 27)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(144, 27)
        Me.Label164.TabIndex = 524
        Me.Label164.Text = "Condición"
        Me.Label164.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbcondicion
        '
        Me.cmbcondicion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbcondicion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcondicion.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcondicion.FormattingEnabled = True
        Me.cmbcondicion.Location = New System.Drawing.Point(153, 30)
        Me.cmbcondicion.MaxLength = 70
        Me.cmbcondicion.Name = "cmbcondicion"
        Me.cmbcondicion.Size = New System.Drawing.Size(171, 25)
        Me.cmbcondicion.TabIndex = 523
        '
        'cmbcaracteristicas
        '
        Me.cmbcaracteristicas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbcaracteristicas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcaracteristicas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcaracteristicas.FormattingEnabled = True
        Me.cmbcaracteristicas.Location = New System.Drawing.Point(523, 3)
        Me.cmbcaracteristicas.MaxLength = 70
        Me.cmbcaracteristicas.Name = "cmbcaracteristicas"
        Me.cmbcaracteristicas.Size = New System.Drawing.Size(190, 25)
        Me.cmbcaracteristicas.TabIndex = 225
        '
        'lblDefinition
        '
        Me.lblDefinition.BackColor = System.Drawing.Color.DimGray
        Me.lblDefinition.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDefinition.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.lblDefinition.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblDefinition.Location = New System.Drawing.Point(523, 27)
        Me.lblDefinition.Name = "lblDefinition"
        Me.lblDefinition.Size = New System.Drawing.Size(190, 27)
        Me.lblDefinition.TabIndex = 572
        Me.lblDefinition.Text = "Definición de Deuda"
        Me.lblDefinition.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(360, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(157, 27)
        Me.Label38.TabIndex = 527
        Me.Label38.Text = "Características"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label124
        '
        Me.Label124.BackColor = System.Drawing.Color.Transparent
        Me.Label124.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label124.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.ForeColor = System.Drawing.Color.Black
        Me.Label124.Location = New System.Drawing.Point(360, 27)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(157, 27)
        Me.Label124.TabIndex = 526
        Me.Label124.Text = "Definición de Deuda"
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdescribo
        '
        Me.TlDocMain.SetColumnSpan(Me.txtdescribo, 4)
        Me.txtdescribo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdescribo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescribo.Location = New System.Drawing.Point(153, 246)
        Me.txtdescribo.MaxLength = 70
        Me.txtdescribo.Name = "txtdescribo"
        Me.txtdescribo.Size = New System.Drawing.Size(560, 25)
        Me.txtdescribo.TabIndex = 226
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(3, 243)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(144, 32)
        Me.Label9.TabIndex = 553
        Me.Label9.Text = "Específico"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(3, 216)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(144, 27)
        Me.Label25.TabIndex = 552
        Me.Label25.Text = "Tipo de Gasto"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbgastos
        '
        Me.cmbgastos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbgastos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbgastos.FormattingEnabled = True
        Me.cmbgastos.Location = New System.Drawing.Point(153, 219)
        Me.cmbgastos.MaxLength = 70
        Me.cmbgastos.Name = "cmbgastos"
        Me.cmbgastos.Size = New System.Drawing.Size(171, 25)
        Me.cmbgastos.TabIndex = 223
        '
        'chknodeducible
        '
        Me.chknodeducible.AutoSize = True
        Me.chknodeducible.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chknodeducible.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chknodeducible.Location = New System.Drawing.Point(360, 219)
        Me.chknodeducible.Name = "chknodeducible"
        Me.chknodeducible.Size = New System.Drawing.Size(157, 21)
        Me.chknodeducible.TabIndex = 230
        Me.chknodeducible.Text = "Gasto No deducible"
        Me.chknodeducible.UseVisualStyleBackColor = True
        '
        'chkentra
        '
        Me.chkentra.AutoSize = True
        Me.chkentra.Enabled = False
        Me.chkentra.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkentra.Location = New System.Drawing.Point(719, 219)
        Me.chkentra.Name = "chkentra"
        Me.chkentra.Size = New System.Drawing.Size(15, 14)
        Me.chkentra.TabIndex = 558
        Me.chkentra.UseVisualStyleBackColor = True
        Me.chkentra.Visible = False
        '
        'Label207
        '
        Me.Label207.BackColor = System.Drawing.Color.Transparent
        Me.TlDocMain.SetColumnSpan(Me.Label207, 4)
        Me.Label207.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label207.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label207.ForeColor = System.Drawing.Color.Black
        Me.Label207.Location = New System.Drawing.Point(3, 189)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(514, 27)
        Me.Label207.TabIndex = 536
        Me.Label207.Text = "Documento Vinculado a Nota de Entrega"
        Me.Label207.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label172
        '
        Me.Label172.BackColor = System.Drawing.Color.Transparent
        Me.Label172.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label172.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label172.ForeColor = System.Drawing.Color.Black
        Me.Label172.Location = New System.Drawing.Point(3, 162)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(144, 27)
        Me.Label172.TabIndex = 549
        Me.Label172.Text = "Moneda"
        Me.Label172.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbtipomenda
        '
        Me.cmbtipomenda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbtipomenda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipomenda.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtipomenda.FormattingEnabled = True
        Me.cmbtipomenda.Location = New System.Drawing.Point(153, 165)
        Me.cmbtipomenda.MaxLength = 5
        Me.cmbtipomenda.Name = "cmbtipomenda"
        Me.cmbtipomenda.Size = New System.Drawing.Size(171, 25)
        Me.cmbtipomenda.TabIndex = 545
        '
        'txtdateaplica
        '
        Me.txtdateaplica.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdateaplica.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtdateaplica.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtdateaplica.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtdateaplica.Location = New System.Drawing.Point(153, 138)
        Me.txtdateaplica.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.txtdateaplica.Name = "txtdateaplica"
        Me.txtdateaplica.Size = New System.Drawing.Size(171, 23)
        Me.txtdateaplica.TabIndex = 544
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.help_here
        Me.PictureBox2.Location = New System.Drawing.Point(330, 138)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 21)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 539
        Me.PictureBox2.TabStop = False
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(3, 135)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(144, 27)
        Me.Label17.TabIndex = 543
        Me.Label17.Text = "Registro"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label95
        '
        Me.Label95.BackColor = System.Drawing.Color.Transparent
        Me.Label95.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label95.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.ForeColor = System.Drawing.Color.Black
        Me.Label95.Location = New System.Drawing.Point(3, 108)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(144, 27)
        Me.Label95.TabIndex = 541
        Me.Label95.Text = "Emisión"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(3, 81)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(144, 27)
        Me.Label14.TabIndex = 532
        Me.Label14.Text = "Factura"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdateemite
        '
        Me.txtdateemite.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdateemite.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtdateemite.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtdateemite.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtdateemite.Location = New System.Drawing.Point(153, 111)
        Me.txtdateemite.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.txtdateemite.Name = "txtdateemite"
        Me.txtdateemite.Size = New System.Drawing.Size(171, 23)
        Me.txtdateemite.TabIndex = 537
        '
        'txtnumfac
        '
        Me.txtnumfac.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnumfac.Location = New System.Drawing.Point(153, 84)
        Me.txtnumfac.MaxLength = 20
        Me.txtnumfac.Name = "txtnumfac"
        Me.txtnumfac.Size = New System.Drawing.Size(171, 25)
        Me.txtnumfac.TabIndex = 528
        '
        'txtnvinculotne
        '
        Me.txtnvinculotne.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnvinculotne.Location = New System.Drawing.Point(523, 192)
        Me.txtnvinculotne.MaxLength = 20
        Me.txtnvinculotne.Name = "txtnvinculotne"
        Me.txtnvinculotne.Size = New System.Drawing.Size(190, 25)
        Me.txtnvinculotne.TabIndex = 535
        '
        'txttasacambio
        '
        Me.txttasacambio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttasacambio.Location = New System.Drawing.Point(523, 165)
        Me.txttasacambio.MaxLength = 15
        Me.txttasacambio.Name = "txttasacambio"
        Me.txttasacambio.Size = New System.Drawing.Size(190, 25)
        Me.txttasacambio.TabIndex = 546
        Me.txttasacambio.Tag = "."
        Me.txttasacambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label173
        '
        Me.Label173.BackColor = System.Drawing.Color.Transparent
        Me.Label173.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label173.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label173.ForeColor = System.Drawing.Color.Black
        Me.Label173.Location = New System.Drawing.Point(360, 162)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(157, 27)
        Me.Label173.TabIndex = 550
        Me.Label173.Text = "Tasa de Cambio"
        Me.Label173.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label162
        '
        Me.Label162.BackColor = System.Drawing.Color.DarkGray
        Me.Label162.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label162.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label162.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label162.Location = New System.Drawing.Point(719, 162)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(66, 27)
        Me.Label162.TabIndex = 547
        Me.Label162.Text = "Bs.$$$"
        Me.Label162.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtna
        '
        Me.txtna.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtna.Enabled = False
        Me.txtna.Location = New System.Drawing.Point(523, 138)
        Me.txtna.MaxLength = 20
        Me.txtna.Name = "txtna"
        Me.txtna.Size = New System.Drawing.Size(190, 25)
        Me.txtna.TabIndex = 530
        '
        'Label74
        '
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label74.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.Black
        Me.Label74.Location = New System.Drawing.Point(360, 135)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(157, 27)
        Me.Label74.TabIndex = 534
        Me.Label74.Text = "Factura Afectada"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdatevence
        '
        Me.txtdatevence.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdatevence.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtdatevence.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtdatevence.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtdatevence.Location = New System.Drawing.Point(523, 111)
        Me.txtdatevence.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.txtdatevence.Name = "txtdatevence"
        Me.txtdatevence.Size = New System.Drawing.Size(190, 23)
        Me.txtdatevence.TabIndex = 538
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(360, 108)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(157, 27)
        Me.Label19.TabIndex = 542
        Me.Label19.Text = "Vencimiento"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcontrol
        '
        Me.txtcontrol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcontrol.Location = New System.Drawing.Point(523, 84)
        Me.txtcontrol.MaxLength = 20
        Me.txtcontrol.Name = "txtcontrol"
        Me.txtcontrol.Size = New System.Drawing.Size(190, 25)
        Me.txtcontrol.TabIndex = 529
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(360, 81)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(157, 27)
        Me.Label13.TabIndex = 533
        Me.Label13.Text = "Control"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TlTotales
        '
        Me.TlTotales.ColumnCount = 5
        Me.TlTotales.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 157.0!))
        Me.TlTotales.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TlTotales.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.40625!))
        Me.TlTotales.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.6875!))
        Me.TlTotales.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.68217!))
        Me.TlTotales.Controls.Add(Me.Label4, 3, 0)
        Me.TlTotales.Controls.Add(Me.Label1, 0, 0)
        Me.TlTotales.Controls.Add(Me.Label153, 4, 0)
        Me.TlTotales.Controls.Add(Me.lbli3, 4, 3)
        Me.TlTotales.Controls.Add(Me.lbli2, 4, 2)
        Me.TlTotales.Controls.Add(Me.Label5, 3, 3)
        Me.TlTotales.Controls.Add(Me.Label3, 3, 2)
        Me.TlTotales.Controls.Add(Me.Label2, 3, 1)
        Me.TlTotales.Controls.Add(Me.lblpcosto3, 2, 3)
        Me.TlTotales.Controls.Add(Me.lbli1, 4, 1)
        Me.TlTotales.Controls.Add(Me.lblpcosto2, 2, 2)
        Me.TlTotales.Controls.Add(Me.lblpcosto1, 2, 1)
        Me.TlTotales.Controls.Add(Me.Label24, 0, 3)
        Me.TlTotales.Controls.Add(Me.txtbase3, 1, 3)
        Me.TlTotales.Controls.Add(Me.Label11, 2, 0)
        Me.TlTotales.Controls.Add(Me.Label23, 0, 2)
        Me.TlTotales.Controls.Add(Me.txtbase1, 1, 1)
        Me.TlTotales.Controls.Add(Me.lblformat, 1, 0)
        Me.TlTotales.Controls.Add(Me.txtbase2, 1, 2)
        Me.TlTotales.Controls.Add(Me.Label37, 0, 1)
        Me.TlTotales.Controls.Add(Me.txtexento, 1, 4)
        Me.TlTotales.Controls.Add(Me.Label29, 0, 4)
        Me.TlTotales.Controls.Add(Me.lblpcostoexento, 2, 4)
        Me.TlTotales.Controls.Add(Me.lblpcostopercibido, 2, 5)
        Me.TlTotales.Controls.Add(Me.txtpercibido, 1, 5)
        Me.TlTotales.Controls.Add(Me.Label42, 0, 5)
        Me.TlTotales.Controls.Add(Me.lblpigtf, 2, 6)
        Me.TlTotales.Controls.Add(Me.Label44, 0, 6)
        Me.TlTotales.Controls.Add(Me.txtigtf, 1, 6)
        Me.TlTotales.Controls.Add(Me.Label6, 3, 4)
        Me.TlTotales.Controls.Add(Me.lbldoc1, 3, 5)
        Me.TlTotales.Controls.Add(Me.LblCompran, 3, 6)
        Me.TlTotales.Controls.Add(Me.Label12, 3, 7)
        Me.TlTotales.Controls.Add(Me.Label10, 3, 8)
        Me.TlTotales.Controls.Add(Me.Label46, 0, 7)
        Me.TlTotales.Controls.Add(Me.LblOtherMOney, 2, 7)
        Me.TlTotales.Controls.Add(Me.LblClonInformation, 0, 8)
        Me.TlTotales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TlTotales.Enabled = False
        Me.TlTotales.Location = New System.Drawing.Point(3, 284)
        Me.TlTotales.Name = "TlTotales"
        Me.TlTotales.RowCount = 9
        Me.TlTotales.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TlTotales.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TlTotales.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TlTotales.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TlTotales.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TlTotales.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TlTotales.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TlTotales.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TlTotales.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TlTotales.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TlTotales.Size = New System.Drawing.Size(797, 316)
        Me.TlTotales.TabIndex = 574
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.DarkGray
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(489, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 35)
        Me.Label4.TabIndex = 572
        Me.Label4.Text = "Impuestos"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DarkGray
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(151, 35)
        Me.Label1.TabIndex = 571
        Me.Label1.Text = "Montos"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label153
        '
        Me.Label153.BackColor = System.Drawing.Color.DarkGray
        Me.Label153.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label153.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label153.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label153.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label153.Location = New System.Drawing.Point(615, 0)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(179, 35)
        Me.Label153.TabIndex = 488
        Me.Label153.Text = "Bs.$$$"
        Me.Label153.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbli3
        '
        Me.lbli3.BackColor = System.Drawing.Color.Gainsboro
        Me.lbli3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbli3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbli3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbli3.Location = New System.Drawing.Point(615, 105)
        Me.lbli3.Name = "lbli3"
        Me.lbli3.Size = New System.Drawing.Size(179, 35)
        Me.lbli3.TabIndex = 204
        Me.lbli3.Text = "0"
        Me.lbli3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbli2
        '
        Me.lbli2.BackColor = System.Drawing.Color.Gainsboro
        Me.lbli2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbli2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbli2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbli2.Location = New System.Drawing.Point(615, 70)
        Me.lbli2.Name = "lbli2"
        Me.lbli2.Size = New System.Drawing.Size(179, 35)
        Me.lbli2.TabIndex = 202
        Me.lbli2.Text = "0"
        Me.lbli2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(489, 105)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 35)
        Me.Label5.TabIndex = 205
        Me.Label5.Text = "Iva"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(489, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 35)
        Me.Label3.TabIndex = 203
        Me.Label3.Text = "Iva"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(489, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 35)
        Me.Label2.TabIndex = 201
        Me.Label2.Text = "Iva"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpcosto3
        '
        Me.lblpcosto3.BackColor = System.Drawing.Color.DarkGray
        Me.lblpcosto3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpcosto3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpcosto3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpcosto3.ForeColor = System.Drawing.Color.White
        Me.lblpcosto3.Location = New System.Drawing.Point(320, 105)
        Me.lblpcosto3.Name = "lblpcosto3"
        Me.lblpcosto3.Size = New System.Drawing.Size(163, 35)
        Me.lblpcosto3.TabIndex = 490
        Me.lblpcosto3.Text = "0"
        Me.lblpcosto3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbli1
        '
        Me.lbli1.BackColor = System.Drawing.Color.Gainsboro
        Me.lbli1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbli1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbli1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbli1.Location = New System.Drawing.Point(615, 35)
        Me.lbli1.Name = "lbli1"
        Me.lbli1.Size = New System.Drawing.Size(179, 35)
        Me.lbli1.TabIndex = 195
        Me.lbli1.Text = "0"
        Me.lbli1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpcosto2
        '
        Me.lblpcosto2.BackColor = System.Drawing.Color.DarkGray
        Me.lblpcosto2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpcosto2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpcosto2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpcosto2.ForeColor = System.Drawing.Color.White
        Me.lblpcosto2.Location = New System.Drawing.Point(320, 70)
        Me.lblpcosto2.Name = "lblpcosto2"
        Me.lblpcosto2.Size = New System.Drawing.Size(163, 35)
        Me.lblpcosto2.TabIndex = 489
        Me.lblpcosto2.Text = "0"
        Me.lblpcosto2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpcosto1
        '
        Me.lblpcosto1.BackColor = System.Drawing.Color.DarkGray
        Me.lblpcosto1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpcosto1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpcosto1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpcosto1.ForeColor = System.Drawing.Color.White
        Me.lblpcosto1.Location = New System.Drawing.Point(320, 35)
        Me.lblpcosto1.Name = "lblpcosto1"
        Me.lblpcosto1.Size = New System.Drawing.Size(163, 35)
        Me.lblpcosto1.TabIndex = 487
        Me.lblpcosto1.Text = "0"
        Me.lblpcosto1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(3, 105)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(151, 35)
        Me.Label24.TabIndex = 438
        Me.Label24.Text = "Total en Base Imp 1"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtbase3
        '
        Me.txtbase3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtbase3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbase3.Location = New System.Drawing.Point(160, 108)
        Me.txtbase3.MaxLength = 14
        Me.txtbase3.Name = "txtbase3"
        Me.txtbase3.Size = New System.Drawing.Size(154, 25)
        Me.txtbase3.TabIndex = 197
        Me.txtbase3.Tag = "."
        Me.txtbase3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.DarkGray
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(320, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(163, 35)
        Me.Label11.TabIndex = 570
        Me.Label11.Text = "Bs.$$$"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(3, 70)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(151, 35)
        Me.Label23.TabIndex = 436
        Me.Label23.Text = "Total en Base Imp 1"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtbase1
        '
        Me.txtbase1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtbase1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbase1.Location = New System.Drawing.Point(160, 38)
        Me.txtbase1.MaxLength = 14
        Me.txtbase1.Name = "txtbase1"
        Me.txtbase1.Size = New System.Drawing.Size(154, 25)
        Me.txtbase1.TabIndex = 195
        Me.txtbase1.Tag = "."
        Me.txtbase1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblformat
        '
        Me.lblformat.BackColor = System.Drawing.Color.Gray
        Me.lblformat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblformat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblformat.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblformat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblformat.Location = New System.Drawing.Point(160, 0)
        Me.lblformat.Name = "lblformat"
        Me.lblformat.Size = New System.Drawing.Size(154, 35)
        Me.lblformat.TabIndex = 463
        Me.lblformat.Text = "Bs.$$$"
        Me.lblformat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtbase2
        '
        Me.txtbase2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtbase2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbase2.Location = New System.Drawing.Point(160, 73)
        Me.txtbase2.MaxLength = 14
        Me.txtbase2.Name = "txtbase2"
        Me.txtbase2.Size = New System.Drawing.Size(154, 25)
        Me.txtbase2.TabIndex = 196
        Me.txtbase2.Tag = "."
        Me.txtbase2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(3, 35)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(151, 35)
        Me.Label37.TabIndex = 434
        Me.Label37.Text = "Total en Base Imp 1"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtexento
        '
        Me.txtexento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtexento.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtexento.Location = New System.Drawing.Point(160, 143)
        Me.txtexento.MaxLength = 14
        Me.txtexento.Name = "txtexento"
        Me.txtexento.Size = New System.Drawing.Size(154, 29)
        Me.txtexento.TabIndex = 198
        Me.txtexento.Tag = "."
        Me.txtexento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(3, 140)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(151, 33)
        Me.Label29.TabIndex = 440
        Me.Label29.Text = "Exento de Impuesto"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpcostoexento
        '
        Me.lblpcostoexento.BackColor = System.Drawing.Color.DarkGray
        Me.lblpcostoexento.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpcostoexento.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblpcostoexento.ForeColor = System.Drawing.Color.White
        Me.lblpcostoexento.Location = New System.Drawing.Point(320, 140)
        Me.lblpcostoexento.Name = "lblpcostoexento"
        Me.lblpcostoexento.Size = New System.Drawing.Size(163, 33)
        Me.lblpcostoexento.TabIndex = 493
        Me.lblpcostoexento.Text = "0"
        Me.lblpcostoexento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpcostopercibido
        '
        Me.lblpcostopercibido.BackColor = System.Drawing.Color.DarkGray
        Me.lblpcostopercibido.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpcostopercibido.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblpcostopercibido.ForeColor = System.Drawing.Color.White
        Me.lblpcostopercibido.Location = New System.Drawing.Point(320, 175)
        Me.lblpcostopercibido.Name = "lblpcostopercibido"
        Me.lblpcostopercibido.Size = New System.Drawing.Size(163, 33)
        Me.lblpcostopercibido.TabIndex = 566
        Me.lblpcostopercibido.Text = "0"
        Me.lblpcostopercibido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtpercibido
        '
        Me.txtpercibido.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpercibido.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpercibido.Location = New System.Drawing.Point(160, 178)
        Me.txtpercibido.MaxLength = 14
        Me.txtpercibido.Name = "txtpercibido"
        Me.txtpercibido.Size = New System.Drawing.Size(154, 29)
        Me.txtpercibido.TabIndex = 564
        Me.txtpercibido.Tag = "."
        Me.txtpercibido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(3, 175)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(151, 33)
        Me.Label42.TabIndex = 565
        Me.Label42.Text = "Percibido"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpigtf
        '
        Me.lblpigtf.BackColor = System.Drawing.Color.DarkGray
        Me.lblpigtf.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpigtf.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblpigtf.ForeColor = System.Drawing.Color.White
        Me.lblpigtf.Location = New System.Drawing.Point(320, 210)
        Me.lblpigtf.Name = "lblpigtf"
        Me.lblpigtf.Size = New System.Drawing.Size(163, 33)
        Me.lblpigtf.TabIndex = 569
        Me.lblpigtf.Text = "0"
        Me.lblpigtf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(3, 210)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(151, 33)
        Me.Label44.TabIndex = 568
        Me.Label44.Text = "Otros Impuestos"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtigtf
        '
        Me.txtigtf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtigtf.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtigtf.Location = New System.Drawing.Point(160, 213)
        Me.txtigtf.MaxLength = 14
        Me.txtigtf.Name = "txtigtf"
        Me.txtigtf.Size = New System.Drawing.Size(154, 29)
        Me.txtigtf.TabIndex = 567
        Me.txtigtf.Tag = "."
        Me.txtigtf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.TlTotales.SetColumnSpan(Me.Label6, 2)
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(489, 140)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(305, 35)
        Me.Label6.TabIndex = 221
        Me.Label6.Text = "No Ingresa al Libro de Compras"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbldoc1
        '
        Me.lbldoc1.AutoSize = True
        Me.TlTotales.SetColumnSpan(Me.lbldoc1, 2)
        Me.lbldoc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldoc1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldoc1.ForeColor = System.Drawing.Color.DimGray
        Me.lbldoc1.Location = New System.Drawing.Point(489, 175)
        Me.lbldoc1.Name = "lbldoc1"
        Me.lbldoc1.Size = New System.Drawing.Size(305, 35)
        Me.lbldoc1.TabIndex = 220
        Me.lbldoc1.Text = "Documento"
        Me.lbldoc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblCompran
        '
        Me.LblCompran.AutoSize = True
        Me.TlTotales.SetColumnSpan(Me.LblCompran, 2)
        Me.LblCompran.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblCompran.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCompran.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblCompran.Location = New System.Drawing.Point(489, 210)
        Me.LblCompran.Name = "LblCompran"
        Me.LblCompran.Size = New System.Drawing.Size(305, 35)
        Me.LblCompran.TabIndex = 208
        Me.LblCompran.Text = "xxxxxxxxxxxxxx"
        Me.LblCompran.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.TlTotales.SetColumnSpan(Me.Label12, 2)
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DimGray
        Me.Label12.Location = New System.Drawing.Point(489, 245)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(305, 35)
        Me.Label12.TabIndex = 223
        Me.Label12.Text = "Caracteristicas"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.TlTotales.SetColumnSpan(Me.Label10, 2)
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(489, 280)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(305, 36)
        Me.Label10.TabIndex = 187
        Me.Label10.Text = "Ninguna Seleccionada"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Gray
        Me.TlTotales.SetColumnSpan(Me.Label46, 2)
        Me.Label46.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.White
        Me.Label46.Location = New System.Drawing.Point(3, 245)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(311, 33)
        Me.Label46.TabIndex = 181
        Me.Label46.Text = "Total General"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherMOney
        '
        Me.LblOtherMOney.BackColor = System.Drawing.Color.Gray
        Me.LblOtherMOney.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblOtherMOney.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.LblOtherMOney.ForeColor = System.Drawing.Color.Yellow
        Me.LblOtherMOney.Location = New System.Drawing.Point(320, 245)
        Me.LblOtherMOney.Name = "LblOtherMOney"
        Me.TlTotales.SetRowSpan(Me.LblOtherMOney, 2)
        Me.LblOtherMOney.Size = New System.Drawing.Size(163, 71)
        Me.LblOtherMOney.TabIndex = 499
        Me.LblOtherMOney.Text = "Bs.$$$"
        Me.LblOtherMOney.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblClonInformation
        '
        Me.LblClonInformation.BackColor = System.Drawing.Color.DimGray
        Me.TlTotales.SetColumnSpan(Me.LblClonInformation, 2)
        Me.LblClonInformation.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblClonInformation.ForeColor = System.Drawing.Color.White
        Me.LblClonInformation.Location = New System.Drawing.Point(3, 280)
        Me.LblClonInformation.Name = "LblClonInformation"
        Me.LblClonInformation.Size = New System.Drawing.Size(311, 36)
        Me.LblClonInformation.TabIndex = 573
        Me.LblClonInformation.Text = "0"
        Me.LblClonInformation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpagadodeuda
        '
        Me.lblpagadodeuda.BackColor = System.Drawing.Color.Transparent
        Me.lblpagadodeuda.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpagadodeuda.ForeColor = System.Drawing.Color.LightGray
        Me.lblpagadodeuda.Location = New System.Drawing.Point(91, 15)
        Me.lblpagadodeuda.Name = "lblpagadodeuda"
        Me.lblpagadodeuda.Size = New System.Drawing.Size(19, 12)
        Me.lblpagadodeuda.TabIndex = 501
        Me.lblpagadodeuda.Text = "0"
        Me.lblpagadodeuda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lbltotalGasto)
        Me.GroupBox2.Controls.Add(Me.lblpagadodeuda)
        Me.GroupBox2.Controls.Add(Me.LblSaldoFavProveedor)
        Me.GroupBox2.Controls.Add(Me.lblchequestyle)
        Me.GroupBox2.Controls.Add(Me.lblfulprot)
        Me.GroupBox2.Controls.Add(Me.lblmainubica)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(475, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(137, 32)
        Me.GroupBox2.TabIndex = 498
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "medios de pago"
        Me.GroupBox2.Visible = False
        '
        'lbltotalGasto
        '
        Me.lbltotalGasto.BackColor = System.Drawing.Color.DimGray
        Me.lbltotalGasto.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbltotalGasto.ForeColor = System.Drawing.Color.White
        Me.lbltotalGasto.Location = New System.Drawing.Point(103, 13)
        Me.lbltotalGasto.Name = "lbltotalGasto"
        Me.lbltotalGasto.Size = New System.Drawing.Size(16, 15)
        Me.lbltotalGasto.TabIndex = 574
        Me.lbltotalGasto.Text = "0"
        Me.lbltotalGasto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblSaldoFavProveedor
        '
        Me.LblSaldoFavProveedor.AutoSize = True
        Me.LblSaldoFavProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSaldoFavProveedor.ForeColor = System.Drawing.Color.Navy
        Me.LblSaldoFavProveedor.Location = New System.Drawing.Point(49, 13)
        Me.LblSaldoFavProveedor.Name = "LblSaldoFavProveedor"
        Me.LblSaldoFavProveedor.Size = New System.Drawing.Size(15, 16)
        Me.LblSaldoFavProveedor.TabIndex = 572
        Me.LblSaldoFavProveedor.Text = "0"
        Me.LblSaldoFavProveedor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblSaldoFavProveedor.Visible = False
        '
        'lblchequestyle
        '
        Me.lblchequestyle.BackColor = System.Drawing.Color.OliveDrab
        Me.lblchequestyle.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblchequestyle.ForeColor = System.Drawing.Color.Maroon
        Me.lblchequestyle.Location = New System.Drawing.Point(17, 15)
        Me.lblchequestyle.Name = "lblchequestyle"
        Me.lblchequestyle.Size = New System.Drawing.Size(10, 10)
        Me.lblchequestyle.TabIndex = 420
        Me.lblchequestyle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblchequestyle.Visible = False
        '
        'lblfulprot
        '
        Me.lblfulprot.BackColor = System.Drawing.Color.OliveDrab
        Me.lblfulprot.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfulprot.ForeColor = System.Drawing.Color.Maroon
        Me.lblfulprot.Location = New System.Drawing.Point(33, 15)
        Me.lblfulprot.Name = "lblfulprot"
        Me.lblfulprot.Size = New System.Drawing.Size(10, 10)
        Me.lblfulprot.TabIndex = 418
        Me.lblfulprot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblfulprot.Visible = False
        '
        'lblmainubica
        '
        Me.lblmainubica.BackColor = System.Drawing.Color.Yellow
        Me.lblmainubica.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblmainubica.ForeColor = System.Drawing.Color.Gray
        Me.lblmainubica.Location = New System.Drawing.Point(71, 11)
        Me.lblmainubica.Name = "lblmainubica"
        Me.lblmainubica.Size = New System.Drawing.Size(14, 18)
        Me.lblmainubica.TabIndex = 188
        Me.lblmainubica.Text = "0"
        Me.lblmainubica.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tl1
        '
        Me.tl1.Name = "tl1"
        Me.tl1.Size = New System.Drawing.Size(32, 17)
        Me.tl1.Text = "-----"
        '
        'pb1
        '
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(100, 16)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pb1, Me.tl1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 615)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(854, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EjecutarUnaVerificaciónDeReferenciasToolStripMenuItem, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'EjecutarUnaVerificaciónDeReferenciasToolStripMenuItem
        '
        Me.EjecutarUnaVerificaciónDeReferenciasToolStripMenuItem.Name = "EjecutarUnaVerificaciónDeReferenciasToolStripMenuItem"
        Me.EjecutarUnaVerificaciónDeReferenciasToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.EjecutarUnaVerificaciónDeReferenciasToolStripMenuItem.Text = "Ejecutar una verificación de referencias"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(276, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(854, 24)
        Me.MenuStrip1.TabIndex = 5
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DBPrepara
        '
        Me.DBPrepara.AllowUserToAddRows = False
        Me.DBPrepara.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DBPrepara.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30, Me.DataGridViewTextBoxColumn31})
        Me.DBPrepara.Location = New System.Drawing.Point(10, 500)
        Me.DBPrepara.Name = "DBPrepara"
        Me.DBPrepara.ReadOnly = True
        Me.DBPrepara.Size = New System.Drawing.Size(60, 35)
        Me.DBPrepara.TabIndex = 9
        Me.DBPrepara.Visible = False
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Referencia"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "Fecha"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "Factura"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "Control"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "ID Prov"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "Proveedor"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "Rif"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "Vencimiento"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "Moneda"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "% Desc"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "% Desc"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = "%Desc"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.HeaderText = "Recargo"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.HeaderText = "Estado"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.HeaderText = "Aplicada"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.HeaderText = "Calcular IVA"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        Me.DataGridViewTextBoxColumn28.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn28.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.HeaderText = "Total Compra"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.HeaderText = "Usuario"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.HeaderText = "Equipo"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        '
        'Gastos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(854, 637)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.DBPrepara)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Gastos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Gastos y Servicios"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.Dbcompra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TlP1.ResumeLayout(False)
        Me.TlP1.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TlDocMain.ResumeLayout(False)
        Me.TlDocMain.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TlTotales.ResumeLayout(False)
        Me.TlTotales.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.DBPrepara, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
