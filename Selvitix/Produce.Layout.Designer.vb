Partial Class Produce
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblcuentas = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbltotprodlist = New System.Windows.Forms.Label()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DelMesActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelMesAnteriorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelMesEspecíficoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelAñoAnteriorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelAñoEspecíficoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblwhere = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dbhistoric = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tlformulas = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.dbcomproduce = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbllistar = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblcostosactuales = New System.Windows.Forms.Label()
        Me.btnnew = New ToolStripButton()
        Me.btnedit = New ToolStripButton()
        Me.btnkill = New ToolStripButton()
        Me.cmdcancel = New ToolStripButton()
        Me.ToolStripSeparator6 = New ToolStripSeparator()
        Me.txtnameproduce = New TextBox()
        Me.Label15 = New Label()
        Me.lblidreceta = New Label()
        Me.btnformula = New Button()
        Me.Label113 = New Label()
        Me.lblnamereceta = New Label()
        Me.cmdsalvar = New ToolStripButton()
        Me.lblidproduce = New Label()
        Me.Label6 = New Label()
        Me.lbldescribefinal = New Label()
        Me.Label17 = New Label()
        Me.lblcodprodfinal = New Label()
        Me.btnaplic = New ToolStripDropDownButton()
        Me.btniniciarproceso = New ToolStripMenuItem()
        Me.btnfinalizaproceso = New ToolStripMenuItem()
        Me.btncancelaproceso = New ToolStripMenuItem()
        Me.Label13 = New Label()
        Me.Label18 = New Label()
        Me.txtcant = New TextBox()
        Me.Label19 = New Label()
        Me.lblfechainicia = New Label()
        Me.lblfechafin = New Label()
        Me.Label23 = New Label()
        Me.Label22 = New Label()
        Me.txtlote = New TextBox()
        Me.lblstatusprod = New Label()
        Me.txtfechavence = New DateTimePicker()
        Me.lbltimestimated = New Label()
        Me.dbformulal = New DataGridView()
        Me.DataGridViewTextBoxColumn3 = New DataGridViewTextBoxColumn()
        Me.pb1 = New ProgressBar()
        Me.Label7 = New Label()
        Me.cmbubicaini = New ComboBox()
        Me.lbltipounidad = New Label()
        Me.Label10 = New Label()
        Me.cmbubicafin = New ComboBox()
        Me.Label12 = New Label()
        Me.lblmedidas = New Label()
        Me.lblqtyfinal = New Label()
        Me.Label20 = New Label()
        Me.Label16 = New Label()
        Me.lblproduceqtyfinal = New Label()
        Me.ToolStripSeparator8 = New ToolStripSeparator()
        Me.ToolStripButton1 = New ToolStripButton()
        Me.ToolStripButton5 = New ToolStripButton()
        Me.ToolStripSeparator9 = New ToolStripSeparator()
        Me.tlinforme = New ToolStripButton()
        Me.TableLayoutPanel7 = New TableLayoutPanel()
        Me.Panel4 = New Panel()
        Me.ToolStrip4 = New ToolStrip()
        Me.ToolStripButton10 = New ToolStripButton()
        Me.ToolStripButton11 = New ToolStripButton()
        Me.ToolStripSeparator11 = New ToolStripSeparator()
        Me.Label24 = New Label()
        Me.dbfinalpr = New DataGridView()
        Me.DataGridViewTextBoxColumn4 = New DataGridViewTextBoxColumn()
        Me.lblprodprocc = New ToolStripLabel()
        Me.ToolStripButton12 = New ToolStripButton()
        Me.lblotr2 = New Label()
        Me.lblotr1 = New Label()
        Me.lblmoneyprod = New Label()
        Me.lbltallais = New Label()
        Me.lblcoloris = New Label()
        Me.lblloteis = New Label()
        Me.TabControl2 = New TabControl()
        Me.TabPage5 = New TabPage()
        Me.TabPage6 = New TabPage()
        Me.TabPage7 = New TabPage()
        Me.Label21 = New Label()
        Me.Label25 = New Label()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.SalirToolStripMenuItem})
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(8, 31)
        Me.TabControl1.Size = New System.Drawing.Size(974, 720)
        Me.TabControl1.Name = "TabControl1"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.ToolStrip2)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Size = New System.Drawing.Size(732, 2292)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Producciones activas"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPage2.Controls.Add(Me.Panel3)
        Me.TabPage2.Controls.Add(Me.ToolStrip3)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Size = New System.Drawing.Size(732, 2292)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Producción"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage3.Controls.Add(Me.Panel1)
        Me.TabPage3.Controls.Add(Me.ToolStrip1)
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Size = New System.Drawing.Size(732, 2292)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Producciones finalizadas"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel7)
        Me.TabPage4.Controls.Add(Me.Panel4)
        Me.TabPage4.Controls.Add(Me.ToolStrip4)
        Me.TabPage4.Controls.Add(Me.TabControl2)
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Size = New System.Drawing.Size(732, 2292)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "Productos en proceso"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.RowCount = 0
        Me.TableLayoutPanel2.AutoScroll = True
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(8, 28)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(940, 2)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.db1)
        Me.Panel2.AutoScroll = True
        Me.Panel2.Location = New System.Drawing.Point(8, 34)
        Me.Panel2.Size = New System.Drawing.Size(950, 560)
        Me.Panel2.Name = "Panel2"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripSeparator3, Me.ToolStripButton8, Me.ToolStripLabel1, Me.ToolStripSeparator1})
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Text = "Imprimir"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "Exportar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Text = "Salir"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 6)
        Me.Label14.Size = New System.Drawing.Size(300, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Producciones activas"
        '
        'db1
        '
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2})
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Location = New System.Drawing.Point(8, 34)
        Me.db1.Size = New System.Drawing.Size(930, 518)
        Me.db1.Name = "db1"
        '
        'Column2
        '
        Me.Column2.Name = "Column2"
        Me.Column2.HeaderText = "Fecha Inicio"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.lblcuentas, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label11, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lbltotprodlist, 2, 0)
        Me.TableLayoutPanel3.AutoScroll = True
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(8, 600)
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(950, 30)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'lblcuentas
        '
        Me.lblcuentas.Size = New System.Drawing.Size(150, 20)
        Me.lblcuentas.Name = "lblcuentas"
        '
        'Label11
        '
        Me.Label11.Size = New System.Drawing.Size(150, 20)
        Me.Label11.Name = "Label11"
        '
        'lbltotprodlist
        '
        Me.lbltotprodlist.Size = New System.Drawing.Size(150, 20)
        Me.lbltotprodlist.Name = "lbltotprodlist"
        Me.lbltotprodlist.Text = "0"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Doble clic en una producción para abrirla"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.RowCount = 0
        Me.TableLayoutPanel1.AutoScroll = True
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(8, 28)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(940, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.date1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.dbhistoric)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Location = New System.Drawing.Point(8, 34)
        Me.Panel1.Size = New System.Drawing.Size(950, 560)
        Me.Panel1.Name = "Panel1"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 6)
        Me.Label5.Size = New System.Drawing.Size(60, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Fecha:"
        '
        'date1
        '
        Me.date1.Location = New System.Drawing.Point(72, 6)
        Me.date1.Size = New System.Drawing.Size(150, 20)
        Me.date1.Name = "date1"
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.lblwhere, Me.ToolStripSeparator7, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripSeparator4})
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DelMesActualToolStripMenuItem, Me.DelMesAnteriorToolStripMenuItem, Me.DelMesEspecíficoToolStripMenuItem, Me.ToolStripMenuItem3, Me.DelAñoAnteriorToolStripMenuItem, Me.DelAñoEspecíficoToolStripMenuItem})
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "Período"
        '
        'DelMesActualToolStripMenuItem
        '
        Me.DelMesActualToolStripMenuItem.Name = "DelMesActualToolStripMenuItem"
        Me.DelMesActualToolStripMenuItem.Text = "Del Mes Actual"
        '
        'DelMesAnteriorToolStripMenuItem
        '
        Me.DelMesAnteriorToolStripMenuItem.Name = "DelMesAnteriorToolStripMenuItem"
        Me.DelMesAnteriorToolStripMenuItem.Text = "Del Mes Anterior"
        '
        'DelMesEspecíficoToolStripMenuItem
        '
        Me.DelMesEspecíficoToolStripMenuItem.Name = "DelMesEspecíficoToolStripMenuItem"
        Me.DelMesEspecíficoToolStripMenuItem.Text = "Del Mes Específico"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Text = "Del Año Actual"
        '
        'DelAñoAnteriorToolStripMenuItem
        '
        Me.DelAñoAnteriorToolStripMenuItem.Name = "DelAñoAnteriorToolStripMenuItem"
        Me.DelAñoAnteriorToolStripMenuItem.Text = "Del Año Anterior"
        '
        'DelAñoEspecíficoToolStripMenuItem
        '
        Me.DelAñoEspecíficoToolStripMenuItem.Name = "DelAñoEspecíficoToolStripMenuItem"
        Me.DelAñoEspecíficoToolStripMenuItem.Text = "Del Año Específico"
        '
        'lblwhere
        '
        Me.lblwhere.Name = "lblwhere"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Text = "Imprimir"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Text = "Exportar"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(240, 6)
        Me.Label1.Size = New System.Drawing.Size(300, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Producciones finalizadas"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(550, 6)
        Me.Label3.Size = New System.Drawing.Size(300, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Seleccione una para su informe"
        '
        'dbhistoric
        '
        Me.dbhistoric.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.dbhistoric.AllowUserToAddRows = False
        Me.dbhistoric.AllowUserToDeleteRows = False
        Me.dbhistoric.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbhistoric.Location = New System.Drawing.Point(8, 34)
        Me.dbhistoric.Size = New System.Drawing.Size(930, 518)
        Me.dbhistoric.Name = "dbhistoric"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Fecha Final"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label4, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label9, 2, 0)
        Me.TableLayoutPanel4.AutoScroll = True
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(8, 600)
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(950, 30)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'Label2
        '
        Me.Label2.Size = New System.Drawing.Size(150, 20)
        Me.Label2.Name = "Label2"
        '
        'Label4
        '
        Me.Label4.Size = New System.Drawing.Size(150, 20)
        Me.Label4.Name = "Label4"
        '
        'Label9
        '
        Me.Label9.Size = New System.Drawing.Size(150, 20)
        Me.Label9.Name = "Label9"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 4
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.RowCount = 0
        Me.TableLayoutPanel5.AutoScroll = True
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(8, 28)
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(940, 2)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dbcomproduce)
        Me.Panel3.AutoScroll = True
        Me.Panel3.Location = New System.Drawing.Point(8, 434)
        Me.Panel3.Size = New System.Drawing.Size(950, 230)
        Me.Panel3.Name = "Panel3"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlformulas, Me.ToolStripSeparator2, Me.ToolStripSeparator5, Me.ToolStripButton9, Me.btnnew, Me.btnedit, Me.btnkill, Me.cmdcancel, Me.ToolStripSeparator6, Me.cmdsalvar, Me.btnaplic, Me.ToolStripSeparator8, Me.ToolStripButton1, Me.ToolStripSeparator9, Me.tlinforme})
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'tlformulas
        '
        Me.tlformulas.Name = "tlformulas"
        Me.tlformulas.Text = "Fórmulas"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Text = "Salir"
        '
        'dbcomproduce
        '
        Me.dbcomproduce.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2})
        Me.dbcomproduce.AllowUserToAddRows = False
        Me.dbcomproduce.AllowUserToDeleteRows = False
        Me.dbcomproduce.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbcomproduce.Location = New System.Drawing.Point(0, 2)
        Me.dbcomproduce.Size = New System.Drawing.Size(930, 222)
        Me.dbcomproduce.Name = "dbcomproduce"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Código"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 5
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.RowCount = 11
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblidproduce, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label10, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblstatusprod, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label113, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lblidreceta, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lblnamereceta, 2, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.btnformula, 3, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label17, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblcodprodfinal, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lbldescribefinal, 2, 2)
        Me.TableLayoutPanel6.SetColumnSpan(Me.lbldescribefinal, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label15, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.txtnameproduce, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.Label19, 2, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.txtcant, 3, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.Label20, 0, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.lblqtyfinal, 1, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.Label16, 2, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.lblproduceqtyfinal, 3, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.lbltipounidad, 4, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.Label7, 0, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.cmbubicaini, 1, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.Label12, 2, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.cmbubicafin, 3, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.Label23, 0, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.txtlote, 1, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.Label22, 2, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.txtfechavence, 3, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.Label13, 0, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.lblfechainicia, 1, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.Label18, 2, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.lblfechafin, 3, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.lbltimestimated, 4, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.pb1, 2, 8)
        Me.TableLayoutPanel6.SetColumnSpan(Me.pb1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.dbformulal, 0, 9)
        Me.TableLayoutPanel6.SetColumnSpan(Me.dbformulal, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.lbllistar, 0, 10)
        Me.TableLayoutPanel6.Controls.Add(Me.Label8, 1, 10)
        Me.TableLayoutPanel6.Controls.Add(Me.lblcostosactuales, 2, 10)
        Me.TableLayoutPanel6.Controls.Add(Me.lblmedidas, 3, 10)
        Me.TableLayoutPanel6.AutoScroll = True
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(8, 28)
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(950, 404)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'lbllistar
        '
        Me.lbllistar.Size = New System.Drawing.Size(150, 20)
        Me.lbllistar.Name = "lbllistar"
        '
        'Label8
        '
        Me.Label8.Size = New System.Drawing.Size(150, 20)
        Me.Label8.Name = "Label8"
        '
        'lblcostosactuales
        '
        Me.lblcostosactuales.Size = New System.Drawing.Size(150, 20)
        Me.lblcostosactuales.Name = "lblcostosactuales"
        Me.lblcostosactuales.Text = "0"
        '
        'btnnew
        '
        Me.btnnew.Name = "btnnew"
        Me.btnnew.Text = "Nueva"
        '
        'btnedit
        '
        Me.btnedit.Name = "btnedit"
        Me.btnedit.Text = "Editar"
        '
        'btnkill
        '
        Me.btnkill.Name = "btnkill"
        Me.btnkill.Text = "Eliminar"
        '
        'cmdcancel
        '
        Me.cmdcancel.Enabled = False
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Text = "Cancelar"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'txtnameproduce
        '
        Me.txtnameproduce.Size = New System.Drawing.Size(150, 20)
        Me.txtnameproduce.Name = "txtnameproduce"
        '
        'Label15
        '
        Me.Label15.Size = New System.Drawing.Size(150, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Descripción:"
        '
        'lblidreceta
        '
        Me.lblidreceta.Size = New System.Drawing.Size(150, 20)
        Me.lblidreceta.Name = "lblidreceta"
        Me.lblidreceta.Text = "0"
        '
        'btnformula
        '
        Me.btnformula.Size = New System.Drawing.Size(150, 26)
        Me.btnformula.Name = "btnformula"
        Me.btnformula.Text = "Escoger fórmula"
        '
        'Label113
        '
        Me.Label113.Size = New System.Drawing.Size(150, 20)
        Me.Label113.Name = "Label113"
        Me.Label113.Text = "Fórmula:"
        '
        'lblnamereceta
        '
        Me.lblnamereceta.Size = New System.Drawing.Size(150, 20)
        Me.lblnamereceta.Name = "lblnamereceta"
        '
        'cmdsalvar
        '
        Me.cmdsalvar.Enabled = False
        Me.cmdsalvar.Name = "cmdsalvar"
        Me.cmdsalvar.Text = "Salvar"
        '
        'lblidproduce
        '
        Me.lblidproduce.Size = New System.Drawing.Size(150, 20)
        Me.lblidproduce.Name = "lblidproduce"
        Me.lblidproduce.Text = "0"
        '
        'Label6
        '
        Me.Label6.Size = New System.Drawing.Size(150, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Producción Nro.:"
        '
        'lbldescribefinal
        '
        Me.lbldescribefinal.Size = New System.Drawing.Size(306, 20)
        Me.lbldescribefinal.Name = "lbldescribefinal"
        '
        'Label17
        '
        Me.Label17.Size = New System.Drawing.Size(150, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Producto final:"
        '
        'lblcodprodfinal
        '
        Me.lblcodprodfinal.Size = New System.Drawing.Size(150, 20)
        Me.lblcodprodfinal.Name = "lblcodprodfinal"
        '
        'btnaplic
        '
        Me.btnaplic.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btniniciarproceso, Me.btnfinalizaproceso, Me.btncancelaproceso})
        Me.btnaplic.Name = "btnaplic"
        Me.btnaplic.Text = "Aplicar"
        '
        'btniniciarproceso
        '
        Me.btniniciarproceso.Name = "btniniciarproceso"
        Me.btniniciarproceso.Text = "Iniciar producción"
        '
        'btnfinalizaproceso
        '
        Me.btnfinalizaproceso.Name = "btnfinalizaproceso"
        Me.btnfinalizaproceso.Text = "Finalizar producción"
        '
        'btncancelaproceso
        '
        Me.btncancelaproceso.Name = "btncancelaproceso"
        Me.btncancelaproceso.Text = "Cancelar producción"
        '
        'Label13
        '
        Me.Label13.Size = New System.Drawing.Size(150, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Fecha inicio:"
        '
        'Label18
        '
        Me.Label18.Size = New System.Drawing.Size(150, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Fecha final:"
        '
        'txtcant
        '
        Me.txtcant.Size = New System.Drawing.Size(150, 20)
        Me.txtcant.Name = "txtcant"
        Me.txtcant.Text = "0"
        '
        'Label19
        '
        Me.Label19.Size = New System.Drawing.Size(150, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Preparaciones:"
        '
        'lblfechainicia
        '
        Me.lblfechainicia.Size = New System.Drawing.Size(150, 20)
        Me.lblfechainicia.Name = "lblfechainicia"
        '
        'lblfechafin
        '
        Me.lblfechafin.Size = New System.Drawing.Size(150, 20)
        Me.lblfechafin.Name = "lblfechafin"
        '
        'Label23
        '
        Me.Label23.Size = New System.Drawing.Size(150, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Lote Nro.:"
        '
        'Label22
        '
        Me.Label22.Size = New System.Drawing.Size(150, 20)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Vencimiento:"
        '
        'txtlote
        '
        Me.txtlote.Size = New System.Drawing.Size(150, 20)
        Me.txtlote.Name = "txtlote"
        '
        'lblstatusprod
        '
        Me.lblstatusprod.Size = New System.Drawing.Size(150, 20)
        Me.lblstatusprod.Name = "lblstatusprod"
        '
        'txtfechavence
        '
        Me.txtfechavence.Size = New System.Drawing.Size(150, 20)
        Me.txtfechavence.Name = "txtfechavence"
        Me.txtfechavence.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        '
        'lbltimestimated
        '
        Me.lbltimestimated.Size = New System.Drawing.Size(60, 20)
        Me.lbltimestimated.Name = "lbltimestimated"
        Me.lbltimestimated.Text = "0"
        '
        'dbformulal
        '
        Me.dbformulal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3})
        Me.dbformulal.AllowUserToAddRows = False
        Me.dbformulal.AllowUserToDeleteRows = False
        Me.dbformulal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbformulal.Size = New System.Drawing.Size(930, 150)
        Me.dbformulal.Name = "dbformulal"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Código"
        '
        'pb1
        '
        Me.pb1.Size = New System.Drawing.Size(306, 20)
        Me.pb1.Name = "pb1"
        '
        'Label7
        '
        Me.Label7.Size = New System.Drawing.Size(150, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Tomar componentes de:"
        '
        'cmbubicaini
        '
        Me.cmbubicaini.Size = New System.Drawing.Size(150, 21)
        Me.cmbubicaini.Name = "cmbubicaini"
        '
        'lbltipounidad
        '
        Me.lbltipounidad.Size = New System.Drawing.Size(60, 20)
        Me.lbltipounidad.Name = "lbltipounidad"
        '
        'Label10
        '
        Me.Label10.Size = New System.Drawing.Size(150, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Status:"
        '
        'cmbubicafin
        '
        Me.cmbubicafin.Size = New System.Drawing.Size(150, 21)
        Me.cmbubicafin.Name = "cmbubicafin"
        '
        'Label12
        '
        Me.Label12.Size = New System.Drawing.Size(150, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Ingresar producto en:"
        '
        'lblmedidas
        '
        Me.lblmedidas.Size = New System.Drawing.Size(150, 20)
        Me.lblmedidas.Name = "lblmedidas"
        '
        'lblqtyfinal
        '
        Me.lblqtyfinal.Size = New System.Drawing.Size(150, 20)
        Me.lblqtyfinal.Name = "lblqtyfinal"
        Me.lblqtyfinal.Text = "0"
        '
        'Label20
        '
        Me.Label20.Size = New System.Drawing.Size(150, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Rinde por preparación:"
        '
        'Label16
        '
        Me.Label16.Size = New System.Drawing.Size(150, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Total a producir:"
        '
        'lblproduceqtyfinal
        '
        Me.lblproduceqtyfinal.Size = New System.Drawing.Size(150, 20)
        Me.lblproduceqtyfinal.Name = "lblproduceqtyfinal"
        Me.lblproduceqtyfinal.Text = "0"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Imprimir"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "Nueva Producción"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'tlinforme
        '
        Me.tlinforme.Name = "tlinforme"
        Me.tlinforme.Text = "Informe de producción finalizada"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 4
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.RowCount = 0
        Me.TableLayoutPanel7.AutoScroll = True
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(8, 28)
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(940, 2)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label24)
        Me.Panel4.Controls.Add(Me.dbfinalpr)
        Me.Panel4.Controls.Add(Me.lblotr2)
        Me.Panel4.Controls.Add(Me.lblotr1)
        Me.Panel4.Controls.Add(Me.lblmoneyprod)
        Me.Panel4.Controls.Add(Me.lbltallais)
        Me.Panel4.Controls.Add(Me.lblcoloris)
        Me.Panel4.Controls.Add(Me.lblloteis)
        Me.Panel4.AutoScroll = True
        Me.Panel4.Location = New System.Drawing.Point(8, 34)
        Me.Panel4.Size = New System.Drawing.Size(950, 420)
        Me.Panel4.Name = "Panel4"
        '
        'ToolStrip4
        '
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton10, Me.ToolStripButton11, Me.ToolStripSeparator11, Me.lblprodprocc, Me.ToolStripButton12})
        Me.ToolStrip4.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip4.Name = "ToolStrip4"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Text = "Imprimir"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Text = "Exportar"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 6)
        Me.Label24.Size = New System.Drawing.Size(300, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Productos en proceso"
        '
        'dbfinalpr
        '
        Me.dbfinalpr.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4})
        Me.dbfinalpr.AllowUserToAddRows = False
        Me.dbfinalpr.AllowUserToDeleteRows = False
        Me.dbfinalpr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbfinalpr.Location = New System.Drawing.Point(8, 34)
        Me.dbfinalpr.Size = New System.Drawing.Size(930, 320)
        Me.dbfinalpr.Name = "dbfinalpr"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Código"
        '
        'lblprodprocc
        '
        Me.lblprodprocc.Name = "lblprodprocc"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Text = "Ayuda"
        '
        'lblotr2
        '
        Me.lblotr2.Location = New System.Drawing.Point(8, 360)
        Me.lblotr2.Size = New System.Drawing.Size(150, 20)
        Me.lblotr2.Name = "lblotr2"
        Me.lblotr2.Text = "0"
        '
        'lblotr1
        '
        Me.lblotr1.Location = New System.Drawing.Point(168, 360)
        Me.lblotr1.Size = New System.Drawing.Size(150, 20)
        Me.lblotr1.Name = "lblotr1"
        Me.lblotr1.Text = "0"
        '
        'lblmoneyprod
        '
        Me.lblmoneyprod.Location = New System.Drawing.Point(328, 360)
        Me.lblmoneyprod.Size = New System.Drawing.Size(150, 20)
        Me.lblmoneyprod.Name = "lblmoneyprod"
        '
        'lbltallais
        '
        Me.lbltallais.Location = New System.Drawing.Point(488, 360)
        Me.lbltallais.Size = New System.Drawing.Size(150, 20)
        Me.lbltallais.Name = "lbltallais"
        Me.lbltallais.Text = "0"
        '
        'lblcoloris
        '
        Me.lblcoloris.Location = New System.Drawing.Point(8, 388)
        Me.lblcoloris.Size = New System.Drawing.Size(150, 20)
        Me.lblcoloris.Name = "lblcoloris"
        Me.lblcoloris.Text = "0"
        '
        'lblloteis
        '
        Me.lblloteis.Location = New System.Drawing.Point(168, 388)
        Me.lblloteis.Size = New System.Drawing.Size(150, 20)
        Me.lblloteis.Name = "lblloteis"
        Me.lblloteis.Text = "0"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Location = New System.Drawing.Point(8, 460)
        Me.TabControl2.Size = New System.Drawing.Size(950, 226)
        Me.TabControl2.Name = "TabControl2"
        '
        'TabPage5
        '
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.Size = New System.Drawing.Size(942, 200)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "General"
        '
        'TabPage6
        '
        Me.TabPage6.AutoScroll = True
        Me.TabPage6.Size = New System.Drawing.Size(942, 200)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Text = "Detalle"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label21)
        Me.TabPage7.Controls.Add(Me.Label25)
        Me.TabPage7.AutoScroll = True
        Me.TabPage7.Size = New System.Drawing.Size(942, 200)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Text = "Otros"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 6)
        Me.Label21.Size = New System.Drawing.Size(150, 20)
        Me.Label21.Name = "Label21"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(168, 6)
        Me.Label25.Size = New System.Drawing.Size(150, 20)
        Me.Label25.Name = "Label25"
        '
        'Produce
        '
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(990, 760)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Produce"
        Me.Text = "Procesos de Producción"

    End Sub

End Class
