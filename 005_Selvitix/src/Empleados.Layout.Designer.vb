Partial Class Empleados
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlnuevoemp = New System.Windows.Forms.ToolStripButton()
        Me.tleditemp = New System.Windows.Forms.ToolStripButton()
        Me.tlkillemp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.txtrif = New System.Windows.Forms.TextBox()
        Me.txtdir = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.txtsueldobase = New System.Windows.Forms.TextBox()
        Me.gp2 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txp1 = New System.Windows.Forms.TextBox()
        Me.tx1 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txa1 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txa6 = New System.Windows.Forms.TextBox()
        Me.txp6 = New System.Windows.Forms.TextBox()
        Me.tx6 = New System.Windows.Forms.TextBox()
        Me.txa5 = New System.Windows.Forms.TextBox()
        Me.txp5 = New System.Windows.Forms.TextBox()
        Me.tx5 = New System.Windows.Forms.TextBox()
        Me.txa4 = New System.Windows.Forms.TextBox()
        Me.txp4 = New System.Windows.Forms.TextBox()
        Me.tx4 = New System.Windows.Forms.TextBox()
        Me.txa3 = New System.Windows.Forms.TextBox()
        Me.txp3 = New System.Windows.Forms.TextBox()
        Me.tx3 = New System.Windows.Forms.TextBox()
        Me.txa2 = New System.Windows.Forms.TextBox()
        Me.txp2 = New System.Windows.Forms.TextBox()
        Me.tx2 = New System.Windows.Forms.TextBox()
        Me.txa8 = New System.Windows.Forms.TextBox()
        Me.txp8 = New System.Windows.Forms.TextBox()
        Me.tx8 = New System.Windows.Forms.TextBox()
        Me.txa7 = New System.Windows.Forms.TextBox()
        Me.txp7 = New System.Windows.Forms.TextBox()
        Me.tx7 = New System.Windows.Forms.TextBox()
        Me.txttel = New System.Windows.Forms.TextBox()
        Me.txtcorreo = New System.Windows.Forms.TextBox()
        Me.txtfecini = New System.Windows.Forms.DateTimePicker()
        Me.cmbsueldo = New System.Windows.Forms.ComboBox()
        Me.txtsueldo = New System.Windows.Forms.TextBox()
        Me.txtquincena = New System.Windows.Forms.TextBox()
        Me.cmbperiodo = New ComboBox()
        Me.chkprv5 = New CheckBox()
        Me.chkprv4 = New CheckBox()
        Me.chkprv3 = New CheckBox()
        Me.chkprv2 = New CheckBox()
        Me.chkprv1 = New CheckBox()
        Me.lblnv1 = New Label()
        Me.lblnv5 = New Label()
        Me.lblnv4 = New Label()
        Me.lblnv3 = New Label()
        Me.lblnv2 = New Label()
        Me.txtdescuentadeuda = New TextBox()
        Me.chkdivide = New CheckBox()
        Me.tlcancel = New ToolStripButton()
        Me.tlPrepararpagos = New ToolStripButton()
        Me.ndiasxsemana = New NumericUpDown()
        Me.numax1 = New NumericUpDown()
        Me.Label44 = New Label()
        Me.txtobserva = New TextBox()
        Me.tlsalvar = New ToolStripButton()
        Me.chkdescdeuda = New CheckBox()
        Me.chkdiasfalta = New CheckBox()
        Me.lbltotdiasfalta = New Label()
        Me.ndiasfaltados = New NumericUpDown()
        Me.lbltothorasfalta = New Label()
        Me.nhorasfaltadas = New NumericUpDown()
        Me.chkhorasfalta = New CheckBox()
        Me.numax2 = New NumericUpDown()
        Me.Label49 = New Label()
        Me.numax3 = New NumericUpDown()
        Me.Label50 = New Label()
        Me.lblapagar = New Label()
        Me.lbltothorasestrasf = New Label()
        Me.nhorasextrasf = New NumericUpDown()
        Me.chkhorasextraf = New CheckBox()
        Me.lbltothorasadic = New Label()
        Me.nhorasextrasad = New NumericUpDown()
        Me.chkhorasadic = New CheckBox()
        Me.lbltotdiasfer = New Label()
        Me.ndiasferi = New NumericUpDown()
        Me.chkdiasfer = New CheckBox()
        Me.lbltotdiasbonoa = New Label()
        Me.ndiasbonoA = New NumericUpDown()
        Me.chkdiasbonoa = New CheckBox()
        Me.nhorasbonoA = New NumericUpDown()
        Me.chkhorasbonoa = New CheckBox()
        Me.chkcomisiones = New CheckBox()
        Me.txtcomisionesAll = New TextBox()
        Me.lbltothorasbonoa = New Label()
        Me.Btnpagar1 = New Button()
        Me.btnnocancel = New Button()
        Me.ToolTip1 = New ToolTip(Me.components)
        Me.dbhis = New DataGridView()
        Me.DataGridViewTextBoxColumn1 = New DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1 = New TableLayoutPanel()
        Me.Panel2 = New Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.lblestado = New System.Windows.Forms.ToolStripLabel()
        Me.deldate = New System.Windows.Forms.DateTimePicker()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.aldate = New System.Windows.Forms.DateTimePicker()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblperiodo = New System.Windows.Forms.Label()
        Me.tlDeuda = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.dbnomina = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Btnprint = New System.Windows.Forms.Button()
        Me.Btnexportar = New System.Windows.Forms.Button()
        Me.mc1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblpb9 = New System.Windows.Forms.Label()
        Me.lblpb8 = New System.Windows.Forms.Label()
        Me.lblpb7 = New System.Windows.Forms.Label()
        Me.lblpb6 = New System.Windows.Forms.Label()
        Me.lblpb5 = New System.Windows.Forms.Label()
        Me.lblpb4 = New System.Windows.Forms.Label()
        Me.lblpb3 = New System.Windows.Forms.Label()
        Me.lblpb2 = New System.Windows.Forms.Label()
        Me.lblpb1 = New System.Windows.Forms.Label()
        Me.lblp9 = New System.Windows.Forms.Label()
        Me.lblp8 = New System.Windows.Forms.Label()
        Me.lblp7 = New System.Windows.Forms.Label()
        Me.lblp6 = New System.Windows.Forms.Label()
        Me.lblp5 = New System.Windows.Forms.Label()
        Me.lblp4 = New System.Windows.Forms.Label()
        Me.lblp3 = New System.Windows.Forms.Label()
        Me.lblp2 = New System.Windows.Forms.Label()
        Me.lbla9 = New System.Windows.Forms.Label()
        Me.lbla8 = New System.Windows.Forms.Label()
        Me.lbla7 = New System.Windows.Forms.Label()
        Me.lbla6 = New System.Windows.Forms.Label()
        Me.lbla5 = New System.Windows.Forms.Label()
        Me.lbla4 = New System.Windows.Forms.Label()
        Me.lbla3 = New System.Windows.Forms.Label()
        Me.lbla2 = New System.Windows.Forms.Label()
        Me.lbla1 = New System.Windows.Forms.Label()
        Me.lblb1 = New System.Windows.Forms.Label()
        Me.lblb2 = New System.Windows.Forms.Label()
        Me.lblb3 = New System.Windows.Forms.Label()
        Me.lblb4 = New System.Windows.Forms.Label()
        Me.lblb5 = New System.Windows.Forms.Label()
        Me.lblb6 = New System.Windows.Forms.Label()
        Me.lblb7 = New System.Windows.Forms.Label()
        Me.lblb8 = New System.Windows.Forms.Label()
        Me.lblb9 = New System.Windows.Forms.Label()
        Me.lblp1 = New System.Windows.Forms.Label()
        Me.TXTFECHAVACACION = New System.Windows.Forms.DateTimePicker()
        Me.BTNBUSCAR = New System.Windows.Forms.Button()
        Me.lbltotdiasadic = New Label()
        Me.ndiasadic = New NumericUpDown()
        Me.chkdiasadic = New CheckBox()
        Me.Label48 = New Label()
        Me.cmcal1 = New ComboBox()
        Me.cmcal8 = New System.Windows.Forms.ComboBox()
        Me.cmcal7 = New System.Windows.Forms.ComboBox()
        Me.cmcal6 = New System.Windows.Forms.ComboBox()
        Me.cmcal5 = New System.Windows.Forms.ComboBox()
        Me.cmcal4 = New System.Windows.Forms.ComboBox()
        Me.cmcal3 = New System.Windows.Forms.ComboBox()
        Me.cmcal2 = New System.Windows.Forms.ComboBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtdeuda = New System.Windows.Forms.TextBox()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.pnlrecibo = New System.Windows.Forms.Panel()
        Me.chkbonificaciona = New System.Windows.Forms.CheckBox()
        Me.txtbonificacionA = New System.Windows.Forms.TextBox()
        Me.txtbonificacionB = New System.Windows.Forms.TextBox()
        Me.chkbonificacionb = New System.Windows.Forms.CheckBox()
        Me.chkprv8 = New System.Windows.Forms.CheckBox()
        Me.lblnv6 = New System.Windows.Forms.Label()
        Me.lblnv8 = New System.Windows.Forms.Label()
        Me.lblnv7 = New System.Windows.Forms.Label()
        Me.chkprv6 = New System.Windows.Forms.CheckBox()
        Me.chkprv7 = New System.Windows.Forms.CheckBox()
        Me.chkprv9 = New System.Windows.Forms.CheckBox()
        Me.txtislr = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lblpb10 = New System.Windows.Forms.Label()
        Me.lblb10 = New System.Windows.Forms.Label()
        Me.lblp10 = New System.Windows.Forms.Label()
        Me.lbla10 = New System.Windows.Forms.Label()
        Me.lblpb11 = New System.Windows.Forms.Label()
        Me.lblb11 = New System.Windows.Forms.Label()
        Me.lblp11 = New System.Windows.Forms.Label()
        Me.lbla11 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.tlabonar = New System.Windows.Forms.ToolStripButton()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.EliminarRegistroDeNominaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.gpsueldo = New System.Windows.Forms.GroupBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlmodifperfil = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdsavelo = New System.Windows.Forms.ToolStripButton()
        Me.cmdcancelo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtdetallesueldo = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.label12 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.nhorasxdia = New System.Windows.Forms.NumericUpDown()
        Me.lblcostopordia = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txbono2i = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txbono1 = New System.Windows.Forms.TextBox()
        Me.lblhorasporsemana = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.lblcostoporhora = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.tlnew = New System.Windows.Forms.ToolStripDropDownButton()
        Me.SueldoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlkill = New System.Windows.Forms.ToolStripDropDownButton()
        Me.EliminarSueldoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lbltotalsueldosre = New System.Windows.Forms.ToolStripLabel()
        Me.tlg1 = New System.Windows.Forms.TableLayoutPanel()
        Me.dbsueldoslist = New System.Windows.Forms.DataGridView()
        Me.btnadd = New System.Windows.Forms.Button()
        Me.lblidsueldos = New System.Windows.Forms.Label()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tledit = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabC3 = New System.Windows.Forms.TabControl()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.txtacumulamonth = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtfechapresta = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TXTPERIODITO = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtdiasfaltados = New System.Windows.Forms.TextBox()
        Me.txtperiodoAntes = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtFechaPeriA = New System.Windows.Forms.TextBox()
        Me.txtFechaUltpago = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtultimopagoS = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtHorasDescon = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tlrecibosmain = New System.Windows.Forms.TableLayoutPanel()
        Me.PnlHead = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblvalor1 = New System.Windows.Forms.Label()
        Me.lblvalor9 = New System.Windows.Forms.Label()
        Me.lblnv9 = New System.Windows.Forms.Label()
        Me.lblvalor5 = New System.Windows.Forms.Label()
        Me.lblvalor4 = New System.Windows.Forms.Label()
        Me.lblvalor3 = New System.Windows.Forms.Label()
        Me.lblvalor2 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lblsueldobas = New System.Windows.Forms.Label()
        Me.lbltotaldeducr = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lbltotalcargosr = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lblnroRecibo = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lbltotdiasbonoB = New System.Windows.Forms.Label()
        Me.chkdiasbonob = New System.Windows.Forms.CheckBox()
        Me.ndiasbonoB = New System.Windows.Forms.NumericUpDown()
        Me.lbltotvalor1 = New System.Windows.Forms.Label()
        Me.lbltotvalor2 = New System.Windows.Forms.Label()
        Me.lbltotvalor9 = New System.Windows.Forms.Label()
        Me.lbltotvalor3 = New System.Windows.Forms.Label()
        Me.lbltotvalor8 = New System.Windows.Forms.Label()
        Me.lbltotvalor7 = New System.Windows.Forms.Label()
        Me.lbltotvalor6 = New System.Windows.Forms.Label()
        Me.lbltotvalor5 = New System.Windows.Forms.Label()
        Me.lbltotvalor4 = New System.Windows.Forms.Label()
        Me.btnimprimirrecibo = New System.Windows.Forms.Button()
        Me.lbltdeduc = New System.Windows.Forms.Label()
        Me.lbltcargos = New System.Windows.Forms.Label()
        Me.ImprimirListaDeEmpeadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarListaDeEmpleadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.chkhorasadicnoche = New System.Windows.Forms.CheckBox()
        Me.nhorasextrasadnoche = New System.Windows.Forms.NumericUpDown()
        Me.lbltothorasadicnoche = New System.Windows.Forms.Label()
        Me.numax4 = New System.Windows.Forms.NumericUpDown()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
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
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(8, 56)
        Me.TabControl1.Size = New System.Drawing.Size(764, 600)
        Me.TabControl1.Name = "TabControl1"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.db1)
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Size = New System.Drawing.Size(756, 1588)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "TabPage1"
        '
        'db1
        '
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2})
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Location = New System.Drawing.Point(8, 6)
        Me.db1.Size = New System.Drawing.Size(700, 200)
        Me.db1.Name = "db1"
        '
        'Column2
        '
        Me.Column2.Name = "Column2"
        Me.Column2.HeaderText = "Column"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtnombre)
        Me.TabPage2.Controls.Add(Me.txtrif)
        Me.TabPage2.Controls.Add(Me.txtdir)
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Size = New System.Drawing.Size(756, 1588)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "TabPage2"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlnuevoemp, Me.tleditemp, Me.tlkillemp, Me.ToolStripSeparator5, Me.ToolStripSeparator4, Me.ToolStripSeparator3, Me.tlcancel, Me.tlPrepararpagos, Me.tlsalvar, Me.lblestado, Me.tlDeuda, Me.ToolStripSeparator1, Me.ToolStripButton4, Me.tlabonar})
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tlnuevoemp
        '
        Me.tlnuevoemp.Name = "tlnuevoemp"
        Me.tlnuevoemp.Text = "Nuevoemp"
        '
        'tleditemp
        '
        Me.tleditemp.Name = "tleditemp"
        Me.tleditemp.Text = "Editemp"
        '
        'tlkillemp
        '
        Me.tlkillemp.Name = "tlkillemp"
        Me.tlkillemp.Text = "Killemp"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'txtnombre
        '
        Me.txtnombre.Location = New System.Drawing.Point(8, 6)
        Me.txtnombre.Size = New System.Drawing.Size(150, 20)
        Me.txtnombre.Name = "txtnombre"
        '
        'txtrif
        '
        Me.txtrif.Location = New System.Drawing.Point(168, 6)
        Me.txtrif.Size = New System.Drawing.Size(150, 20)
        Me.txtrif.Name = "txtrif"
        '
        'txtdir
        '
        Me.txtdir.Location = New System.Drawing.Point(328, 6)
        Me.txtdir.Size = New System.Drawing.Size(150, 20)
        Me.txtdir.Name = "txtdir"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.txtsueldobase)
        Me.TabPage3.Controls.Add(Me.gp2)
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage3.Controls.Add(Me.Panel2)
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage3.Controls.Add(Me.Panel1)
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Size = New System.Drawing.Size(756, 1588)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "TabPage3"
        '
        'txtsueldobase
        '
        Me.txtsueldobase.Location = New System.Drawing.Point(8, 6)
        Me.txtsueldobase.Size = New System.Drawing.Size(150, 20)
        Me.txtsueldobase.Name = "txtsueldobase"
        Me.txtsueldobase.Text = "0"
        '
        'gp2
        '
        Me.gp2.Controls.Add(Me.Label23)
        Me.gp2.Controls.Add(Me.txp1)
        Me.gp2.Controls.Add(Me.tx1)
        Me.gp2.Controls.Add(Me.Label25)
        Me.gp2.Controls.Add(Me.txa1)
        Me.gp2.Controls.Add(Me.Label24)
        Me.gp2.Controls.Add(Me.txa6)
        Me.gp2.Controls.Add(Me.txp6)
        Me.gp2.Controls.Add(Me.tx6)
        Me.gp2.Controls.Add(Me.txa5)
        Me.gp2.Controls.Add(Me.txp5)
        Me.gp2.Controls.Add(Me.tx5)
        Me.gp2.Controls.Add(Me.txa4)
        Me.gp2.Controls.Add(Me.txp4)
        Me.gp2.Controls.Add(Me.tx4)
        Me.gp2.Controls.Add(Me.txa3)
        Me.gp2.Controls.Add(Me.txp3)
        Me.gp2.Controls.Add(Me.tx3)
        Me.gp2.Controls.Add(Me.txa2)
        Me.gp2.Controls.Add(Me.txp2)
        Me.gp2.Controls.Add(Me.tx2)
        Me.gp2.Controls.Add(Me.txa8)
        Me.gp2.Controls.Add(Me.txp8)
        Me.gp2.Controls.Add(Me.tx8)
        Me.gp2.Controls.Add(Me.txa7)
        Me.gp2.Controls.Add(Me.txp7)
        Me.gp2.Controls.Add(Me.tx7)
        Me.gp2.Controls.Add(Me.txttel)
        Me.gp2.Controls.Add(Me.txtcorreo)
        Me.gp2.Controls.Add(Me.txtfecini)
        Me.gp2.Controls.Add(Me.cmbsueldo)
        Me.gp2.Controls.Add(Me.txtsueldo)
        Me.gp2.Controls.Add(Me.txtquincena)
        Me.gp2.Controls.Add(Me.cmbperiodo)
        Me.gp2.Controls.Add(Me.chkprv5)
        Me.gp2.Controls.Add(Me.chkprv4)
        Me.gp2.Controls.Add(Me.chkprv3)
        Me.gp2.Controls.Add(Me.chkprv2)
        Me.gp2.Controls.Add(Me.chkprv1)
        Me.gp2.Controls.Add(Me.lblnv1)
        Me.gp2.Controls.Add(Me.lblnv5)
        Me.gp2.Controls.Add(Me.lblnv4)
        Me.gp2.Controls.Add(Me.lblnv3)
        Me.gp2.Controls.Add(Me.lblnv2)
        Me.gp2.Controls.Add(Me.txtdescuentadeuda)
        Me.gp2.Controls.Add(Me.chkdivide)
        Me.gp2.Controls.Add(Me.ndiasxsemana)
        Me.gp2.Controls.Add(Me.numax1)
        Me.gp2.Controls.Add(Me.Label44)
        Me.gp2.Controls.Add(Me.txtobserva)
        Me.gp2.Controls.Add(Me.chkdescdeuda)
        Me.gp2.Controls.Add(Me.chkdiasfalta)
        Me.gp2.Controls.Add(Me.lbltotdiasfalta)
        Me.gp2.Controls.Add(Me.ndiasfaltados)
        Me.gp2.Controls.Add(Me.lbltothorasfalta)
        Me.gp2.Controls.Add(Me.nhorasfaltadas)
        Me.gp2.Controls.Add(Me.chkhorasfalta)
        Me.gp2.Controls.Add(Me.numax2)
        Me.gp2.Controls.Add(Me.Label49)
        Me.gp2.Controls.Add(Me.numax3)
        Me.gp2.Controls.Add(Me.Label50)
        Me.gp2.Controls.Add(Me.lblapagar)
        Me.gp2.Controls.Add(Me.lbltothorasestrasf)
        Me.gp2.Controls.Add(Me.nhorasextrasf)
        Me.gp2.Controls.Add(Me.chkhorasextraf)
        Me.gp2.Controls.Add(Me.lbltothorasadic)
        Me.gp2.Controls.Add(Me.nhorasextrasad)
        Me.gp2.Controls.Add(Me.chkhorasadic)
        Me.gp2.Controls.Add(Me.lbltotdiasfer)
        Me.gp2.Controls.Add(Me.ndiasferi)
        Me.gp2.Controls.Add(Me.chkdiasfer)
        Me.gp2.Controls.Add(Me.lbltotdiasbonoa)
        Me.gp2.Controls.Add(Me.ndiasbonoA)
        Me.gp2.Controls.Add(Me.chkdiasbonoa)
        Me.gp2.Controls.Add(Me.nhorasbonoA)
        Me.gp2.Controls.Add(Me.chkhorasbonoa)
        Me.gp2.Controls.Add(Me.chkcomisiones)
        Me.gp2.Controls.Add(Me.txtcomisionesAll)
        Me.gp2.Controls.Add(Me.lbltothorasbonoa)
        Me.gp2.Controls.Add(Me.Btnpagar1)
        Me.gp2.Controls.Add(Me.btnnocancel)
        Me.gp2.Controls.Add(Me.dbhis)
        Me.gp2.Location = New System.Drawing.Point(8, 34)
        Me.gp2.Size = New System.Drawing.Size(716, 600)
        Me.gp2.Name = "gp2"
        Me.gp2.Text = "Gp"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 6)
        Me.Label23.Size = New System.Drawing.Size(150, 20)
        Me.Label23.Name = "Label23"
        '
        'txp1
        '
        Me.txp1.Location = New System.Drawing.Point(168, 6)
        Me.txp1.Size = New System.Drawing.Size(150, 20)
        Me.txp1.Name = "txp1"
        '
        'tx1
        '
        Me.tx1.Location = New System.Drawing.Point(488, 6)
        Me.tx1.Size = New System.Drawing.Size(150, 20)
        Me.tx1.Name = "tx1"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(328, 6)
        Me.Label25.Size = New System.Drawing.Size(150, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "Tx:"
        '
        'txa1
        '
        Me.txa1.Location = New System.Drawing.Point(168, 34)
        Me.txa1.Size = New System.Drawing.Size(150, 20)
        Me.txa1.Name = "txa1"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 34)
        Me.Label24.Size = New System.Drawing.Size(150, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Txa:"
        '
        'txa6
        '
        Me.txa6.Location = New System.Drawing.Point(328, 34)
        Me.txa6.Size = New System.Drawing.Size(150, 20)
        Me.txa6.Name = "txa6"
        '
        'txp6
        '
        Me.txp6.Location = New System.Drawing.Point(488, 34)
        Me.txp6.Size = New System.Drawing.Size(150, 20)
        Me.txp6.Name = "txp6"
        '
        'tx6
        '
        Me.tx6.Location = New System.Drawing.Point(8, 62)
        Me.tx6.Size = New System.Drawing.Size(150, 20)
        Me.tx6.Name = "tx6"
        '
        'txa5
        '
        Me.txa5.Location = New System.Drawing.Point(168, 62)
        Me.txa5.Size = New System.Drawing.Size(150, 20)
        Me.txa5.Name = "txa5"
        '
        'txp5
        '
        Me.txp5.Location = New System.Drawing.Point(328, 62)
        Me.txp5.Size = New System.Drawing.Size(150, 20)
        Me.txp5.Name = "txp5"
        '
        'tx5
        '
        Me.tx5.Location = New System.Drawing.Point(488, 62)
        Me.tx5.Size = New System.Drawing.Size(150, 20)
        Me.tx5.Name = "tx5"
        '
        'txa4
        '
        Me.txa4.Location = New System.Drawing.Point(8, 90)
        Me.txa4.Size = New System.Drawing.Size(150, 20)
        Me.txa4.Name = "txa4"
        '
        'txp4
        '
        Me.txp4.Location = New System.Drawing.Point(168, 90)
        Me.txp4.Size = New System.Drawing.Size(150, 20)
        Me.txp4.Name = "txp4"
        '
        'tx4
        '
        Me.tx4.Location = New System.Drawing.Point(328, 90)
        Me.tx4.Size = New System.Drawing.Size(150, 20)
        Me.tx4.Name = "tx4"
        '
        'txa3
        '
        Me.txa3.Location = New System.Drawing.Point(488, 90)
        Me.txa3.Size = New System.Drawing.Size(150, 20)
        Me.txa3.Name = "txa3"
        '
        'txp3
        '
        Me.txp3.Location = New System.Drawing.Point(8, 118)
        Me.txp3.Size = New System.Drawing.Size(150, 20)
        Me.txp3.Name = "txp3"
        '
        'tx3
        '
        Me.tx3.Location = New System.Drawing.Point(168, 118)
        Me.tx3.Size = New System.Drawing.Size(150, 20)
        Me.tx3.Name = "tx3"
        '
        'txa2
        '
        Me.txa2.Location = New System.Drawing.Point(328, 118)
        Me.txa2.Size = New System.Drawing.Size(150, 20)
        Me.txa2.Name = "txa2"
        '
        'txp2
        '
        Me.txp2.Location = New System.Drawing.Point(488, 118)
        Me.txp2.Size = New System.Drawing.Size(150, 20)
        Me.txp2.Name = "txp2"
        '
        'tx2
        '
        Me.tx2.Location = New System.Drawing.Point(8, 146)
        Me.tx2.Size = New System.Drawing.Size(150, 20)
        Me.tx2.Name = "tx2"
        '
        'txa8
        '
        Me.txa8.Location = New System.Drawing.Point(168, 146)
        Me.txa8.Size = New System.Drawing.Size(150, 20)
        Me.txa8.Name = "txa8"
        '
        'txp8
        '
        Me.txp8.Location = New System.Drawing.Point(328, 146)
        Me.txp8.Size = New System.Drawing.Size(150, 20)
        Me.txp8.Name = "txp8"
        '
        'tx8
        '
        Me.tx8.Location = New System.Drawing.Point(488, 146)
        Me.tx8.Size = New System.Drawing.Size(150, 20)
        Me.tx8.Name = "tx8"
        '
        'txa7
        '
        Me.txa7.Location = New System.Drawing.Point(8, 174)
        Me.txa7.Size = New System.Drawing.Size(150, 20)
        Me.txa7.Name = "txa7"
        '
        'txp7
        '
        Me.txp7.Location = New System.Drawing.Point(168, 174)
        Me.txp7.Size = New System.Drawing.Size(150, 20)
        Me.txp7.Name = "txp7"
        '
        'tx7
        '
        Me.tx7.Location = New System.Drawing.Point(328, 174)
        Me.tx7.Size = New System.Drawing.Size(150, 20)
        Me.tx7.Name = "tx7"
        '
        'txttel
        '
        Me.txttel.Location = New System.Drawing.Point(488, 174)
        Me.txttel.Size = New System.Drawing.Size(150, 20)
        Me.txttel.Name = "txttel"
        '
        'txtcorreo
        '
        Me.txtcorreo.Location = New System.Drawing.Point(8, 202)
        Me.txtcorreo.Size = New System.Drawing.Size(150, 20)
        Me.txtcorreo.Name = "txtcorreo"
        '
        'txtfecini
        '
        Me.txtfecini.Location = New System.Drawing.Point(168, 202)
        Me.txtfecini.Size = New System.Drawing.Size(150, 20)
        Me.txtfecini.Name = "txtfecini"
        Me.txtfecini.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'cmbsueldo
        '
        Me.cmbsueldo.Location = New System.Drawing.Point(328, 202)
        Me.cmbsueldo.Size = New System.Drawing.Size(150, 21)
        Me.cmbsueldo.Name = "cmbsueldo"
        '
        'txtsueldo
        '
        Me.txtsueldo.Location = New System.Drawing.Point(488, 202)
        Me.txtsueldo.Size = New System.Drawing.Size(150, 20)
        Me.txtsueldo.Name = "txtsueldo"
        Me.txtsueldo.Text = "0"
        '
        'txtquincena
        '
        Me.txtquincena.Location = New System.Drawing.Point(8, 230)
        Me.txtquincena.Size = New System.Drawing.Size(150, 20)
        Me.txtquincena.Name = "txtquincena"
        Me.txtquincena.Text = "0"
        '
        'cmbperiodo
        '
        Me.cmbperiodo.Location = New System.Drawing.Point(168, 230)
        Me.cmbperiodo.Size = New System.Drawing.Size(150, 21)
        Me.cmbperiodo.Name = "cmbperiodo"
        '
        'chkprv5
        '
        Me.chkprv5.Location = New System.Drawing.Point(328, 230)
        Me.chkprv5.Size = New System.Drawing.Size(150, 20)
        Me.chkprv5.Name = "chkprv5"
        Me.chkprv5.Text = "Prv"
        '
        'chkprv4
        '
        Me.chkprv4.Location = New System.Drawing.Point(488, 230)
        Me.chkprv4.Size = New System.Drawing.Size(150, 20)
        Me.chkprv4.Name = "chkprv4"
        Me.chkprv4.Text = "Prv"
        '
        'chkprv3
        '
        Me.chkprv3.Location = New System.Drawing.Point(8, 258)
        Me.chkprv3.Size = New System.Drawing.Size(150, 20)
        Me.chkprv3.Name = "chkprv3"
        Me.chkprv3.Text = "Prv"
        '
        'chkprv2
        '
        Me.chkprv2.Location = New System.Drawing.Point(168, 258)
        Me.chkprv2.Size = New System.Drawing.Size(150, 20)
        Me.chkprv2.Name = "chkprv2"
        Me.chkprv2.Text = "Prv"
        '
        'chkprv1
        '
        Me.chkprv1.Location = New System.Drawing.Point(328, 258)
        Me.chkprv1.Size = New System.Drawing.Size(150, 20)
        Me.chkprv1.Name = "chkprv1"
        Me.chkprv1.Text = "Prv"
        '
        'lblnv1
        '
        Me.lblnv1.Location = New System.Drawing.Point(488, 258)
        Me.lblnv1.Size = New System.Drawing.Size(150, 20)
        Me.lblnv1.Name = "lblnv1"
        Me.lblnv1.Text = "0"
        '
        'lblnv5
        '
        Me.lblnv5.Location = New System.Drawing.Point(8, 286)
        Me.lblnv5.Size = New System.Drawing.Size(150, 20)
        Me.lblnv5.Name = "lblnv5"
        Me.lblnv5.Text = "0"
        '
        'lblnv4
        '
        Me.lblnv4.Location = New System.Drawing.Point(168, 286)
        Me.lblnv4.Size = New System.Drawing.Size(150, 20)
        Me.lblnv4.Name = "lblnv4"
        Me.lblnv4.Text = "0"
        '
        'lblnv3
        '
        Me.lblnv3.Location = New System.Drawing.Point(328, 286)
        Me.lblnv3.Size = New System.Drawing.Size(150, 20)
        Me.lblnv3.Name = "lblnv3"
        Me.lblnv3.Text = "0"
        '
        'lblnv2
        '
        Me.lblnv2.Location = New System.Drawing.Point(488, 286)
        Me.lblnv2.Size = New System.Drawing.Size(150, 20)
        Me.lblnv2.Name = "lblnv2"
        Me.lblnv2.Text = "0"
        '
        'txtdescuentadeuda
        '
        Me.txtdescuentadeuda.Location = New System.Drawing.Point(8, 314)
        Me.txtdescuentadeuda.Size = New System.Drawing.Size(150, 20)
        Me.txtdescuentadeuda.Name = "txtdescuentadeuda"
        Me.txtdescuentadeuda.Text = "0"
        '
        'chkdivide
        '
        Me.chkdivide.Location = New System.Drawing.Point(168, 314)
        Me.chkdivide.Size = New System.Drawing.Size(150, 20)
        Me.chkdivide.Name = "chkdivide"
        Me.chkdivide.Text = "Divide"
        '
        'tlcancel
        '
        Me.tlcancel.Name = "tlcancel"
        Me.tlcancel.Enabled = False
        Me.tlcancel.Text = "Cancel"
        '
        'tlPrepararpagos
        '
        Me.tlPrepararpagos.Name = "tlPrepararpagos"
        Me.tlPrepararpagos.Text = "Prepararpagos"
        '
        'ndiasxsemana
        '
        Me.ndiasxsemana.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.ndiasxsemana.Location = New System.Drawing.Point(328, 314)
        Me.ndiasxsemana.Size = New System.Drawing.Size(150, 20)
        Me.ndiasxsemana.Name = "ndiasxsemana"
        '
        'numax1
        '
        Me.numax1.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.numax1.Location = New System.Drawing.Point(8, 342)
        Me.numax1.Size = New System.Drawing.Size(150, 20)
        Me.numax1.Name = "numax1"
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(488, 314)
        Me.Label44.Size = New System.Drawing.Size(150, 20)
        Me.Label44.Name = "Label44"
        Me.Label44.Text = "Numax:"
        '
        'txtobserva
        '
        Me.txtobserva.Location = New System.Drawing.Point(168, 342)
        Me.txtobserva.Size = New System.Drawing.Size(150, 20)
        Me.txtobserva.Name = "txtobserva"
        '
        'tlsalvar
        '
        Me.tlsalvar.Name = "tlsalvar"
        Me.tlsalvar.Enabled = False
        Me.tlsalvar.Text = "Salvar"
        '
        'chkdescdeuda
        '
        Me.chkdescdeuda.Location = New System.Drawing.Point(328, 342)
        Me.chkdescdeuda.Size = New System.Drawing.Size(150, 20)
        Me.chkdescdeuda.Name = "chkdescdeuda"
        Me.chkdescdeuda.Text = "Descdeuda"
        '
        'chkdiasfalta
        '
        Me.chkdiasfalta.Location = New System.Drawing.Point(488, 342)
        Me.chkdiasfalta.Size = New System.Drawing.Size(150, 20)
        Me.chkdiasfalta.Name = "chkdiasfalta"
        Me.chkdiasfalta.Text = "Diasfalta"
        '
        'lbltotdiasfalta
        '
        Me.lbltotdiasfalta.Location = New System.Drawing.Point(8, 370)
        Me.lbltotdiasfalta.Size = New System.Drawing.Size(150, 20)
        Me.lbltotdiasfalta.Name = "lbltotdiasfalta"
        Me.lbltotdiasfalta.Text = "0"
        '
        'ndiasfaltados
        '
        Me.ndiasfaltados.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.ndiasfaltados.Location = New System.Drawing.Point(168, 370)
        Me.ndiasfaltados.Size = New System.Drawing.Size(150, 20)
        Me.ndiasfaltados.Name = "ndiasfaltados"
        '
        'lbltothorasfalta
        '
        Me.lbltothorasfalta.Location = New System.Drawing.Point(328, 370)
        Me.lbltothorasfalta.Size = New System.Drawing.Size(150, 20)
        Me.lbltothorasfalta.Name = "lbltothorasfalta"
        Me.lbltothorasfalta.Text = "0"
        '
        'nhorasfaltadas
        '
        Me.nhorasfaltadas.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nhorasfaltadas.Location = New System.Drawing.Point(488, 370)
        Me.nhorasfaltadas.Size = New System.Drawing.Size(150, 20)
        Me.nhorasfaltadas.Name = "nhorasfaltadas"
        '
        'chkhorasfalta
        '
        Me.chkhorasfalta.Location = New System.Drawing.Point(8, 398)
        Me.chkhorasfalta.Size = New System.Drawing.Size(150, 20)
        Me.chkhorasfalta.Name = "chkhorasfalta"
        Me.chkhorasfalta.Text = "Horasfalta"
        '
        'numax2
        '
        Me.numax2.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.numax2.Location = New System.Drawing.Point(328, 398)
        Me.numax2.Size = New System.Drawing.Size(150, 20)
        Me.numax2.Name = "numax2"
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(168, 398)
        Me.Label49.Size = New System.Drawing.Size(150, 20)
        Me.Label49.Name = "Label49"
        Me.Label49.Text = "Numax:"
        '
        'numax3
        '
        Me.numax3.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.numax3.Location = New System.Drawing.Point(8, 426)
        Me.numax3.Size = New System.Drawing.Size(150, 20)
        Me.numax3.Name = "numax3"
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(488, 398)
        Me.Label50.Size = New System.Drawing.Size(150, 20)
        Me.Label50.Name = "Label50"
        Me.Label50.Text = "Numax:"
        '
        'lblapagar
        '
        Me.lblapagar.Location = New System.Drawing.Point(168, 426)
        Me.lblapagar.Size = New System.Drawing.Size(150, 20)
        Me.lblapagar.Name = "lblapagar"
        Me.lblapagar.Text = "0"
        '
        'lbltothorasestrasf
        '
        Me.lbltothorasestrasf.Location = New System.Drawing.Point(328, 426)
        Me.lbltothorasestrasf.Size = New System.Drawing.Size(150, 20)
        Me.lbltothorasestrasf.Name = "lbltothorasestrasf"
        Me.lbltothorasestrasf.Text = "0"
        '
        'nhorasextrasf
        '
        Me.nhorasextrasf.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nhorasextrasf.Location = New System.Drawing.Point(488, 426)
        Me.nhorasextrasf.Size = New System.Drawing.Size(150, 20)
        Me.nhorasextrasf.Name = "nhorasextrasf"
        '
        'chkhorasextraf
        '
        Me.chkhorasextraf.Location = New System.Drawing.Point(8, 454)
        Me.chkhorasextraf.Size = New System.Drawing.Size(150, 20)
        Me.chkhorasextraf.Name = "chkhorasextraf"
        Me.chkhorasextraf.Text = "Horasextraf"
        '
        'lbltothorasadic
        '
        Me.lbltothorasadic.Location = New System.Drawing.Point(168, 454)
        Me.lbltothorasadic.Size = New System.Drawing.Size(150, 20)
        Me.lbltothorasadic.Name = "lbltothorasadic"
        Me.lbltothorasadic.Text = "0"
        '
        'nhorasextrasad
        '
        Me.nhorasextrasad.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nhorasextrasad.Location = New System.Drawing.Point(328, 454)
        Me.nhorasextrasad.Size = New System.Drawing.Size(150, 20)
        Me.nhorasextrasad.Name = "nhorasextrasad"
        '
        'chkhorasadic
        '
        Me.chkhorasadic.Location = New System.Drawing.Point(488, 454)
        Me.chkhorasadic.Size = New System.Drawing.Size(150, 20)
        Me.chkhorasadic.Name = "chkhorasadic"
        Me.chkhorasadic.Text = "Horasadic"
        '
        'lbltotdiasfer
        '
        Me.lbltotdiasfer.Location = New System.Drawing.Point(8, 482)
        Me.lbltotdiasfer.Size = New System.Drawing.Size(150, 20)
        Me.lbltotdiasfer.Name = "lbltotdiasfer"
        Me.lbltotdiasfer.Text = "0"
        '
        'ndiasferi
        '
        Me.ndiasferi.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.ndiasferi.Location = New System.Drawing.Point(168, 482)
        Me.ndiasferi.Size = New System.Drawing.Size(150, 20)
        Me.ndiasferi.Name = "ndiasferi"
        '
        'chkdiasfer
        '
        Me.chkdiasfer.Location = New System.Drawing.Point(328, 482)
        Me.chkdiasfer.Size = New System.Drawing.Size(150, 20)
        Me.chkdiasfer.Name = "chkdiasfer"
        Me.chkdiasfer.Text = "Diasfer"
        '
        'lbltotdiasbonoa
        '
        Me.lbltotdiasbonoa.Location = New System.Drawing.Point(488, 482)
        Me.lbltotdiasbonoa.Size = New System.Drawing.Size(150, 20)
        Me.lbltotdiasbonoa.Name = "lbltotdiasbonoa"
        Me.lbltotdiasbonoa.Text = "0"
        '
        'ndiasbonoA
        '
        Me.ndiasbonoA.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.ndiasbonoA.Location = New System.Drawing.Point(8, 510)
        Me.ndiasbonoA.Size = New System.Drawing.Size(150, 20)
        Me.ndiasbonoA.Name = "ndiasbonoA"
        '
        'chkdiasbonoa
        '
        Me.chkdiasbonoa.Location = New System.Drawing.Point(168, 510)
        Me.chkdiasbonoa.Size = New System.Drawing.Size(150, 20)
        Me.chkdiasbonoa.Name = "chkdiasbonoa"
        Me.chkdiasbonoa.Text = "Diasbonoa"
        '
        'nhorasbonoA
        '
        Me.nhorasbonoA.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nhorasbonoA.Location = New System.Drawing.Point(328, 510)
        Me.nhorasbonoA.Size = New System.Drawing.Size(150, 20)
        Me.nhorasbonoA.Name = "nhorasbonoA"
        '
        'chkhorasbonoa
        '
        Me.chkhorasbonoa.Location = New System.Drawing.Point(488, 510)
        Me.chkhorasbonoa.Size = New System.Drawing.Size(150, 20)
        Me.chkhorasbonoa.Name = "chkhorasbonoa"
        Me.chkhorasbonoa.Text = "Horasbonoa"
        '
        'chkcomisiones
        '
        Me.chkcomisiones.Location = New System.Drawing.Point(8, 538)
        Me.chkcomisiones.Size = New System.Drawing.Size(150, 20)
        Me.chkcomisiones.Name = "chkcomisiones"
        Me.chkcomisiones.Text = "Comisiones"
        '
        'txtcomisionesAll
        '
        Me.txtcomisionesAll.Location = New System.Drawing.Point(168, 538)
        Me.txtcomisionesAll.Size = New System.Drawing.Size(150, 20)
        Me.txtcomisionesAll.Name = "txtcomisionesAll"
        Me.txtcomisionesAll.Text = "0"
        '
        'lbltothorasbonoa
        '
        Me.lbltothorasbonoa.Location = New System.Drawing.Point(328, 538)
        Me.lbltothorasbonoa.Size = New System.Drawing.Size(150, 20)
        Me.lbltothorasbonoa.Name = "lbltothorasbonoa"
        Me.lbltothorasbonoa.Text = "0"
        '
        'Btnpagar1
        '
        Me.Btnpagar1.Location = New System.Drawing.Point(488, 538)
        Me.Btnpagar1.Size = New System.Drawing.Size(150, 26)
        Me.Btnpagar1.Name = "Btnpagar1"
        Me.Btnpagar1.Enabled = False
        Me.Btnpagar1.Text = "Pagar"
        '
        'btnnocancel
        '
        Me.btnnocancel.Location = New System.Drawing.Point(8, 566)
        Me.btnnocancel.Size = New System.Drawing.Size(150, 26)
        Me.btnnocancel.Name = "btnnocancel"
        Me.btnnocancel.Text = "Nocancel"
        '
        'dbhis
        '
        Me.dbhis.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.dbhis.AllowUserToAddRows = False
        Me.dbhis.AllowUserToDeleteRows = False
        Me.dbhis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbhis.Location = New System.Drawing.Point(8, 594)
        Me.dbhis.Size = New System.Drawing.Size(700, 200)
        Me.dbhis.Name = "dbhis"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Data Grid View Text Box Column"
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(8, 640)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Controls.Add(Me.deldate)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.aldate)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.AutoScroll = True
        Me.Panel2.Location = New System.Drawing.Point(8, 706)
        Me.Panel2.Size = New System.Drawing.Size(656, 70)
        Me.Panel2.Name = "Panel2"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 6)
        Me.Label21.Size = New System.Drawing.Size(150, 20)
        Me.Label21.Name = "Label21"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(168, 6)
        Me.Label17.Size = New System.Drawing.Size(150, 20)
        Me.Label17.Name = "Label17"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(328, 6)
        Me.Label22.Size = New System.Drawing.Size(150, 20)
        Me.Label22.Name = "Label22"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(488, 6)
        Me.TextBox1.Size = New System.Drawing.Size(150, 20)
        Me.TextBox1.Name = "TextBox1"
        '
        'lblestado
        '
        Me.lblestado.Name = "lblestado"
        '
        'deldate
        '
        Me.deldate.Location = New System.Drawing.Point(168, 34)
        Me.deldate.Size = New System.Drawing.Size(150, 20)
        Me.deldate.Name = "deldate"
        Me.deldate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(8, 34)
        Me.Label26.Size = New System.Drawing.Size(150, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "Deldate:"
        '
        'aldate
        '
        Me.aldate.Location = New System.Drawing.Point(488, 34)
        Me.aldate.Size = New System.Drawing.Size(150, 20)
        Me.aldate.Name = "aldate"
        Me.aldate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(328, 34)
        Me.Label27.Size = New System.Drawing.Size(150, 20)
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "Aldate:"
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
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(8, 782)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblperiodo)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Location = New System.Drawing.Point(8, 848)
        Me.Panel1.Size = New System.Drawing.Size(656, 60)
        Me.Panel1.Name = "Panel1"
        '
        'lblperiodo
        '
        Me.lblperiodo.Location = New System.Drawing.Point(8, 6)
        Me.lblperiodo.Size = New System.Drawing.Size(150, 20)
        Me.lblperiodo.Name = "lblperiodo"
        '
        'tlDeuda
        '
        Me.tlDeuda.Name = "tlDeuda"
        Me.tlDeuda.Text = "Deuda"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage5.Controls.Add(Me.Panel3)
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage5.Controls.Add(Me.pnlrecibo)
        Me.TabPage5.Controls.Add(Me.Panel6)
        Me.TabPage5.Controls.Add(Me.TabControl2)
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.Size = New System.Drawing.Size(756, 1588)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "TabPage5"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.RowCount = 0
        Me.TableLayoutPanel3.AutoScroll = True
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(8, 6)
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label31)
        Me.Panel3.Controls.Add(Me.dbnomina)
        Me.Panel3.Controls.Add(Me.date2)
        Me.Panel3.Controls.Add(Me.date1)
        Me.Panel3.Controls.Add(Me.Label32)
        Me.Panel3.Controls.Add(Me.Label33)
        Me.Panel3.Controls.Add(Me.Btnprint)
        Me.Panel3.Controls.Add(Me.Btnexportar)
        Me.Panel3.AutoScroll = True
        Me.Panel3.Location = New System.Drawing.Point(8, 72)
        Me.Panel3.Size = New System.Drawing.Size(716, 304)
        Me.Panel3.Name = "Panel3"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(8, 6)
        Me.Label31.Size = New System.Drawing.Size(150, 20)
        Me.Label31.Name = "Label31"
        '
        'dbnomina
        '
        Me.dbnomina.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2})
        Me.dbnomina.AllowUserToAddRows = False
        Me.dbnomina.AllowUserToDeleteRows = False
        Me.dbnomina.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbnomina.Location = New System.Drawing.Point(8, 34)
        Me.dbnomina.Size = New System.Drawing.Size(700, 200)
        Me.dbnomina.Name = "dbnomina"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Data Grid View Text Box Column"
        '
        'date2
        '
        Me.date2.Location = New System.Drawing.Point(8, 240)
        Me.date2.Size = New System.Drawing.Size(150, 20)
        Me.date2.Name = "date2"
        '
        'date1
        '
        Me.date1.Location = New System.Drawing.Point(328, 240)
        Me.date1.Size = New System.Drawing.Size(150, 20)
        Me.date1.Name = "date1"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(168, 240)
        Me.Label32.Size = New System.Drawing.Size(150, 20)
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "Date:"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(488, 240)
        Me.Label33.Size = New System.Drawing.Size(150, 20)
        Me.Label33.Name = "Label33"
        '
        'Btnprint
        '
        Me.Btnprint.Location = New System.Drawing.Point(8, 268)
        Me.Btnprint.Size = New System.Drawing.Size(150, 26)
        Me.Btnprint.Name = "Btnprint"
        Me.Btnprint.Text = "Print"
        '
        'Btnexportar
        '
        Me.Btnexportar.Location = New System.Drawing.Point(168, 268)
        Me.Btnexportar.Size = New System.Drawing.Size(150, 26)
        Me.Btnexportar.Name = "Btnexportar"
        Me.Btnexportar.Text = "Exportar"
        '
        'mc1
        '
        Me.mc1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EliminarRegistroDeNominaToolStripMenuItem})
        Me.mc1.Name = "mc1"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.RowCount = 13
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Controls.Add(Me.lblpb9, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblpb8, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblpb7, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblpb6, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblpb5, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblpb4, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblpb3, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblpb2, 3, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblpb1, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp9, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp8, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp7, 3, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp6, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp5, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp4, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp3, 3, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp2, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla9, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla8, 2, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla7, 3, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla6, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla5, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla4, 2, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla3, 3, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla2, 0, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla1, 1, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.lblb1, 2, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.lblb2, 3, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.lblb3, 0, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.lblb4, 1, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.lblb5, 2, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.lblb6, 3, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.lblb7, 0, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.lblb8, 1, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.lblb9, 2, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp1, 3, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.TXTFECHAVACACION, 0, 9)
        Me.TableLayoutPanel4.Controls.Add(Me.BTNBUSCAR, 1, 9)
        Me.TableLayoutPanel4.Controls.Add(Me.lbltotdiasadic, 2, 9)
        Me.TableLayoutPanel4.Controls.Add(Me.ndiasadic, 3, 9)
        Me.TableLayoutPanel4.Controls.Add(Me.chkdiasadic, 0, 10)
        Me.TableLayoutPanel4.Controls.Add(Me.Label48, 1, 10)
        Me.TableLayoutPanel4.Controls.Add(Me.cmcal1, 2, 10)
        Me.TableLayoutPanel4.Controls.Add(Me.cmcal8, 3, 10)
        Me.TableLayoutPanel4.Controls.Add(Me.cmcal7, 0, 11)
        Me.TableLayoutPanel4.Controls.Add(Me.cmcal6, 1, 11)
        Me.TableLayoutPanel4.Controls.Add(Me.cmcal5, 2, 11)
        Me.TableLayoutPanel4.Controls.Add(Me.cmcal4, 3, 11)
        Me.TableLayoutPanel4.Controls.Add(Me.cmcal3, 0, 12)
        Me.TableLayoutPanel4.Controls.Add(Me.cmcal2, 2, 12)
        Me.TableLayoutPanel4.Controls.Add(Me.Label54, 1, 12)
        Me.TableLayoutPanel4.Controls.Add(Me.txtdeuda, 3, 12)
        Me.TableLayoutPanel4.AutoScroll = True
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(8, 382)
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(656, 378)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'lblpb9
        '
        Me.lblpb9.Size = New System.Drawing.Size(150, 20)
        Me.lblpb9.Name = "lblpb9"
        '
        'lblpb8
        '
        Me.lblpb8.Size = New System.Drawing.Size(150, 20)
        Me.lblpb8.Name = "lblpb8"
        '
        'lblpb7
        '
        Me.lblpb7.Size = New System.Drawing.Size(150, 20)
        Me.lblpb7.Name = "lblpb7"
        '
        'lblpb6
        '
        Me.lblpb6.Size = New System.Drawing.Size(150, 20)
        Me.lblpb6.Name = "lblpb6"
        '
        'lblpb5
        '
        Me.lblpb5.Size = New System.Drawing.Size(150, 20)
        Me.lblpb5.Name = "lblpb5"
        '
        'lblpb4
        '
        Me.lblpb4.Size = New System.Drawing.Size(150, 20)
        Me.lblpb4.Name = "lblpb4"
        '
        'lblpb3
        '
        Me.lblpb3.Size = New System.Drawing.Size(150, 20)
        Me.lblpb3.Name = "lblpb3"
        '
        'lblpb2
        '
        Me.lblpb2.Size = New System.Drawing.Size(150, 20)
        Me.lblpb2.Name = "lblpb2"
        '
        'lblpb1
        '
        Me.lblpb1.Size = New System.Drawing.Size(150, 20)
        Me.lblpb1.Name = "lblpb1"
        '
        'lblp9
        '
        Me.lblp9.Size = New System.Drawing.Size(150, 20)
        Me.lblp9.Name = "lblp9"
        '
        'lblp8
        '
        Me.lblp8.Size = New System.Drawing.Size(150, 20)
        Me.lblp8.Name = "lblp8"
        '
        'lblp7
        '
        Me.lblp7.Size = New System.Drawing.Size(150, 20)
        Me.lblp7.Name = "lblp7"
        '
        'lblp6
        '
        Me.lblp6.Size = New System.Drawing.Size(150, 20)
        Me.lblp6.Name = "lblp6"
        '
        'lblp5
        '
        Me.lblp5.Size = New System.Drawing.Size(150, 20)
        Me.lblp5.Name = "lblp5"
        '
        'lblp4
        '
        Me.lblp4.Size = New System.Drawing.Size(150, 20)
        Me.lblp4.Name = "lblp4"
        '
        'lblp3
        '
        Me.lblp3.Size = New System.Drawing.Size(150, 20)
        Me.lblp3.Name = "lblp3"
        '
        'lblp2
        '
        Me.lblp2.Size = New System.Drawing.Size(150, 20)
        Me.lblp2.Name = "lblp2"
        '
        'lbla9
        '
        Me.lbla9.Size = New System.Drawing.Size(150, 20)
        Me.lbla9.Name = "lbla9"
        '
        'lbla8
        '
        Me.lbla8.Size = New System.Drawing.Size(150, 20)
        Me.lbla8.Name = "lbla8"
        '
        'lbla7
        '
        Me.lbla7.Size = New System.Drawing.Size(150, 20)
        Me.lbla7.Name = "lbla7"
        '
        'lbla6
        '
        Me.lbla6.Size = New System.Drawing.Size(150, 20)
        Me.lbla6.Name = "lbla6"
        '
        'lbla5
        '
        Me.lbla5.Size = New System.Drawing.Size(150, 20)
        Me.lbla5.Name = "lbla5"
        '
        'lbla4
        '
        Me.lbla4.Size = New System.Drawing.Size(150, 20)
        Me.lbla4.Name = "lbla4"
        '
        'lbla3
        '
        Me.lbla3.Size = New System.Drawing.Size(150, 20)
        Me.lbla3.Name = "lbla3"
        '
        'lbla2
        '
        Me.lbla2.Size = New System.Drawing.Size(150, 20)
        Me.lbla2.Name = "lbla2"
        '
        'lbla1
        '
        Me.lbla1.Size = New System.Drawing.Size(150, 20)
        Me.lbla1.Name = "lbla1"
        '
        'lblb1
        '
        Me.lblb1.Size = New System.Drawing.Size(150, 20)
        Me.lblb1.Name = "lblb1"
        '
        'lblb2
        '
        Me.lblb2.Size = New System.Drawing.Size(150, 20)
        Me.lblb2.Name = "lblb2"
        '
        'lblb3
        '
        Me.lblb3.Size = New System.Drawing.Size(150, 20)
        Me.lblb3.Name = "lblb3"
        '
        'lblb4
        '
        Me.lblb4.Size = New System.Drawing.Size(150, 20)
        Me.lblb4.Name = "lblb4"
        '
        'lblb5
        '
        Me.lblb5.Size = New System.Drawing.Size(150, 20)
        Me.lblb5.Name = "lblb5"
        '
        'lblb6
        '
        Me.lblb6.Size = New System.Drawing.Size(150, 20)
        Me.lblb6.Name = "lblb6"
        '
        'lblb7
        '
        Me.lblb7.Size = New System.Drawing.Size(150, 20)
        Me.lblb7.Name = "lblb7"
        '
        'lblb8
        '
        Me.lblb8.Size = New System.Drawing.Size(150, 20)
        Me.lblb8.Name = "lblb8"
        '
        'lblb9
        '
        Me.lblb9.Size = New System.Drawing.Size(150, 20)
        Me.lblb9.Name = "lblb9"
        '
        'lblp1
        '
        Me.lblp1.Size = New System.Drawing.Size(150, 20)
        Me.lblp1.Name = "lblp1"
        '
        'TXTFECHAVACACION
        '
        Me.TXTFECHAVACACION.Size = New System.Drawing.Size(150, 20)
        Me.TXTFECHAVACACION.Name = "TXTFECHAVACACION"
        Me.TXTFECHAVACACION.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'BTNBUSCAR
        '
        Me.BTNBUSCAR.Size = New System.Drawing.Size(150, 26)
        Me.BTNBUSCAR.Name = "BTNBUSCAR"
        Me.BTNBUSCAR.Text = "BTNBUSCAR"
        '
        'lbltotdiasadic
        '
        Me.lbltotdiasadic.Size = New System.Drawing.Size(150, 20)
        Me.lbltotdiasadic.Name = "lbltotdiasadic"
        Me.lbltotdiasadic.Text = "0"
        '
        'ndiasadic
        '
        Me.ndiasadic.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.ndiasadic.Size = New System.Drawing.Size(150, 20)
        Me.ndiasadic.Name = "ndiasadic"
        '
        'chkdiasadic
        '
        Me.chkdiasadic.Size = New System.Drawing.Size(150, 20)
        Me.chkdiasadic.Name = "chkdiasadic"
        Me.chkdiasadic.Text = "Diasadic"
        '
        'Label48
        '
        Me.Label48.Size = New System.Drawing.Size(150, 20)
        Me.Label48.Name = "Label48"
        '
        'cmcal1
        '
        Me.cmcal1.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal1.Size = New System.Drawing.Size(150, 21)
        Me.cmcal1.Name = "cmcal1"
        '
        'cmcal8
        '
        Me.cmcal8.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal8.Size = New System.Drawing.Size(150, 21)
        Me.cmcal8.Name = "cmcal8"
        '
        'cmcal7
        '
        Me.cmcal7.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal7.Size = New System.Drawing.Size(150, 21)
        Me.cmcal7.Name = "cmcal7"
        '
        'cmcal6
        '
        Me.cmcal6.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal6.Size = New System.Drawing.Size(150, 21)
        Me.cmcal6.Name = "cmcal6"
        '
        'cmcal5
        '
        Me.cmcal5.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal5.Size = New System.Drawing.Size(150, 21)
        Me.cmcal5.Name = "cmcal5"
        '
        'cmcal4
        '
        Me.cmcal4.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal4.Size = New System.Drawing.Size(150, 21)
        Me.cmcal4.Name = "cmcal4"
        '
        'cmcal3
        '
        Me.cmcal3.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal3.Size = New System.Drawing.Size(150, 21)
        Me.cmcal3.Name = "cmcal3"
        '
        'cmcal2
        '
        Me.cmcal2.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal2.Size = New System.Drawing.Size(150, 21)
        Me.cmcal2.Name = "cmcal2"
        '
        'Label54
        '
        Me.Label54.Size = New System.Drawing.Size(150, 20)
        Me.Label54.Name = "Label54"
        Me.Label54.Text = "Cmcal:"
        '
        'txtdeuda
        '
        Me.txtdeuda.Size = New System.Drawing.Size(150, 20)
        Me.txtdeuda.Name = "txtdeuda"
        Me.txtdeuda.Text = "0"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "ToolStripButton4"
        '
        'pnlrecibo
        '
        Me.pnlrecibo.Controls.Add(Me.chkbonificaciona)
        Me.pnlrecibo.Controls.Add(Me.txtbonificacionA)
        Me.pnlrecibo.Controls.Add(Me.txtbonificacionB)
        Me.pnlrecibo.Controls.Add(Me.chkbonificacionb)
        Me.pnlrecibo.Controls.Add(Me.chkprv8)
        Me.pnlrecibo.Controls.Add(Me.lblnv6)
        Me.pnlrecibo.Controls.Add(Me.lblnv8)
        Me.pnlrecibo.Controls.Add(Me.lblnv7)
        Me.pnlrecibo.Controls.Add(Me.chkprv6)
        Me.pnlrecibo.Controls.Add(Me.chkprv7)
        Me.pnlrecibo.Controls.Add(Me.chkprv9)
        Me.pnlrecibo.Controls.Add(Me.txtislr)
        Me.pnlrecibo.AutoScroll = True
        Me.pnlrecibo.Location = New System.Drawing.Point(8, 766)
        Me.pnlrecibo.Size = New System.Drawing.Size(656, 98)
        Me.pnlrecibo.Name = "pnlrecibo"
        '
        'chkbonificaciona
        '
        Me.chkbonificaciona.Location = New System.Drawing.Point(8, 6)
        Me.chkbonificaciona.Size = New System.Drawing.Size(150, 20)
        Me.chkbonificaciona.Name = "chkbonificaciona"
        Me.chkbonificaciona.Text = "Bonificaciona"
        '
        'txtbonificacionA
        '
        Me.txtbonificacionA.Location = New System.Drawing.Point(168, 6)
        Me.txtbonificacionA.Size = New System.Drawing.Size(150, 20)
        Me.txtbonificacionA.Name = "txtbonificacionA"
        Me.txtbonificacionA.Text = "0"
        '
        'txtbonificacionB
        '
        Me.txtbonificacionB.Location = New System.Drawing.Point(328, 6)
        Me.txtbonificacionB.Size = New System.Drawing.Size(150, 20)
        Me.txtbonificacionB.Name = "txtbonificacionB"
        Me.txtbonificacionB.Text = "0"
        '
        'chkbonificacionb
        '
        Me.chkbonificacionb.Location = New System.Drawing.Point(488, 6)
        Me.chkbonificacionb.Size = New System.Drawing.Size(150, 20)
        Me.chkbonificacionb.Name = "chkbonificacionb"
        Me.chkbonificacionb.Text = "Bonificacionb"
        '
        'chkprv8
        '
        Me.chkprv8.Location = New System.Drawing.Point(8, 34)
        Me.chkprv8.Size = New System.Drawing.Size(150, 20)
        Me.chkprv8.Name = "chkprv8"
        Me.chkprv8.Text = "Prv"
        '
        'lblnv6
        '
        Me.lblnv6.Location = New System.Drawing.Point(168, 34)
        Me.lblnv6.Size = New System.Drawing.Size(150, 20)
        Me.lblnv6.Name = "lblnv6"
        Me.lblnv6.Text = "0"
        '
        'lblnv8
        '
        Me.lblnv8.Location = New System.Drawing.Point(328, 34)
        Me.lblnv8.Size = New System.Drawing.Size(150, 20)
        Me.lblnv8.Name = "lblnv8"
        Me.lblnv8.Text = "0"
        '
        'lblnv7
        '
        Me.lblnv7.Location = New System.Drawing.Point(488, 34)
        Me.lblnv7.Size = New System.Drawing.Size(150, 20)
        Me.lblnv7.Name = "lblnv7"
        Me.lblnv7.Text = "0"
        '
        'chkprv6
        '
        Me.chkprv6.Location = New System.Drawing.Point(8, 62)
        Me.chkprv6.Size = New System.Drawing.Size(150, 20)
        Me.chkprv6.Name = "chkprv6"
        Me.chkprv6.Text = "Prv"
        '
        'chkprv7
        '
        Me.chkprv7.Location = New System.Drawing.Point(168, 62)
        Me.chkprv7.Size = New System.Drawing.Size(150, 20)
        Me.chkprv7.Name = "chkprv7"
        Me.chkprv7.Text = "Prv"
        '
        'chkprv9
        '
        Me.chkprv9.Location = New System.Drawing.Point(328, 62)
        Me.chkprv9.Size = New System.Drawing.Size(150, 20)
        Me.chkprv9.Name = "chkprv9"
        Me.chkprv9.Text = "Prv"
        '
        'txtislr
        '
        Me.txtislr.Location = New System.Drawing.Point(488, 62)
        Me.txtislr.Size = New System.Drawing.Size(150, 20)
        Me.txtislr.Name = "txtislr"
        Me.txtislr.Text = "0"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.lblpb10)
        Me.Panel6.Controls.Add(Me.lblb10)
        Me.Panel6.Controls.Add(Me.lblp10)
        Me.Panel6.Controls.Add(Me.lbla10)
        Me.Panel6.Controls.Add(Me.lblpb11)
        Me.Panel6.Controls.Add(Me.lblb11)
        Me.Panel6.Controls.Add(Me.lblp11)
        Me.Panel6.Controls.Add(Me.lbla11)
        Me.Panel6.Controls.Add(Me.Label59)
        Me.Panel6.Controls.Add(Me.Label51)
        Me.Panel6.Controls.Add(Me.Label60)
        Me.Panel6.AutoScroll = True
        Me.Panel6.Location = New System.Drawing.Point(8, 870)
        Me.Panel6.Size = New System.Drawing.Size(656, 98)
        Me.Panel6.Name = "Panel6"
        '
        'lblpb10
        '
        Me.lblpb10.Location = New System.Drawing.Point(8, 6)
        Me.lblpb10.Size = New System.Drawing.Size(150, 20)
        Me.lblpb10.Name = "lblpb10"
        '
        'lblb10
        '
        Me.lblb10.Location = New System.Drawing.Point(168, 6)
        Me.lblb10.Size = New System.Drawing.Size(150, 20)
        Me.lblb10.Name = "lblb10"
        '
        'lblp10
        '
        Me.lblp10.Location = New System.Drawing.Point(328, 6)
        Me.lblp10.Size = New System.Drawing.Size(150, 20)
        Me.lblp10.Name = "lblp10"
        '
        'lbla10
        '
        Me.lbla10.Location = New System.Drawing.Point(488, 6)
        Me.lbla10.Size = New System.Drawing.Size(150, 20)
        Me.lbla10.Name = "lbla10"
        '
        'lblpb11
        '
        Me.lblpb11.Location = New System.Drawing.Point(8, 34)
        Me.lblpb11.Size = New System.Drawing.Size(150, 20)
        Me.lblpb11.Name = "lblpb11"
        '
        'lblb11
        '
        Me.lblb11.Location = New System.Drawing.Point(168, 34)
        Me.lblb11.Size = New System.Drawing.Size(150, 20)
        Me.lblb11.Name = "lblb11"
        '
        'lblp11
        '
        Me.lblp11.Location = New System.Drawing.Point(328, 34)
        Me.lblp11.Size = New System.Drawing.Size(150, 20)
        Me.lblp11.Name = "lblp11"
        '
        'lbla11
        '
        Me.lbla11.Location = New System.Drawing.Point(488, 34)
        Me.lbla11.Size = New System.Drawing.Size(150, 20)
        Me.lbla11.Name = "lbla11"
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(8, 62)
        Me.Label59.Size = New System.Drawing.Size(150, 20)
        Me.Label59.Name = "Label59"
        '
        'tlabonar
        '
        Me.tlabonar.Name = "tlabonar"
        Me.tlabonar.Text = "Abonar"
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(168, 62)
        Me.Label51.Size = New System.Drawing.Size(150, 20)
        Me.Label51.Name = "Label51"
        '
        'EliminarRegistroDeNominaToolStripMenuItem
        '
        Me.EliminarRegistroDeNominaToolStripMenuItem.Name = "EliminarRegistroDeNominaToolStripMenuItem"
        Me.EliminarRegistroDeNominaToolStripMenuItem.Text = "Eliminar Registro De Nomina"
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(328, 62)
        Me.Label60.Size = New System.Drawing.Size(150, 20)
        Me.Label60.Name = "Label60"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Controls.Add(Me.TabPage9)
        Me.TabControl2.Location = New System.Drawing.Point(8, 974)
        Me.TabControl2.Size = New System.Drawing.Size(740, 600)
        Me.TabControl2.Name = "TabControl2"
        '
        'TabPage8
        '
        Me.TabPage8.AutoScroll = True
        Me.TabPage8.Size = New System.Drawing.Size(732, 1031)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Text = "TabPage8"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.gpsueldo)
        Me.TabPage9.Controls.Add(Me.ToolStrip2)
        Me.TabPage9.Controls.Add(Me.tlg1)
        Me.TabPage9.Controls.Add(Me.TabC3)
        Me.TabPage9.AutoScroll = True
        Me.TabPage9.Size = New System.Drawing.Size(732, 1031)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Text = "TabPage9"
        '
        'gpsueldo
        '
        Me.gpsueldo.Controls.Add(Me.txtdetallesueldo)
        Me.gpsueldo.Controls.Add(Me.Label61)
        Me.gpsueldo.Controls.Add(Me.label12)
        Me.gpsueldo.Controls.Add(Me.Label53)
        Me.gpsueldo.Controls.Add(Me.Label62)
        Me.gpsueldo.Controls.Add(Me.nhorasxdia)
        Me.gpsueldo.Controls.Add(Me.lblcostopordia)
        Me.gpsueldo.Controls.Add(Me.Label18)
        Me.gpsueldo.Controls.Add(Me.Label64)
        Me.gpsueldo.Controls.Add(Me.txbono2i)
        Me.gpsueldo.Controls.Add(Me.Label63)
        Me.gpsueldo.Controls.Add(Me.txbono1)
        Me.gpsueldo.Controls.Add(Me.lblhorasporsemana)
        Me.gpsueldo.Controls.Add(Me.Label67)
        Me.gpsueldo.Controls.Add(Me.lblcostoporhora)
        Me.gpsueldo.Controls.Add(Me.Label66)
        Me.gpsueldo.Location = New System.Drawing.Point(8, 31)
        Me.gpsueldo.Size = New System.Drawing.Size(656, 126)
        Me.gpsueldo.Name = "gpsueldo"
        Me.gpsueldo.Text = "Gpsueldo"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator11, Me.tlmodifperfil, Me.ToolStripSeparator2, Me.cmdsavelo, Me.cmdcancelo, Me.ToolStripSeparator7, Me.tlnew, Me.tlkill, Me.ToolStripLabel1, Me.lbltotalsueldosre, Me.ToolStripSeparator6, Me.tledit, Me.ImprimirListaDeEmpeadosToolStripMenuItem, Me.ExportarListaDeEmpleadosToolStripMenuItem, Me.ToolStripSeparator8})
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'tlmodifperfil
        '
        Me.tlmodifperfil.Name = "tlmodifperfil"
        Me.tlmodifperfil.Text = "Modifperfil"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'cmdsavelo
        '
        Me.cmdsavelo.Name = "cmdsavelo"
        Me.cmdsavelo.Enabled = False
        Me.cmdsavelo.Text = "Savelo"
        '
        'cmdcancelo
        '
        Me.cmdcancelo.Name = "cmdcancelo"
        Me.cmdcancelo.Enabled = False
        Me.cmdcancelo.Text = "Cancelo"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'txtdetallesueldo
        '
        Me.txtdetallesueldo.Location = New System.Drawing.Point(168, 6)
        Me.txtdetallesueldo.Size = New System.Drawing.Size(150, 20)
        Me.txtdetallesueldo.Name = "txtdetallesueldo"
        '
        'Label61
        '
        Me.Label61.Location = New System.Drawing.Point(8, 6)
        Me.Label61.Size = New System.Drawing.Size(150, 20)
        Me.Label61.Name = "Label61"
        Me.Label61.Text = "Detallesueldo:"
        '
        'label12
        '
        Me.label12.Location = New System.Drawing.Point(328, 6)
        Me.label12.Size = New System.Drawing.Size(150, 20)
        Me.label12.Name = "label12"
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(488, 6)
        Me.Label53.Size = New System.Drawing.Size(150, 20)
        Me.Label53.Name = "Label53"
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(8, 34)
        Me.Label62.Size = New System.Drawing.Size(150, 20)
        Me.Label62.Name = "Label62"
        '
        'nhorasxdia
        '
        Me.nhorasxdia.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nhorasxdia.Location = New System.Drawing.Point(168, 34)
        Me.nhorasxdia.Size = New System.Drawing.Size(150, 20)
        Me.nhorasxdia.Name = "nhorasxdia"
        '
        'lblcostopordia
        '
        Me.lblcostopordia.Location = New System.Drawing.Point(328, 34)
        Me.lblcostopordia.Size = New System.Drawing.Size(150, 20)
        Me.lblcostopordia.Name = "lblcostopordia"
        Me.lblcostopordia.Text = "0"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(488, 34)
        Me.Label18.Size = New System.Drawing.Size(150, 20)
        Me.Label18.Name = "Label18"
        '
        'Label64
        '
        Me.Label64.Location = New System.Drawing.Point(8, 62)
        Me.Label64.Size = New System.Drawing.Size(150, 20)
        Me.Label64.Name = "Label64"
        '
        'txbono2i
        '
        Me.txbono2i.Location = New System.Drawing.Point(328, 62)
        Me.txbono2i.Size = New System.Drawing.Size(150, 20)
        Me.txbono2i.Name = "txbono2i"
        Me.txbono2i.Text = "0"
        '
        'Label63
        '
        Me.Label63.Location = New System.Drawing.Point(168, 62)
        Me.Label63.Size = New System.Drawing.Size(150, 20)
        Me.Label63.Name = "Label63"
        Me.Label63.Text = "Txbono2i:"
        '
        'txbono1
        '
        Me.txbono1.Location = New System.Drawing.Point(488, 62)
        Me.txbono1.Size = New System.Drawing.Size(150, 20)
        Me.txbono1.Name = "txbono1"
        Me.txbono1.Text = "0"
        '
        'lblhorasporsemana
        '
        Me.lblhorasporsemana.Location = New System.Drawing.Point(8, 90)
        Me.lblhorasporsemana.Size = New System.Drawing.Size(150, 20)
        Me.lblhorasporsemana.Name = "lblhorasporsemana"
        Me.lblhorasporsemana.Text = "0"
        '
        'Label67
        '
        Me.Label67.Location = New System.Drawing.Point(168, 90)
        Me.Label67.Size = New System.Drawing.Size(150, 20)
        Me.Label67.Name = "Label67"
        '
        'lblcostoporhora
        '
        Me.lblcostoporhora.Location = New System.Drawing.Point(328, 90)
        Me.lblcostoporhora.Size = New System.Drawing.Size(150, 20)
        Me.lblcostoporhora.Name = "lblcostoporhora"
        Me.lblcostoporhora.Text = "0"
        '
        'Label66
        '
        Me.Label66.Location = New System.Drawing.Point(488, 90)
        Me.Label66.Size = New System.Drawing.Size(150, 20)
        Me.Label66.Name = "Label66"
        '
        'tlnew
        '
        Me.tlnew.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SueldoToolStripMenuItem})
        Me.tlnew.Name = "tlnew"
        Me.tlnew.Text = "New"
        '
        'SueldoToolStripMenuItem
        '
        Me.SueldoToolStripMenuItem.Name = "SueldoToolStripMenuItem"
        Me.SueldoToolStripMenuItem.Text = "Sueldo"
        '
        'tlkill
        '
        Me.tlkill.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EliminarSueldoToolStripMenuItem})
        Me.tlkill.Name = "tlkill"
        Me.tlkill.Text = "Kill"
        '
        'EliminarSueldoToolStripMenuItem
        '
        Me.EliminarSueldoToolStripMenuItem.Name = "EliminarSueldoToolStripMenuItem"
        Me.EliminarSueldoToolStripMenuItem.Text = "Eliminar Sueldo"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "ToolStripLabel1"
        '
        'lbltotalsueldosre
        '
        Me.lbltotalsueldosre.Name = "lbltotalsueldosre"
        '
        'tlg1
        '
        Me.tlg1.ColumnCount = 4
        Me.tlg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlg1.RowCount = 2
        Me.tlg1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlg1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlg1.Controls.Add(Me.dbsueldoslist, 0, 0)
        Me.tlg1.SetColumnSpan(Me.dbsueldoslist, 4)
        Me.tlg1.Controls.Add(Me.btnadd, 0, 1)
        Me.tlg1.Controls.Add(Me.lblidsueldos, 1, 1)
        Me.tlg1.AutoScroll = True
        Me.tlg1.Location = New System.Drawing.Point(8, 163)
        Me.tlg1.Size = New System.Drawing.Size(716, 248)
        Me.tlg1.Name = "tlg1"
        '
        'dbsueldoslist
        '
        Me.dbsueldoslist.AllowUserToAddRows = False
        Me.dbsueldoslist.AllowUserToDeleteRows = False
        Me.dbsueldoslist.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbsueldoslist.Size = New System.Drawing.Size(700, 200)
        Me.dbsueldoslist.Name = "dbsueldoslist"
        '
        'btnadd
        '
        Me.btnadd.Size = New System.Drawing.Size(150, 26)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Text = "Add"
        '
        'lblidsueldos
        '
        Me.lblidsueldos.Size = New System.Drawing.Size(150, 20)
        Me.lblidsueldos.Name = "lblidsueldos"
        Me.lblidsueldos.Text = "0"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'tledit
        '
        Me.tledit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.tledit.Name = "tledit"
        Me.tledit.Text = "Edit"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "ToolStripMenuItem1"
        '
        'TabC3
        '
        Me.TabC3.Controls.Add(Me.TabPage10)
        Me.TabC3.Controls.Add(Me.TabPage11)
        Me.TabC3.Controls.Add(Me.TabPage12)
        Me.TabC3.Location = New System.Drawing.Point(8, 417)
        Me.TabC3.Size = New System.Drawing.Size(680, 600)
        Me.TabC3.Name = "TabC3"
        '
        'TabPage10
        '
        Me.TabPage10.AutoScroll = True
        Me.TabPage10.Size = New System.Drawing.Size(672, 784)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Text = "TabPage10"
        '
        'TabPage11
        '
        Me.TabPage11.AutoScroll = True
        Me.TabPage11.Size = New System.Drawing.Size(672, 784)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Text = "TabPage11"
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.txtacumulamonth)
        Me.TabPage12.Controls.Add(Me.Label52)
        Me.TabPage12.Controls.Add(Me.Label28)
        Me.TabPage12.Controls.Add(Me.txtfechapresta)
        Me.TabPage12.Controls.Add(Me.Label19)
        Me.TabPage12.Controls.Add(Me.TXTPERIODITO)
        Me.TabPage12.Controls.Add(Me.Label11)
        Me.TabPage12.Controls.Add(Me.Label47)
        Me.TabPage12.Controls.Add(Me.txtdiasfaltados)
        Me.TabPage12.Controls.Add(Me.txtperiodoAntes)
        Me.TabPage12.Controls.Add(Me.Label46)
        Me.TabPage12.Controls.Add(Me.txtFechaPeriA)
        Me.TabPage12.Controls.Add(Me.txtFechaUltpago)
        Me.TabPage12.Controls.Add(Me.Label9)
        Me.TabPage12.Controls.Add(Me.txtultimopagoS)
        Me.TabPage12.Controls.Add(Me.Label15)
        Me.TabPage12.Controls.Add(Me.txtHorasDescon)
        Me.TabPage12.Controls.Add(Me.Label20)
        Me.TabPage12.Controls.Add(Me.Label13)
        Me.TabPage12.Controls.Add(Me.Label2)
        Me.TabPage12.Controls.Add(Me.Label4)
        Me.TabPage12.Controls.Add(Me.Label5)
        Me.TabPage12.Controls.Add(Me.Label3)
        Me.TabPage12.Controls.Add(Me.Label1)
        Me.TabPage12.Controls.Add(Me.Label8)
        Me.TabPage12.Controls.Add(Me.Label7)
        Me.TabPage12.Controls.Add(Me.Label10)
        Me.TabPage12.Controls.Add(Me.Label6)
        Me.TabPage12.Controls.Add(Me.Label16)
        Me.TabPage12.Controls.Add(Me.GroupBox1)
        Me.TabPage12.Controls.Add(Me.tlrecibosmain)
        Me.TabPage12.Controls.Add(Me.PnlHead)
        Me.TabPage12.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPage12.Controls.Add(Me.Panel5)
        Me.TabPage12.AutoScroll = True
        Me.TabPage12.Size = New System.Drawing.Size(672, 784)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Text = "TabPage12"
        '
        'txtacumulamonth
        '
        Me.txtacumulamonth.Location = New System.Drawing.Point(168, 6)
        Me.txtacumulamonth.Size = New System.Drawing.Size(150, 20)
        Me.txtacumulamonth.Name = "txtacumulamonth"
        Me.txtacumulamonth.Text = "0"
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(8, 6)
        Me.Label52.Size = New System.Drawing.Size(150, 20)
        Me.Label52.Name = "Label52"
        Me.Label52.Text = "Acumulamonth:"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(328, 6)
        Me.Label28.Size = New System.Drawing.Size(150, 20)
        Me.Label28.Name = "Label28"
        '
        'txtfechapresta
        '
        Me.txtfechapresta.Location = New System.Drawing.Point(8, 34)
        Me.txtfechapresta.Size = New System.Drawing.Size(150, 20)
        Me.txtfechapresta.Name = "txtfechapresta"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(488, 6)
        Me.Label19.Size = New System.Drawing.Size(150, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Fechapresta:"
        '
        'TXTPERIODITO
        '
        Me.TXTPERIODITO.Location = New System.Drawing.Point(328, 34)
        Me.TXTPERIODITO.Size = New System.Drawing.Size(150, 20)
        Me.TXTPERIODITO.Name = "TXTPERIODITO"
        Me.TXTPERIODITO.Text = "0"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(168, 34)
        Me.Label11.Size = New System.Drawing.Size(150, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "TXTPERIODITO:"
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(488, 34)
        Me.Label47.Size = New System.Drawing.Size(150, 20)
        Me.Label47.Name = "Label47"
        '
        'txtdiasfaltados
        '
        Me.txtdiasfaltados.Location = New System.Drawing.Point(8, 62)
        Me.txtdiasfaltados.Size = New System.Drawing.Size(150, 20)
        Me.txtdiasfaltados.Name = "txtdiasfaltados"
        Me.txtdiasfaltados.Text = "0"
        '
        'txtperiodoAntes
        '
        Me.txtperiodoAntes.Location = New System.Drawing.Point(328, 62)
        Me.txtperiodoAntes.Size = New System.Drawing.Size(150, 20)
        Me.txtperiodoAntes.Name = "txtperiodoAntes"
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(168, 62)
        Me.Label46.Size = New System.Drawing.Size(150, 20)
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "Periodo Antes:"
        '
        'txtFechaPeriA
        '
        Me.txtFechaPeriA.Location = New System.Drawing.Point(488, 62)
        Me.txtFechaPeriA.Size = New System.Drawing.Size(150, 20)
        Me.txtFechaPeriA.Name = "txtFechaPeriA"
        '
        'txtFechaUltpago
        '
        Me.txtFechaUltpago.Location = New System.Drawing.Point(168, 90)
        Me.txtFechaUltpago.Size = New System.Drawing.Size(150, 20)
        Me.txtFechaUltpago.Name = "txtFechaUltpago"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 90)
        Me.Label9.Size = New System.Drawing.Size(150, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Fecha Ultpago:"
        '
        'txtultimopagoS
        '
        Me.txtultimopagoS.Location = New System.Drawing.Point(488, 90)
        Me.txtultimopagoS.Size = New System.Drawing.Size(150, 20)
        Me.txtultimopagoS.Name = "txtultimopagoS"
        Me.txtultimopagoS.Text = "0"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(328, 90)
        Me.Label15.Size = New System.Drawing.Size(150, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Ultimopago S:"
        '
        'txtHorasDescon
        '
        Me.txtHorasDescon.Location = New System.Drawing.Point(168, 118)
        Me.txtHorasDescon.Size = New System.Drawing.Size(150, 20)
        Me.txtHorasDescon.Name = "txtHorasDescon"
        Me.txtHorasDescon.Text = "0"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 118)
        Me.Label20.Size = New System.Drawing.Size(150, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Horas Descon:"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(328, 118)
        Me.Label13.Size = New System.Drawing.Size(150, 20)
        Me.Label13.Name = "Label13"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(488, 118)
        Me.Label2.Size = New System.Drawing.Size(150, 20)
        Me.Label2.Name = "Label2"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 146)
        Me.Label4.Size = New System.Drawing.Size(150, 20)
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(168, 146)
        Me.Label5.Size = New System.Drawing.Size(150, 20)
        Me.Label5.Name = "Label5"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(328, 146)
        Me.Label3.Size = New System.Drawing.Size(150, 20)
        Me.Label3.Name = "Label3"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(488, 146)
        Me.Label1.Size = New System.Drawing.Size(150, 20)
        Me.Label1.Name = "Label1"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 174)
        Me.Label8.Size = New System.Drawing.Size(150, 20)
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(168, 174)
        Me.Label7.Size = New System.Drawing.Size(150, 20)
        Me.Label7.Name = "Label7"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(328, 174)
        Me.Label10.Size = New System.Drawing.Size(150, 20)
        Me.Label10.Name = "Label10"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(488, 174)
        Me.Label6.Size = New System.Drawing.Size(150, 20)
        Me.Label6.Name = "Label6"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 202)
        Me.Label16.Size = New System.Drawing.Size(150, 20)
        Me.Label16.Name = "Label16"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 230)
        Me.GroupBox1.Size = New System.Drawing.Size(656, 60)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "GroupBox1"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 6)
        Me.Label14.Size = New System.Drawing.Size(150, 20)
        Me.Label14.Name = "Label14"
        '
        'tlrecibosmain
        '
        Me.tlrecibosmain.ColumnCount = 4
        Me.tlrecibosmain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlrecibosmain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlrecibosmain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlrecibosmain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlrecibosmain.RowCount = 0
        Me.tlrecibosmain.AutoScroll = True
        Me.tlrecibosmain.Location = New System.Drawing.Point(8, 296)
        Me.tlrecibosmain.Size = New System.Drawing.Size(656, 60)
        Me.tlrecibosmain.Name = "tlrecibosmain"
        '
        'PnlHead
        '
        Me.PnlHead.Controls.Add(Me.Label29)
        Me.PnlHead.Controls.Add(Me.Label34)
        Me.PnlHead.Controls.Add(Me.Label30)
        Me.PnlHead.Controls.Add(Me.lblvalor1)
        Me.PnlHead.Controls.Add(Me.lblvalor9)
        Me.PnlHead.Controls.Add(Me.lblnv9)
        Me.PnlHead.Controls.Add(Me.lblvalor5)
        Me.PnlHead.Controls.Add(Me.lblvalor4)
        Me.PnlHead.Controls.Add(Me.lblvalor3)
        Me.PnlHead.Controls.Add(Me.lblvalor2)
        Me.PnlHead.Controls.Add(Me.Label37)
        Me.PnlHead.Controls.Add(Me.lblsueldobas)
        Me.PnlHead.Controls.Add(Me.lbltotaldeducr)
        Me.PnlHead.Controls.Add(Me.Label36)
        Me.PnlHead.Controls.Add(Me.lbltotalcargosr)
        Me.PnlHead.Controls.Add(Me.Label38)
        Me.PnlHead.Controls.Add(Me.Label35)
        Me.PnlHead.AutoScroll = True
        Me.PnlHead.Location = New System.Drawing.Point(8, 362)
        Me.PnlHead.Size = New System.Drawing.Size(656, 154)
        Me.PnlHead.Name = "PnlHead"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(8, 6)
        Me.Label29.Size = New System.Drawing.Size(150, 20)
        Me.Label29.Name = "Label29"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(168, 6)
        Me.Label34.Size = New System.Drawing.Size(150, 20)
        Me.Label34.Name = "Label34"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(328, 6)
        Me.Label30.Size = New System.Drawing.Size(150, 20)
        Me.Label30.Name = "Label30"
        '
        'lblvalor1
        '
        Me.lblvalor1.Location = New System.Drawing.Point(488, 6)
        Me.lblvalor1.Size = New System.Drawing.Size(150, 20)
        Me.lblvalor1.Name = "lblvalor1"
        '
        'lblvalor9
        '
        Me.lblvalor9.Location = New System.Drawing.Point(8, 34)
        Me.lblvalor9.Size = New System.Drawing.Size(150, 20)
        Me.lblvalor9.Name = "lblvalor9"
        '
        'lblnv9
        '
        Me.lblnv9.Location = New System.Drawing.Point(168, 34)
        Me.lblnv9.Size = New System.Drawing.Size(150, 20)
        Me.lblnv9.Name = "lblnv9"
        Me.lblnv9.Text = "0"
        '
        'lblvalor5
        '
        Me.lblvalor5.Location = New System.Drawing.Point(328, 34)
        Me.lblvalor5.Size = New System.Drawing.Size(150, 20)
        Me.lblvalor5.Name = "lblvalor5"
        '
        'lblvalor4
        '
        Me.lblvalor4.Location = New System.Drawing.Point(488, 34)
        Me.lblvalor4.Size = New System.Drawing.Size(150, 20)
        Me.lblvalor4.Name = "lblvalor4"
        '
        'lblvalor3
        '
        Me.lblvalor3.Location = New System.Drawing.Point(8, 62)
        Me.lblvalor3.Size = New System.Drawing.Size(150, 20)
        Me.lblvalor3.Name = "lblvalor3"
        '
        'lblvalor2
        '
        Me.lblvalor2.Location = New System.Drawing.Point(168, 62)
        Me.lblvalor2.Size = New System.Drawing.Size(150, 20)
        Me.lblvalor2.Name = "lblvalor2"
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(328, 62)
        Me.Label37.Size = New System.Drawing.Size(150, 20)
        Me.Label37.Name = "Label37"
        '
        'lblsueldobas
        '
        Me.lblsueldobas.Location = New System.Drawing.Point(488, 62)
        Me.lblsueldobas.Size = New System.Drawing.Size(150, 20)
        Me.lblsueldobas.Name = "lblsueldobas"
        Me.lblsueldobas.Text = "0"
        '
        'lbltotaldeducr
        '
        Me.lbltotaldeducr.Location = New System.Drawing.Point(8, 90)
        Me.lbltotaldeducr.Size = New System.Drawing.Size(150, 20)
        Me.lbltotaldeducr.Name = "lbltotaldeducr"
        Me.lbltotaldeducr.Text = "0"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(168, 90)
        Me.Label36.Size = New System.Drawing.Size(150, 20)
        Me.Label36.Name = "Label36"
        '
        'lbltotalcargosr
        '
        Me.lbltotalcargosr.Location = New System.Drawing.Point(328, 90)
        Me.lbltotalcargosr.Size = New System.Drawing.Size(150, 20)
        Me.lbltotalcargosr.Name = "lbltotalcargosr"
        Me.lbltotalcargosr.Text = "0"
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(488, 90)
        Me.Label38.Size = New System.Drawing.Size(150, 20)
        Me.Label38.Name = "Label38"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(8, 118)
        Me.Label35.Size = New System.Drawing.Size(150, 20)
        Me.Label35.Name = "Label35"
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
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(8, 522)
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(656, 60)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.lblnroRecibo)
        Me.Panel5.Controls.Add(Me.Label39)
        Me.Panel5.Controls.Add(Me.lbltotdiasbonoB)
        Me.Panel5.Controls.Add(Me.chkdiasbonob)
        Me.Panel5.Controls.Add(Me.ndiasbonoB)
        Me.Panel5.Controls.Add(Me.lbltotvalor1)
        Me.Panel5.Controls.Add(Me.lbltotvalor2)
        Me.Panel5.Controls.Add(Me.lbltotvalor9)
        Me.Panel5.Controls.Add(Me.lbltotvalor3)
        Me.Panel5.Controls.Add(Me.lbltotvalor8)
        Me.Panel5.Controls.Add(Me.lbltotvalor7)
        Me.Panel5.Controls.Add(Me.lbltotvalor6)
        Me.Panel5.Controls.Add(Me.lbltotvalor5)
        Me.Panel5.Controls.Add(Me.lbltotvalor4)
        Me.Panel5.Controls.Add(Me.btnimprimirrecibo)
        Me.Panel5.Controls.Add(Me.lbltdeduc)
        Me.Panel5.Controls.Add(Me.lbltcargos)
        Me.Panel5.Controls.Add(Me.chkhorasadicnoche)
        Me.Panel5.Controls.Add(Me.nhorasextrasadnoche)
        Me.Panel5.Controls.Add(Me.lbltothorasadicnoche)
        Me.Panel5.Controls.Add(Me.numax4)
        Me.Panel5.Controls.Add(Me.Label40)
        Me.Panel5.Controls.Add(Me.Label86)
        Me.Panel5.AutoScroll = True
        Me.Panel5.Location = New System.Drawing.Point(8, 588)
        Me.Panel5.Size = New System.Drawing.Size(656, 182)
        Me.Panel5.Name = "Panel5"
        '
        'lblnroRecibo
        '
        Me.lblnroRecibo.Location = New System.Drawing.Point(8, 6)
        Me.lblnroRecibo.Size = New System.Drawing.Size(150, 20)
        Me.lblnroRecibo.Name = "lblnroRecibo"
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(168, 6)
        Me.Label39.Size = New System.Drawing.Size(150, 20)
        Me.Label39.Name = "Label39"
        '
        'lbltotdiasbonoB
        '
        Me.lbltotdiasbonoB.Location = New System.Drawing.Point(328, 6)
        Me.lbltotdiasbonoB.Size = New System.Drawing.Size(150, 20)
        Me.lbltotdiasbonoB.Name = "lbltotdiasbonoB"
        Me.lbltotdiasbonoB.Text = "0"
        '
        'chkdiasbonob
        '
        Me.chkdiasbonob.Location = New System.Drawing.Point(488, 6)
        Me.chkdiasbonob.Size = New System.Drawing.Size(150, 20)
        Me.chkdiasbonob.Name = "chkdiasbonob"
        Me.chkdiasbonob.Text = "Diasbonob"
        '
        'ndiasbonoB
        '
        Me.ndiasbonoB.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.ndiasbonoB.Location = New System.Drawing.Point(8, 34)
        Me.ndiasbonoB.Size = New System.Drawing.Size(150, 20)
        Me.ndiasbonoB.Name = "ndiasbonoB"
        '
        'lbltotvalor1
        '
        Me.lbltotvalor1.Location = New System.Drawing.Point(168, 34)
        Me.lbltotvalor1.Size = New System.Drawing.Size(150, 20)
        Me.lbltotvalor1.Name = "lbltotvalor1"
        Me.lbltotvalor1.Text = "0"
        '
        'lbltotvalor2
        '
        Me.lbltotvalor2.Location = New System.Drawing.Point(328, 34)
        Me.lbltotvalor2.Size = New System.Drawing.Size(150, 20)
        Me.lbltotvalor2.Name = "lbltotvalor2"
        Me.lbltotvalor2.Text = "0"
        '
        'lbltotvalor9
        '
        Me.lbltotvalor9.Location = New System.Drawing.Point(488, 34)
        Me.lbltotvalor9.Size = New System.Drawing.Size(150, 20)
        Me.lbltotvalor9.Name = "lbltotvalor9"
        Me.lbltotvalor9.Text = "0"
        '
        'lbltotvalor3
        '
        Me.lbltotvalor3.Location = New System.Drawing.Point(8, 62)
        Me.lbltotvalor3.Size = New System.Drawing.Size(150, 20)
        Me.lbltotvalor3.Name = "lbltotvalor3"
        Me.lbltotvalor3.Text = "0"
        '
        'lbltotvalor8
        '
        Me.lbltotvalor8.Location = New System.Drawing.Point(168, 62)
        Me.lbltotvalor8.Size = New System.Drawing.Size(150, 20)
        Me.lbltotvalor8.Name = "lbltotvalor8"
        Me.lbltotvalor8.Text = "0"
        '
        'lbltotvalor7
        '
        Me.lbltotvalor7.Location = New System.Drawing.Point(328, 62)
        Me.lbltotvalor7.Size = New System.Drawing.Size(150, 20)
        Me.lbltotvalor7.Name = "lbltotvalor7"
        Me.lbltotvalor7.Text = "0"
        '
        'lbltotvalor6
        '
        Me.lbltotvalor6.Location = New System.Drawing.Point(488, 62)
        Me.lbltotvalor6.Size = New System.Drawing.Size(150, 20)
        Me.lbltotvalor6.Name = "lbltotvalor6"
        Me.lbltotvalor6.Text = "0"
        '
        'lbltotvalor5
        '
        Me.lbltotvalor5.Location = New System.Drawing.Point(8, 90)
        Me.lbltotvalor5.Size = New System.Drawing.Size(150, 20)
        Me.lbltotvalor5.Name = "lbltotvalor5"
        Me.lbltotvalor5.Text = "0"
        '
        'lbltotvalor4
        '
        Me.lbltotvalor4.Location = New System.Drawing.Point(168, 90)
        Me.lbltotvalor4.Size = New System.Drawing.Size(150, 20)
        Me.lbltotvalor4.Name = "lbltotvalor4"
        Me.lbltotvalor4.Text = "0"
        '
        'btnimprimirrecibo
        '
        Me.btnimprimirrecibo.Location = New System.Drawing.Point(328, 90)
        Me.btnimprimirrecibo.Size = New System.Drawing.Size(150, 26)
        Me.btnimprimirrecibo.Name = "btnimprimirrecibo"
        Me.btnimprimirrecibo.Text = "Imprimirrecibo"
        '
        'lbltdeduc
        '
        Me.lbltdeduc.Location = New System.Drawing.Point(488, 90)
        Me.lbltdeduc.Size = New System.Drawing.Size(150, 20)
        Me.lbltdeduc.Name = "lbltdeduc"
        '
        'lbltcargos
        '
        Me.lbltcargos.Location = New System.Drawing.Point(8, 118)
        Me.lbltcargos.Size = New System.Drawing.Size(150, 20)
        Me.lbltcargos.Name = "lbltcargos"
        '
        'ImprimirListaDeEmpeadosToolStripMenuItem
        '
        Me.ImprimirListaDeEmpeadosToolStripMenuItem.Name = "ImprimirListaDeEmpeadosToolStripMenuItem"
        Me.ImprimirListaDeEmpeadosToolStripMenuItem.Text = "Imprimir Lista De Empeados"
        '
        'ExportarListaDeEmpleadosToolStripMenuItem
        '
        Me.ExportarListaDeEmpleadosToolStripMenuItem.Name = "ExportarListaDeEmpleadosToolStripMenuItem"
        Me.ExportarListaDeEmpleadosToolStripMenuItem.Text = "Exportar Lista De Empleados"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'chkhorasadicnoche
        '
        Me.chkhorasadicnoche.Location = New System.Drawing.Point(168, 118)
        Me.chkhorasadicnoche.Size = New System.Drawing.Size(150, 20)
        Me.chkhorasadicnoche.Name = "chkhorasadicnoche"
        Me.chkhorasadicnoche.Text = "Horasadicnoche"
        '
        'nhorasextrasadnoche
        '
        Me.nhorasextrasadnoche.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nhorasextrasadnoche.Location = New System.Drawing.Point(328, 118)
        Me.nhorasextrasadnoche.Size = New System.Drawing.Size(150, 20)
        Me.nhorasextrasadnoche.Name = "nhorasextrasadnoche"
        '
        'lbltothorasadicnoche
        '
        Me.lbltothorasadicnoche.Location = New System.Drawing.Point(488, 118)
        Me.lbltothorasadicnoche.Size = New System.Drawing.Size(150, 20)
        Me.lbltothorasadicnoche.Name = "lbltothorasadicnoche"
        Me.lbltothorasadicnoche.Text = "0"
        '
        'numax4
        '
        Me.numax4.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.numax4.Location = New System.Drawing.Point(168, 146)
        Me.numax4.Size = New System.Drawing.Size(150, 20)
        Me.numax4.Name = "numax4"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(8, 146)
        Me.Label40.Size = New System.Drawing.Size(150, 20)
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "Numax:"
        '
        'Label86
        '
        Me.Label86.Location = New System.Drawing.Point(328, 146)
        Me.Label86.Size = New System.Drawing.Size(150, 20)
        Me.Label86.Name = "Label86"
        '
        'Empleados
        '
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(780, 670)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Empleados"
        Me.Text = "Empleados (Nomina)"

    End Sub

End Class
