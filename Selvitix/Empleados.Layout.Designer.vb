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
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Top
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirListaDeEmpeadosToolStripMenuItem, Me.ExportarListaDeEmpleadosToolStripMenuItem, Me.ToolStripSeparator8, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'TabControl1
        '
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'TabPage1
        '
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.db1)
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Text = "Empleados"
        '
        'db1
        '
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2})
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Name = "db1"
        Me.db1.Location = New System.Drawing.Point(6, 40)
        Me.db1.Size = New System.Drawing.Size(970, 570)
        '
        'Column2
        '
        Me.Column2.Name = "Column2"
        Me.Column2.HeaderText = "Nombre"
        '
        'TabPage2
        '
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Controls.Add(Me.TabC3)
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Text = "Ficha del Empleado"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlnuevoemp, Me.tleditemp, Me.tlkillemp, Me.ToolStripSeparator5, Me.tlsalvar, Me.tlcancel, Me.ToolStripSeparator4, Me.tlPrepararpagos, Me.ToolStripSeparator3, Me.tlDeuda, Me.tlabonar, Me.ToolStripSeparator1, Me.ToolStripButton4, Me.lblestado})
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        '
        'tlnuevoemp
        '
        Me.tlnuevoemp.Name = "tlnuevoemp"
        Me.tlnuevoemp.Text = "Nuevo"
        '
        'tleditemp
        '
        Me.tleditemp.Name = "tleditemp"
        Me.tleditemp.Text = "Modificar"
        '
        'tlkillemp
        '
        Me.tlkillemp.Name = "tlkillemp"
        Me.tlkillemp.Text = "Eliminar"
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
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.Size = New System.Drawing.Size(320, 20)
        '
        'txtrif
        '
        Me.txtrif.Name = "txtrif"
        Me.txtrif.Size = New System.Drawing.Size(160, 20)
        '
        'txtdir
        '
        Me.txtdir.Name = "txtdir"
        Me.txtdir.Size = New System.Drawing.Size(616, 20)
        '
        'TabPage3
        '
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Controls.Add(Me.TabControl2)
        Me.TabPage3.Controls.Add(Me.ToolStrip2)
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Text = "Perfil de Nómina"
        '
        'txtsueldobase
        '
        Me.txtsueldobase.Name = "txtsueldobase"
        Me.txtsueldobase.Text = "0"
        Me.txtsueldobase.Location = New System.Drawing.Point(628, 20)
        Me.txtsueldobase.Size = New System.Drawing.Size(120, 20)
        '
        'gp2
        '
        Me.gp2.Name = "gp2"
        Me.gp2.Controls.Add(Me.Label25)
        Me.gp2.Controls.Add(Me.Label23)
        Me.gp2.Controls.Add(Me.Label24)
        Me.gp2.Controls.Add(Me.Label54)
        Me.gp2.Controls.Add(Me.tx1)
        Me.gp2.Controls.Add(Me.txp1)
        Me.gp2.Controls.Add(Me.txa1)
        Me.gp2.Controls.Add(Me.cmcal1)
        Me.gp2.Controls.Add(Me.tx2)
        Me.gp2.Controls.Add(Me.txp2)
        Me.gp2.Controls.Add(Me.txa2)
        Me.gp2.Controls.Add(Me.cmcal2)
        Me.gp2.Controls.Add(Me.tx3)
        Me.gp2.Controls.Add(Me.txp3)
        Me.gp2.Controls.Add(Me.txa3)
        Me.gp2.Controls.Add(Me.cmcal3)
        Me.gp2.Controls.Add(Me.tx4)
        Me.gp2.Controls.Add(Me.txp4)
        Me.gp2.Controls.Add(Me.txa4)
        Me.gp2.Controls.Add(Me.cmcal4)
        Me.gp2.Controls.Add(Me.tx5)
        Me.gp2.Controls.Add(Me.txp5)
        Me.gp2.Controls.Add(Me.txa5)
        Me.gp2.Controls.Add(Me.cmcal5)
        Me.gp2.Controls.Add(Me.tx6)
        Me.gp2.Controls.Add(Me.txp6)
        Me.gp2.Controls.Add(Me.txa6)
        Me.gp2.Controls.Add(Me.cmcal6)
        Me.gp2.Controls.Add(Me.tx7)
        Me.gp2.Controls.Add(Me.txp7)
        Me.gp2.Controls.Add(Me.txa7)
        Me.gp2.Controls.Add(Me.cmcal7)
        Me.gp2.Controls.Add(Me.tx8)
        Me.gp2.Controls.Add(Me.txp8)
        Me.gp2.Controls.Add(Me.txa8)
        Me.gp2.Controls.Add(Me.cmcal8)
        Me.gp2.Controls.Add(Me.Label44)
        Me.gp2.Controls.Add(Me.numax1)
        Me.gp2.Controls.Add(Me.Label49)
        Me.gp2.Controls.Add(Me.numax2)
        Me.gp2.Controls.Add(Me.Label50)
        Me.gp2.Controls.Add(Me.numax3)
        Me.gp2.Controls.Add(Me.Label40)
        Me.gp2.Controls.Add(Me.numax4)
        Me.gp2.Location = New System.Drawing.Point(6, 6)
        Me.gp2.Size = New System.Drawing.Size(960, 250)
        Me.gp2.Text = "Conceptos de Deducción y Recargos"
        '
        'Label23
        '
        Me.Label23.Name = "Label23"
        Me.Label23.Location = New System.Drawing.Point(270, 20)
        Me.Label23.Size = New System.Drawing.Size(90, 17)
        Me.Label23.Text = "% Empleado"
        '
        'txp1
        '
        Me.txp1.Name = "txp1"
        Me.txp1.Location = New System.Drawing.Point(270, 40)
        Me.txp1.Size = New System.Drawing.Size(90, 20)
        '
        'tx1
        '
        Me.tx1.Name = "tx1"
        Me.tx1.Location = New System.Drawing.Point(12, 40)
        Me.tx1.Size = New System.Drawing.Size(250, 20)
        '
        'Label25
        '
        Me.Label25.Name = "Label25"
        Me.Label25.Location = New System.Drawing.Point(12, 20)
        Me.Label25.Size = New System.Drawing.Size(250, 17)
        Me.Label25.Text = "Concepto"
        '
        'txa1
        '
        Me.txa1.Name = "txa1"
        Me.txa1.Location = New System.Drawing.Point(366, 40)
        Me.txa1.Size = New System.Drawing.Size(90, 20)
        '
        'Label24
        '
        Me.Label24.Name = "Label24"
        Me.Label24.Location = New System.Drawing.Point(366, 20)
        Me.Label24.Size = New System.Drawing.Size(90, 17)
        Me.Label24.Text = "% Aporte"
        '
        'txa6
        '
        Me.txa6.Name = "txa6"
        Me.txa6.Location = New System.Drawing.Point(366, 165)
        Me.txa6.Size = New System.Drawing.Size(90, 20)
        '
        'txp6
        '
        Me.txp6.Name = "txp6"
        Me.txp6.Location = New System.Drawing.Point(270, 165)
        Me.txp6.Size = New System.Drawing.Size(90, 20)
        '
        'tx6
        '
        Me.tx6.Name = "tx6"
        Me.tx6.Location = New System.Drawing.Point(12, 165)
        Me.tx6.Size = New System.Drawing.Size(250, 20)
        '
        'txa5
        '
        Me.txa5.Name = "txa5"
        Me.txa5.Location = New System.Drawing.Point(366, 140)
        Me.txa5.Size = New System.Drawing.Size(90, 20)
        '
        'txp5
        '
        Me.txp5.Name = "txp5"
        Me.txp5.Location = New System.Drawing.Point(270, 140)
        Me.txp5.Size = New System.Drawing.Size(90, 20)
        '
        'tx5
        '
        Me.tx5.Name = "tx5"
        Me.tx5.Location = New System.Drawing.Point(12, 140)
        Me.tx5.Size = New System.Drawing.Size(250, 20)
        '
        'txa4
        '
        Me.txa4.Name = "txa4"
        Me.txa4.Location = New System.Drawing.Point(366, 115)
        Me.txa4.Size = New System.Drawing.Size(90, 20)
        '
        'txp4
        '
        Me.txp4.Name = "txp4"
        Me.txp4.Location = New System.Drawing.Point(270, 115)
        Me.txp4.Size = New System.Drawing.Size(90, 20)
        '
        'tx4
        '
        Me.tx4.Name = "tx4"
        Me.tx4.Location = New System.Drawing.Point(12, 115)
        Me.tx4.Size = New System.Drawing.Size(250, 20)
        '
        'txa3
        '
        Me.txa3.Name = "txa3"
        Me.txa3.Location = New System.Drawing.Point(366, 90)
        Me.txa3.Size = New System.Drawing.Size(90, 20)
        '
        'txp3
        '
        Me.txp3.Name = "txp3"
        Me.txp3.Location = New System.Drawing.Point(270, 90)
        Me.txp3.Size = New System.Drawing.Size(90, 20)
        '
        'tx3
        '
        Me.tx3.Name = "tx3"
        Me.tx3.Location = New System.Drawing.Point(12, 90)
        Me.tx3.Size = New System.Drawing.Size(250, 20)
        '
        'txa2
        '
        Me.txa2.Name = "txa2"
        Me.txa2.Location = New System.Drawing.Point(366, 65)
        Me.txa2.Size = New System.Drawing.Size(90, 20)
        '
        'txp2
        '
        Me.txp2.Name = "txp2"
        Me.txp2.Location = New System.Drawing.Point(270, 65)
        Me.txp2.Size = New System.Drawing.Size(90, 20)
        '
        'tx2
        '
        Me.tx2.Name = "tx2"
        Me.tx2.Location = New System.Drawing.Point(12, 65)
        Me.tx2.Size = New System.Drawing.Size(250, 20)
        '
        'txa8
        '
        Me.txa8.Name = "txa8"
        Me.txa8.Location = New System.Drawing.Point(366, 215)
        Me.txa8.Size = New System.Drawing.Size(90, 20)
        '
        'txp8
        '
        Me.txp8.Name = "txp8"
        Me.txp8.Location = New System.Drawing.Point(270, 215)
        Me.txp8.Size = New System.Drawing.Size(90, 20)
        '
        'tx8
        '
        Me.tx8.Name = "tx8"
        Me.tx8.Location = New System.Drawing.Point(12, 215)
        Me.tx8.Size = New System.Drawing.Size(250, 20)
        '
        'txa7
        '
        Me.txa7.Name = "txa7"
        Me.txa7.Location = New System.Drawing.Point(366, 190)
        Me.txa7.Size = New System.Drawing.Size(90, 20)
        '
        'txp7
        '
        Me.txp7.Name = "txp7"
        Me.txp7.Location = New System.Drawing.Point(270, 190)
        Me.txp7.Size = New System.Drawing.Size(90, 20)
        '
        'tx7
        '
        Me.tx7.Name = "tx7"
        Me.tx7.Location = New System.Drawing.Point(12, 190)
        Me.tx7.Size = New System.Drawing.Size(250, 20)
        '
        'txttel
        '
        Me.txttel.Name = "txttel"
        Me.txttel.Size = New System.Drawing.Size(160, 20)
        '
        'txtcorreo
        '
        Me.txtcorreo.Name = "txtcorreo"
        Me.txtcorreo.Size = New System.Drawing.Size(250, 20)
        '
        'txtfecini
        '
        Me.txtfecini.Name = "txtfecini"
        Me.txtfecini.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.txtfecini.Size = New System.Drawing.Size(120, 20)
        '
        'cmbsueldo
        '
        Me.cmbsueldo.Name = "cmbsueldo"
        Me.cmbsueldo.Size = New System.Drawing.Size(320, 21)
        '
        'txtsueldo
        '
        Me.txtsueldo.Name = "txtsueldo"
        Me.txtsueldo.Text = "0"
        Me.txtsueldo.Size = New System.Drawing.Size(160, 20)
        '
        'txtquincena
        '
        Me.txtquincena.Name = "txtquincena"
        Me.txtquincena.Text = "0"
        Me.txtquincena.Size = New System.Drawing.Size(160, 20)
        '
        'cmbperiodo
        '
        Me.cmbperiodo.Name = "cmbperiodo"
        Me.cmbperiodo.Size = New System.Drawing.Size(160, 21)
        '
        'chkprv5
        '
        Me.chkprv5.Name = "chkprv5"
        Me.chkprv5.Location = New System.Drawing.Point(250, 48)
        Me.chkprv5.Size = New System.Drawing.Size(230, 20)
        Me.chkprv5.Text = "Concepto 5"
        '
        'chkprv4
        '
        Me.chkprv4.Name = "chkprv4"
        Me.chkprv4.Location = New System.Drawing.Point(12, 48)
        Me.chkprv4.Size = New System.Drawing.Size(230, 20)
        Me.chkprv4.Text = "Concepto 4"
        '
        'chkprv3
        '
        Me.chkprv3.Name = "chkprv3"
        Me.chkprv3.Location = New System.Drawing.Point(488, 20)
        Me.chkprv3.Size = New System.Drawing.Size(230, 20)
        Me.chkprv3.Text = "Concepto 3"
        '
        'chkprv2
        '
        Me.chkprv2.Name = "chkprv2"
        Me.chkprv2.Location = New System.Drawing.Point(250, 20)
        Me.chkprv2.Size = New System.Drawing.Size(230, 20)
        Me.chkprv2.Text = "Concepto 2"
        '
        'chkprv1
        '
        Me.chkprv1.Name = "chkprv1"
        Me.chkprv1.Location = New System.Drawing.Point(12, 20)
        Me.chkprv1.Size = New System.Drawing.Size(230, 20)
        Me.chkprv1.Text = "Concepto 1"
        '
        'lblnv1
        '
        Me.lblnv1.Name = "lblnv1"
        Me.lblnv1.Text = "0"
        Me.lblnv1.Location = New System.Drawing.Point(188, 101)
        Me.lblnv1.Size = New System.Drawing.Size(70, 17)
        '
        'lblnv5
        '
        Me.lblnv5.Name = "lblnv5"
        Me.lblnv5.Text = "0"
        Me.lblnv5.Location = New System.Drawing.Point(188, 197)
        Me.lblnv5.Size = New System.Drawing.Size(70, 17)
        '
        'lblnv4
        '
        Me.lblnv4.Name = "lblnv4"
        Me.lblnv4.Text = "0"
        Me.lblnv4.Location = New System.Drawing.Point(188, 173)
        Me.lblnv4.Size = New System.Drawing.Size(70, 17)
        '
        'lblnv3
        '
        Me.lblnv3.Name = "lblnv3"
        Me.lblnv3.Text = "0"
        Me.lblnv3.Location = New System.Drawing.Point(188, 149)
        Me.lblnv3.Size = New System.Drawing.Size(70, 17)
        '
        'lblnv2
        '
        Me.lblnv2.Name = "lblnv2"
        Me.lblnv2.Text = "0"
        Me.lblnv2.Location = New System.Drawing.Point(188, 125)
        Me.lblnv2.Size = New System.Drawing.Size(70, 17)
        '
        'txtdescuentadeuda
        '
        Me.txtdescuentadeuda.Name = "txtdescuentadeuda"
        Me.txtdescuentadeuda.Text = "0"
        Me.txtdescuentadeuda.Location = New System.Drawing.Point(262, 26)
        Me.txtdescuentadeuda.Size = New System.Drawing.Size(100, 20)
        '
        'chkdivide
        '
        Me.chkdivide.Name = "chkdivide"
        Me.chkdivide.Size = New System.Drawing.Size(300, 20)
        Me.chkdivide.Text = "Dividir las deducciones en el periodo"
        '
        'tlcancel
        '
        Me.tlcancel.Name = "tlcancel"
        Me.tlcancel.Enabled = False
        Me.tlcancel.Text = "Cancelar"
        '
        'tlPrepararpagos
        '
        Me.tlPrepararpagos.Name = "tlPrepararpagos"
        Me.tlPrepararpagos.Text = "Preparar Pago"
        '
        'ndiasxsemana
        '
        Me.ndiasxsemana.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.ndiasxsemana.Name = "ndiasxsemana"
        Me.ndiasxsemana.Location = New System.Drawing.Point(114, 48)
        Me.ndiasxsemana.Size = New System.Drawing.Size(60, 20)
        '
        'numax1
        '
        Me.numax1.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.numax1.Name = "numax1"
        Me.numax1.Location = New System.Drawing.Point(824, 40)
        Me.numax1.Size = New System.Drawing.Size(70, 20)
        '
        'Label44
        '
        Me.Label44.Name = "Label44"
        Me.Label44.Location = New System.Drawing.Point(620, 43)
        Me.Label44.Size = New System.Drawing.Size(200, 17)
        Me.Label44.Text = "Horas x Semana sin Recargo"
        '
        'txtobserva
        '
        Me.txtobserva.Name = "txtobserva"
        Me.txtobserva.Size = New System.Drawing.Size(616, 20)
        '
        'tlsalvar
        '
        Me.tlsalvar.Name = "tlsalvar"
        Me.tlsalvar.Enabled = False
        Me.tlsalvar.Text = "Guardar"
        '
        'chkdescdeuda
        '
        Me.chkdescdeuda.Name = "chkdescdeuda"
        Me.chkdescdeuda.Location = New System.Drawing.Point(4, 26)
        Me.chkdescdeuda.Size = New System.Drawing.Size(182, 20)
        Me.chkdescdeuda.Text = "Descuento de Deuda"
        '
        'chkdiasfalta
        '
        Me.chkdiasfalta.Name = "chkdiasfalta"
        Me.chkdiasfalta.Location = New System.Drawing.Point(4, 50)
        Me.chkdiasfalta.Size = New System.Drawing.Size(182, 20)
        Me.chkdiasfalta.Text = "Días Faltados"
        '
        'lbltotdiasfalta
        '
        Me.lbltotdiasfalta.Name = "lbltotdiasfalta"
        Me.lbltotdiasfalta.Text = "0"
        Me.lbltotdiasfalta.Location = New System.Drawing.Point(262, 53)
        Me.lbltotdiasfalta.Size = New System.Drawing.Size(100, 17)
        '
        'ndiasfaltados
        '
        Me.ndiasfaltados.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.ndiasfaltados.Name = "ndiasfaltados"
        Me.ndiasfaltados.Location = New System.Drawing.Point(188, 50)
        Me.ndiasfaltados.Size = New System.Drawing.Size(70, 20)
        '
        'lbltothorasfalta
        '
        Me.lbltothorasfalta.Name = "lbltothorasfalta"
        Me.lbltothorasfalta.Text = "0"
        Me.lbltothorasfalta.Location = New System.Drawing.Point(262, 77)
        Me.lbltothorasfalta.Size = New System.Drawing.Size(100, 17)
        '
        'nhorasfaltadas
        '
        Me.nhorasfaltadas.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nhorasfaltadas.Name = "nhorasfaltadas"
        Me.nhorasfaltadas.Location = New System.Drawing.Point(188, 74)
        Me.nhorasfaltadas.Size = New System.Drawing.Size(70, 20)
        '
        'chkhorasfalta
        '
        Me.chkhorasfalta.Name = "chkhorasfalta"
        Me.chkhorasfalta.Location = New System.Drawing.Point(4, 74)
        Me.chkhorasfalta.Size = New System.Drawing.Size(182, 20)
        Me.chkhorasfalta.Text = "Horas Faltadas"
        '
        'numax2
        '
        Me.numax2.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.numax2.Name = "numax2"
        Me.numax2.Location = New System.Drawing.Point(824, 65)
        Me.numax2.Size = New System.Drawing.Size(70, 20)
        '
        'Label49
        '
        Me.Label49.Name = "Label49"
        Me.Label49.Location = New System.Drawing.Point(620, 68)
        Me.Label49.Size = New System.Drawing.Size(200, 17)
        Me.Label49.Text = "Recargo Horas Extras %"
        '
        'numax3
        '
        Me.numax3.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.numax3.Name = "numax3"
        Me.numax3.Location = New System.Drawing.Point(824, 90)
        Me.numax3.Size = New System.Drawing.Size(70, 20)
        '
        'Label50
        '
        Me.Label50.Name = "Label50"
        Me.Label50.Location = New System.Drawing.Point(620, 93)
        Me.Label50.Size = New System.Drawing.Size(200, 17)
        Me.Label50.Text = "Recargo Días Feriados %"
        '
        'lblapagar
        '
        Me.lblapagar.Name = "lblapagar"
        Me.lblapagar.Text = "0"
        Me.lblapagar.Size = New System.Drawing.Size(84, 17)
        Me.lblapagar.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'lbltothorasestrasf
        '
        Me.lbltothorasestrasf.Name = "lbltothorasestrasf"
        Me.lbltothorasestrasf.Text = "0"
        Me.lbltothorasestrasf.Location = New System.Drawing.Point(262, 29)
        Me.lbltothorasestrasf.Size = New System.Drawing.Size(100, 17)
        '
        'nhorasextrasf
        '
        Me.nhorasextrasf.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nhorasextrasf.Name = "nhorasextrasf"
        Me.nhorasextrasf.Location = New System.Drawing.Point(188, 26)
        Me.nhorasextrasf.Size = New System.Drawing.Size(70, 20)
        '
        'chkhorasextraf
        '
        Me.chkhorasextraf.Name = "chkhorasextraf"
        Me.chkhorasextraf.Location = New System.Drawing.Point(4, 26)
        Me.chkhorasextraf.Size = New System.Drawing.Size(182, 20)
        Me.chkhorasextraf.Text = "Horas Extras Fijas"
        '
        'lbltothorasadic
        '
        Me.lbltothorasadic.Name = "lbltothorasadic"
        Me.lbltothorasadic.Text = "0"
        Me.lbltothorasadic.Location = New System.Drawing.Point(262, 53)
        Me.lbltothorasadic.Size = New System.Drawing.Size(100, 17)
        '
        'nhorasextrasad
        '
        Me.nhorasextrasad.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nhorasextrasad.Name = "nhorasextrasad"
        Me.nhorasextrasad.Location = New System.Drawing.Point(188, 50)
        Me.nhorasextrasad.Size = New System.Drawing.Size(70, 20)
        '
        'chkhorasadic
        '
        Me.chkhorasadic.Name = "chkhorasadic"
        Me.chkhorasadic.Location = New System.Drawing.Point(4, 50)
        Me.chkhorasadic.Size = New System.Drawing.Size(182, 20)
        Me.chkhorasadic.Text = "Horas Extras Adicionales"
        '
        'lbltotdiasfer
        '
        Me.lbltotdiasfer.Name = "lbltotdiasfer"
        Me.lbltotdiasfer.Text = "0"
        Me.lbltotdiasfer.Location = New System.Drawing.Point(262, 125)
        Me.lbltotdiasfer.Size = New System.Drawing.Size(100, 17)
        '
        'ndiasferi
        '
        Me.ndiasferi.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.ndiasferi.Name = "ndiasferi"
        Me.ndiasferi.Location = New System.Drawing.Point(188, 122)
        Me.ndiasferi.Size = New System.Drawing.Size(70, 20)
        '
        'chkdiasfer
        '
        Me.chkdiasfer.Name = "chkdiasfer"
        Me.chkdiasfer.Location = New System.Drawing.Point(4, 122)
        Me.chkdiasfer.Size = New System.Drawing.Size(182, 20)
        Me.chkdiasfer.Text = "Días Feriados"
        '
        'lbltotdiasbonoa
        '
        Me.lbltotdiasbonoa.Name = "lbltotdiasbonoa"
        Me.lbltotdiasbonoa.Text = "0"
        Me.lbltotdiasbonoa.Location = New System.Drawing.Point(262, 149)
        Me.lbltotdiasbonoa.Size = New System.Drawing.Size(100, 17)
        '
        'ndiasbonoA
        '
        Me.ndiasbonoA.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.ndiasbonoA.Name = "ndiasbonoA"
        Me.ndiasbonoA.Location = New System.Drawing.Point(188, 146)
        Me.ndiasbonoA.Size = New System.Drawing.Size(70, 20)
        '
        'chkdiasbonoa
        '
        Me.chkdiasbonoa.Name = "chkdiasbonoa"
        Me.chkdiasbonoa.Location = New System.Drawing.Point(4, 146)
        Me.chkdiasbonoa.Size = New System.Drawing.Size(182, 20)
        Me.chkdiasbonoa.Text = "Bono A (Días)"
        '
        'nhorasbonoA
        '
        Me.nhorasbonoA.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nhorasbonoA.Name = "nhorasbonoA"
        Me.nhorasbonoA.Location = New System.Drawing.Point(188, 170)
        Me.nhorasbonoA.Size = New System.Drawing.Size(70, 20)
        '
        'chkhorasbonoa
        '
        Me.chkhorasbonoa.Name = "chkhorasbonoa"
        Me.chkhorasbonoa.Location = New System.Drawing.Point(4, 170)
        Me.chkhorasbonoa.Size = New System.Drawing.Size(182, 20)
        Me.chkhorasbonoa.Text = "Bono A (Horas)"
        '
        'chkcomisiones
        '
        Me.chkcomisiones.Name = "chkcomisiones"
        Me.chkcomisiones.Location = New System.Drawing.Point(4, 218)
        Me.chkcomisiones.Size = New System.Drawing.Size(182, 20)
        Me.chkcomisiones.Text = "Comisiones"
        '
        'txtcomisionesAll
        '
        Me.txtcomisionesAll.Name = "txtcomisionesAll"
        Me.txtcomisionesAll.Text = "0"
        Me.txtcomisionesAll.Location = New System.Drawing.Point(262, 218)
        Me.txtcomisionesAll.Size = New System.Drawing.Size(100, 20)
        '
        'lbltothorasbonoa
        '
        Me.lbltothorasbonoa.Name = "lbltothorasbonoa"
        Me.lbltothorasbonoa.Text = "0"
        Me.lbltothorasbonoa.Location = New System.Drawing.Point(262, 173)
        Me.lbltothorasbonoa.Size = New System.Drawing.Size(100, 17)
        '
        'Btnpagar1
        '
        Me.Btnpagar1.Name = "Btnpagar1"
        Me.Btnpagar1.Enabled = False
        Me.Btnpagar1.Location = New System.Drawing.Point(4, 4)
        Me.Btnpagar1.Size = New System.Drawing.Size(108, 26)
        Me.Btnpagar1.Text = "Pagar"
        '
        'btnnocancel
        '
        Me.btnnocancel.Name = "btnnocancel"
        Me.btnnocancel.Location = New System.Drawing.Point(118, 4)
        Me.btnnocancel.Size = New System.Drawing.Size(108, 26)
        Me.btnnocancel.Text = "Cancelar Pago"
        '
        'dbhis
        '
        Me.dbhis.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.dbhis.AllowUserToAddRows = False
        Me.dbhis.AllowUserToDeleteRows = False
        Me.dbhis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbhis.Name = "dbhis"
        Me.dbhis.Location = New System.Drawing.Point(6, 144)
        Me.dbhis.Size = New System.Drawing.Size(970, 440)
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Fecha"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtnombre, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtrif, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdir, 1, 1)
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtdir, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txttel, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtcorreo, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtfecini, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TXTFECHAVACACION, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtobserva, 1, 4)
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtobserva, 3)
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 6)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(970, 132)
        '
        'Panel2
        '
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Location = New System.Drawing.Point(6, 6)
        Me.Panel2.Size = New System.Drawing.Size(970, 30)
        '
        'Label21
        '
        Me.Label21.Name = "Label21"
        Me.Label21.Location = New System.Drawing.Point(380, 7)
        Me.Label21.Size = New System.Drawing.Size(60, 17)
        Me.Label21.Text = "Periodo"
        '
        'Label17
        '
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Periodo de Pago"
        Me.Label17.Size = New System.Drawing.Size(130, 17)
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'Label22
        '
        Me.Label22.Name = "Label22"
        Me.Label22.Location = New System.Drawing.Point(4, 7)
        Me.Label22.Size = New System.Drawing.Size(60, 17)
        Me.Label22.Text = "Buscar"
        '
        'TextBox1
        '
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Location = New System.Drawing.Point(66, 4)
        Me.TextBox1.Size = New System.Drawing.Size(320, 20)
        '
        'lblestado
        '
        Me.lblestado.Name = "lblestado"
        '
        'deldate
        '
        Me.deldate.Name = "deldate"
        Me.deldate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.deldate.Location = New System.Drawing.Point(56, 4)
        Me.deldate.Size = New System.Drawing.Size(120, 20)
        '
        'Label26
        '
        Me.Label26.Name = "Label26"
        Me.Label26.Location = New System.Drawing.Point(4, 7)
        Me.Label26.Size = New System.Drawing.Size(50, 17)
        Me.Label26.Text = "Desde"
        '
        'aldate
        '
        Me.aldate.Name = "aldate"
        Me.aldate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.aldate.Location = New System.Drawing.Point(242, 4)
        Me.aldate.Size = New System.Drawing.Size(120, 20)
        '
        'Label27
        '
        Me.Label27.Name = "Label27"
        Me.Label27.Location = New System.Drawing.Point(190, 7)
        Me.Label27.Size = New System.Drawing.Size(50, 17)
        Me.Label27.Text = "Hasta"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbsueldo, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtsueldo, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label17, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbperiodo, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label48, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtquincena, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label16, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtdeuda, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.chkdivide, 2, 2)
        Me.TableLayoutPanel2.SetColumnSpan(Me.chkdivide, 2)
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(6, 146)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(970, 84)
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.Label34)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.chkhorasextraf)
        Me.Panel1.Controls.Add(Me.nhorasextrasf)
        Me.Panel1.Controls.Add(Me.lbltothorasestrasf)
        Me.Panel1.Controls.Add(Me.chkhorasadic)
        Me.Panel1.Controls.Add(Me.nhorasextrasad)
        Me.Panel1.Controls.Add(Me.lbltothorasadic)
        Me.Panel1.Controls.Add(Me.chkhorasadicnoche)
        Me.Panel1.Controls.Add(Me.nhorasextrasadnoche)
        Me.Panel1.Controls.Add(Me.lbltothorasadicnoche)
        Me.Panel1.Controls.Add(Me.chkdiasadic)
        Me.Panel1.Controls.Add(Me.ndiasadic)
        Me.Panel1.Controls.Add(Me.lbltotdiasadic)
        Me.Panel1.Controls.Add(Me.chkdiasfer)
        Me.Panel1.Controls.Add(Me.ndiasferi)
        Me.Panel1.Controls.Add(Me.lbltotdiasfer)
        Me.Panel1.Controls.Add(Me.chkdiasbonoa)
        Me.Panel1.Controls.Add(Me.ndiasbonoA)
        Me.Panel1.Controls.Add(Me.lbltotdiasbonoa)
        Me.Panel1.Controls.Add(Me.chkhorasbonoa)
        Me.Panel1.Controls.Add(Me.nhorasbonoA)
        Me.Panel1.Controls.Add(Me.lbltothorasbonoa)
        Me.Panel1.Controls.Add(Me.chkdiasbonob)
        Me.Panel1.Controls.Add(Me.ndiasbonoB)
        Me.Panel1.Controls.Add(Me.lbltotdiasbonoB)
        Me.Panel1.Controls.Add(Me.chkcomisiones)
        Me.Panel1.Controls.Add(Me.txtcomisionesAll)
        Me.Panel1.Controls.Add(Me.chkbonificaciona)
        Me.Panel1.Controls.Add(Me.txtbonificacionA)
        Me.Panel1.Controls.Add(Me.chkbonificacionb)
        Me.Panel1.Controls.Add(Me.txtbonificacionB)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Size = New System.Drawing.Size(366, 320)
        '
        'lblperiodo
        '
        Me.lblperiodo.Name = "lblperiodo"
        Me.lblperiodo.Location = New System.Drawing.Point(442, 7)
        Me.lblperiodo.Size = New System.Drawing.Size(40, 17)
        '
        'tlDeuda
        '
        Me.tlDeuda.Name = "tlDeuda"
        Me.tlDeuda.Text = "Préstamo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'TabPage5
        '
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Controls.Add(Me.Panel3)
        Me.TabPage5.Controls.Add(Me.dbnomina)
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.Text = "Relación de Nómina"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.Controls.Add(Me.lblb1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblpb1, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblb2, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblpb2, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblb3, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblpb3, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblb4, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.lblpb4, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.lblb5, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.lblpb5, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.lblb6, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.lblpb6, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.lblb7, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.lblpb7, 1, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.lblb8, 0, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.lblpb8, 1, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.lblb9, 0, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.lblpb9, 1, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.lblb10, 0, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.lblpb10, 1, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.lblb11, 0, 10)
        Me.TableLayoutPanel3.Controls.Add(Me.lblpb11, 1, 10)
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.RowCount = 11
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(306, 378)
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(290, 190)
        '
        'Panel3
        '
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Controls.Add(Me.Label32)
        Me.Panel3.Controls.Add(Me.date1)
        Me.Panel3.Controls.Add(Me.Label33)
        Me.Panel3.Controls.Add(Me.date2)
        Me.Panel3.Controls.Add(Me.BTNBUSCAR)
        Me.Panel3.Controls.Add(Me.Btnprint)
        Me.Panel3.Controls.Add(Me.Btnexportar)
        Me.Panel3.Location = New System.Drawing.Point(6, 6)
        Me.Panel3.Size = New System.Drawing.Size(970, 32)
        '
        'Label31
        '
        Me.Label31.Name = "Label31"
        Me.Label31.Location = New System.Drawing.Point(12, 23)
        Me.Label31.Size = New System.Drawing.Size(56, 17)
        Me.Label31.Text = "Código"
        '
        'dbnomina
        '
        Me.dbnomina.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2})
        Me.dbnomina.AllowUserToAddRows = False
        Me.dbnomina.AllowUserToDeleteRows = False
        Me.dbnomina.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbnomina.Name = "dbnomina"
        Me.dbnomina.Location = New System.Drawing.Point(6, 42)
        Me.dbnomina.Size = New System.Drawing.Size(970, 330)
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Fecha"
        '
        'date2
        '
        Me.date2.Name = "date2"
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date2.Location = New System.Drawing.Point(372, 5)
        Me.date2.Size = New System.Drawing.Size(250, 20)
        '
        'date1
        '
        Me.date1.Name = "date1"
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date1.Location = New System.Drawing.Point(56, 5)
        Me.date1.Size = New System.Drawing.Size(250, 20)
        '
        'Label32
        '
        Me.Label32.Name = "Label32"
        Me.Label32.Location = New System.Drawing.Point(4, 8)
        Me.Label32.Size = New System.Drawing.Size(50, 17)
        Me.Label32.Text = "Desde"
        '
        'Label33
        '
        Me.Label33.Name = "Label33"
        Me.Label33.Location = New System.Drawing.Point(320, 8)
        Me.Label33.Size = New System.Drawing.Size(50, 17)
        Me.Label33.Text = "Hasta"
        '
        'Btnprint
        '
        Me.Btnprint.Name = "Btnprint"
        Me.Btnprint.Location = New System.Drawing.Point(742, 2)
        Me.Btnprint.Size = New System.Drawing.Size(100, 26)
        Me.Btnprint.Text = "Imprimir"
        '
        'Btnexportar
        '
        Me.Btnexportar.Name = "Btnexportar"
        Me.Btnexportar.Location = New System.Drawing.Point(848, 2)
        Me.Btnexportar.Size = New System.Drawing.Size(100, 26)
        Me.Btnexportar.Text = "Exportar"
        '
        'mc1
        '
        Me.mc1.Name = "mc1"
        Me.mc1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EliminarRegistroDeNominaToolStripMenuItem})
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.Controls.Add(Me.lbla1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp1, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla2, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp2, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla3, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp3, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla4, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp4, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla5, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp5, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla6, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp6, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla7, 0, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp7, 1, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla8, 0, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp8, 1, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla9, 0, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp9, 1, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla10, 0, 9)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp10, 1, 9)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla11, 0, 10)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp11, 1, 10)
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.RowCount = 11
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
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(6, 378)
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(290, 190)
        '
        'lblpb9
        '
        Me.lblpb9.Name = "lblpb9"
        Me.lblpb9.Size = New System.Drawing.Size(120, 17)
        '
        'lblpb8
        '
        Me.lblpb8.Name = "lblpb8"
        Me.lblpb8.Size = New System.Drawing.Size(120, 17)
        '
        'lblpb7
        '
        Me.lblpb7.Name = "lblpb7"
        Me.lblpb7.Size = New System.Drawing.Size(120, 17)
        '
        'lblpb6
        '
        Me.lblpb6.Name = "lblpb6"
        Me.lblpb6.Size = New System.Drawing.Size(120, 17)
        '
        'lblpb5
        '
        Me.lblpb5.Name = "lblpb5"
        Me.lblpb5.Size = New System.Drawing.Size(120, 17)
        '
        'lblpb4
        '
        Me.lblpb4.Name = "lblpb4"
        Me.lblpb4.Size = New System.Drawing.Size(120, 17)
        '
        'lblpb3
        '
        Me.lblpb3.Name = "lblpb3"
        Me.lblpb3.Size = New System.Drawing.Size(120, 17)
        '
        'lblpb2
        '
        Me.lblpb2.Name = "lblpb2"
        Me.lblpb2.Size = New System.Drawing.Size(120, 17)
        '
        'lblpb1
        '
        Me.lblpb1.Name = "lblpb1"
        Me.lblpb1.Size = New System.Drawing.Size(120, 17)
        '
        'lblp9
        '
        Me.lblp9.Name = "lblp9"
        Me.lblp9.Size = New System.Drawing.Size(120, 17)
        '
        'lblp8
        '
        Me.lblp8.Name = "lblp8"
        Me.lblp8.Size = New System.Drawing.Size(120, 17)
        '
        'lblp7
        '
        Me.lblp7.Name = "lblp7"
        Me.lblp7.Size = New System.Drawing.Size(120, 17)
        '
        'lblp6
        '
        Me.lblp6.Name = "lblp6"
        Me.lblp6.Size = New System.Drawing.Size(120, 17)
        '
        'lblp5
        '
        Me.lblp5.Name = "lblp5"
        Me.lblp5.Size = New System.Drawing.Size(120, 17)
        '
        'lblp4
        '
        Me.lblp4.Name = "lblp4"
        Me.lblp4.Size = New System.Drawing.Size(120, 17)
        '
        'lblp3
        '
        Me.lblp3.Name = "lblp3"
        Me.lblp3.Size = New System.Drawing.Size(120, 17)
        '
        'lblp2
        '
        Me.lblp2.Name = "lblp2"
        Me.lblp2.Size = New System.Drawing.Size(120, 17)
        '
        'lbla9
        '
        Me.lbla9.Name = "lbla9"
        Me.lbla9.Size = New System.Drawing.Size(150, 17)
        '
        'lbla8
        '
        Me.lbla8.Name = "lbla8"
        Me.lbla8.Size = New System.Drawing.Size(150, 17)
        '
        'lbla7
        '
        Me.lbla7.Name = "lbla7"
        Me.lbla7.Size = New System.Drawing.Size(150, 17)
        '
        'lbla6
        '
        Me.lbla6.Name = "lbla6"
        Me.lbla6.Size = New System.Drawing.Size(150, 17)
        '
        'lbla5
        '
        Me.lbla5.Name = "lbla5"
        Me.lbla5.Size = New System.Drawing.Size(150, 17)
        '
        'lbla4
        '
        Me.lbla4.Name = "lbla4"
        Me.lbla4.Size = New System.Drawing.Size(150, 17)
        '
        'lbla3
        '
        Me.lbla3.Name = "lbla3"
        Me.lbla3.Size = New System.Drawing.Size(150, 17)
        '
        'lbla2
        '
        Me.lbla2.Name = "lbla2"
        Me.lbla2.Size = New System.Drawing.Size(150, 17)
        '
        'lbla1
        '
        Me.lbla1.Name = "lbla1"
        Me.lbla1.Size = New System.Drawing.Size(150, 17)
        '
        'lblb1
        '
        Me.lblb1.Name = "lblb1"
        Me.lblb1.Size = New System.Drawing.Size(150, 17)
        '
        'lblb2
        '
        Me.lblb2.Name = "lblb2"
        Me.lblb2.Size = New System.Drawing.Size(150, 17)
        '
        'lblb3
        '
        Me.lblb3.Name = "lblb3"
        Me.lblb3.Size = New System.Drawing.Size(150, 17)
        '
        'lblb4
        '
        Me.lblb4.Name = "lblb4"
        Me.lblb4.Size = New System.Drawing.Size(150, 17)
        '
        'lblb5
        '
        Me.lblb5.Name = "lblb5"
        Me.lblb5.Size = New System.Drawing.Size(150, 17)
        '
        'lblb6
        '
        Me.lblb6.Name = "lblb6"
        Me.lblb6.Size = New System.Drawing.Size(150, 17)
        '
        'lblb7
        '
        Me.lblb7.Name = "lblb7"
        Me.lblb7.Size = New System.Drawing.Size(150, 17)
        '
        'lblb8
        '
        Me.lblb8.Name = "lblb8"
        Me.lblb8.Size = New System.Drawing.Size(150, 17)
        '
        'lblb9
        '
        Me.lblb9.Name = "lblb9"
        Me.lblb9.Size = New System.Drawing.Size(150, 17)
        '
        'lblp1
        '
        Me.lblp1.Name = "lblp1"
        Me.lblp1.Size = New System.Drawing.Size(120, 17)
        '
        'TXTFECHAVACACION
        '
        Me.TXTFECHAVACACION.Name = "TXTFECHAVACACION"
        Me.TXTFECHAVACACION.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.TXTFECHAVACACION.Size = New System.Drawing.Size(120, 20)
        '
        'BTNBUSCAR
        '
        Me.BTNBUSCAR.Name = "BTNBUSCAR"
        Me.BTNBUSCAR.Location = New System.Drawing.Point(636, 2)
        Me.BTNBUSCAR.Size = New System.Drawing.Size(100, 26)
        Me.BTNBUSCAR.Text = "Buscar"
        '
        'lbltotdiasadic
        '
        Me.lbltotdiasadic.Name = "lbltotdiasadic"
        Me.lbltotdiasadic.Text = "0"
        Me.lbltotdiasadic.Location = New System.Drawing.Point(262, 101)
        Me.lbltotdiasadic.Size = New System.Drawing.Size(100, 17)
        '
        'ndiasadic
        '
        Me.ndiasadic.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.ndiasadic.Name = "ndiasadic"
        Me.ndiasadic.Location = New System.Drawing.Point(188, 98)
        Me.ndiasadic.Size = New System.Drawing.Size(70, 20)
        '
        'chkdiasadic
        '
        Me.chkdiasadic.Name = "chkdiasadic"
        Me.chkdiasadic.Location = New System.Drawing.Point(4, 98)
        Me.chkdiasadic.Size = New System.Drawing.Size(182, 20)
        Me.chkdiasadic.Text = "Días Adicionales"
        '
        'Label48
        '
        Me.Label48.Name = "Label48"
        Me.Label48.Text = "Pago por Periodo"
        Me.Label48.Size = New System.Drawing.Size(130, 17)
        Me.Label48.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'cmcal1
        '
        Me.cmcal1.Name = "cmcal1"
        Me.cmcal1.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal1.Location = New System.Drawing.Point(462, 40)
        Me.cmcal1.Size = New System.Drawing.Size(130, 21)
        '
        'cmcal8
        '
        Me.cmcal8.Name = "cmcal8"
        Me.cmcal8.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal8.Location = New System.Drawing.Point(462, 215)
        Me.cmcal8.Size = New System.Drawing.Size(130, 21)
        '
        'cmcal7
        '
        Me.cmcal7.Name = "cmcal7"
        Me.cmcal7.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal7.Location = New System.Drawing.Point(462, 190)
        Me.cmcal7.Size = New System.Drawing.Size(130, 21)
        '
        'cmcal6
        '
        Me.cmcal6.Name = "cmcal6"
        Me.cmcal6.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal6.Location = New System.Drawing.Point(462, 165)
        Me.cmcal6.Size = New System.Drawing.Size(130, 21)
        '
        'cmcal5
        '
        Me.cmcal5.Name = "cmcal5"
        Me.cmcal5.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal5.Location = New System.Drawing.Point(462, 140)
        Me.cmcal5.Size = New System.Drawing.Size(130, 21)
        '
        'cmcal4
        '
        Me.cmcal4.Name = "cmcal4"
        Me.cmcal4.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal4.Location = New System.Drawing.Point(462, 115)
        Me.cmcal4.Size = New System.Drawing.Size(130, 21)
        '
        'cmcal3
        '
        Me.cmcal3.Name = "cmcal3"
        Me.cmcal3.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal3.Location = New System.Drawing.Point(462, 90)
        Me.cmcal3.Size = New System.Drawing.Size(130, 21)
        '
        'cmcal2
        '
        Me.cmcal2.Name = "cmcal2"
        Me.cmcal2.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal2.Location = New System.Drawing.Point(462, 65)
        Me.cmcal2.Size = New System.Drawing.Size(130, 21)
        '
        'Label54
        '
        Me.Label54.Name = "Label54"
        Me.Label54.Location = New System.Drawing.Point(462, 20)
        Me.Label54.Size = New System.Drawing.Size(130, 17)
        Me.Label54.Text = "Cálculo"
        '
        'txtdeuda
        '
        Me.txtdeuda.Name = "txtdeuda"
        Me.txtdeuda.Text = "0"
        Me.txtdeuda.Size = New System.Drawing.Size(160, 20)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "Ayuda"
        '
        'pnlrecibo
        '
        Me.pnlrecibo.Name = "pnlrecibo"
        Me.pnlrecibo.Controls.Add(Me.Panel1)
        Me.pnlrecibo.Controls.Add(Me.Panel6)
        Me.pnlrecibo.Location = New System.Drawing.Point(6, 62)
        Me.pnlrecibo.Size = New System.Drawing.Size(740, 320)
        '
        'chkbonificaciona
        '
        Me.chkbonificaciona.Name = "chkbonificaciona"
        Me.chkbonificaciona.Location = New System.Drawing.Point(4, 242)
        Me.chkbonificaciona.Size = New System.Drawing.Size(182, 20)
        Me.chkbonificaciona.Text = "Bonificación A"
        '
        'txtbonificacionA
        '
        Me.txtbonificacionA.Name = "txtbonificacionA"
        Me.txtbonificacionA.Text = "0"
        Me.txtbonificacionA.Location = New System.Drawing.Point(262, 242)
        Me.txtbonificacionA.Size = New System.Drawing.Size(100, 20)
        '
        'txtbonificacionB
        '
        Me.txtbonificacionB.Name = "txtbonificacionB"
        Me.txtbonificacionB.Text = "0"
        Me.txtbonificacionB.Location = New System.Drawing.Point(262, 266)
        Me.txtbonificacionB.Size = New System.Drawing.Size(100, 20)
        '
        'chkbonificacionb
        '
        Me.chkbonificacionb.Name = "chkbonificacionb"
        Me.chkbonificacionb.Location = New System.Drawing.Point(4, 266)
        Me.chkbonificacionb.Size = New System.Drawing.Size(182, 20)
        Me.chkbonificacionb.Text = "Bonificación B"
        '
        'chkprv8
        '
        Me.chkprv8.Name = "chkprv8"
        Me.chkprv8.Location = New System.Drawing.Point(4, 266)
        Me.chkprv8.Size = New System.Drawing.Size(182, 20)
        Me.chkprv8.Text = "Concepto 8"
        '
        'lblnv6
        '
        Me.lblnv6.Name = "lblnv6"
        Me.lblnv6.Text = "0"
        Me.lblnv6.Location = New System.Drawing.Point(188, 221)
        Me.lblnv6.Size = New System.Drawing.Size(70, 17)
        '
        'lblnv8
        '
        Me.lblnv8.Name = "lblnv8"
        Me.lblnv8.Text = "0"
        Me.lblnv8.Location = New System.Drawing.Point(188, 269)
        Me.lblnv8.Size = New System.Drawing.Size(70, 17)
        '
        'lblnv7
        '
        Me.lblnv7.Name = "lblnv7"
        Me.lblnv7.Text = "0"
        Me.lblnv7.Location = New System.Drawing.Point(188, 245)
        Me.lblnv7.Size = New System.Drawing.Size(70, 17)
        '
        'chkprv6
        '
        Me.chkprv6.Name = "chkprv6"
        Me.chkprv6.Location = New System.Drawing.Point(4, 218)
        Me.chkprv6.Size = New System.Drawing.Size(182, 20)
        Me.chkprv6.Text = "Concepto 6"
        '
        'chkprv7
        '
        Me.chkprv7.Name = "chkprv7"
        Me.chkprv7.Location = New System.Drawing.Point(4, 242)
        Me.chkprv7.Size = New System.Drawing.Size(182, 20)
        Me.chkprv7.Text = "Concepto 7"
        '
        'chkprv9
        '
        Me.chkprv9.Name = "chkprv9"
        Me.chkprv9.Location = New System.Drawing.Point(488, 48)
        Me.chkprv9.Size = New System.Drawing.Size(80, 20)
        Me.chkprv9.Text = "ISLR"
        '
        'txtislr
        '
        Me.txtislr.Name = "txtislr"
        Me.txtislr.Text = "0"
        Me.txtislr.Location = New System.Drawing.Point(570, 48)
        Me.txtislr.Size = New System.Drawing.Size(70, 20)
        '
        'Panel6
        '
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Controls.Add(Me.Label59)
        Me.Panel6.Controls.Add(Me.Label51)
        Me.Panel6.Controls.Add(Me.Label60)
        Me.Panel6.Controls.Add(Me.chkdescdeuda)
        Me.Panel6.Controls.Add(Me.txtdescuentadeuda)
        Me.Panel6.Controls.Add(Me.chkdiasfalta)
        Me.Panel6.Controls.Add(Me.ndiasfaltados)
        Me.Panel6.Controls.Add(Me.lbltotdiasfalta)
        Me.Panel6.Controls.Add(Me.chkhorasfalta)
        Me.Panel6.Controls.Add(Me.nhorasfaltadas)
        Me.Panel6.Controls.Add(Me.lbltothorasfalta)
        Me.Panel6.Controls.Add(Me.lblvalor1)
        Me.Panel6.Controls.Add(Me.lblnv1)
        Me.Panel6.Controls.Add(Me.lbltotvalor1)
        Me.Panel6.Controls.Add(Me.lblvalor2)
        Me.Panel6.Controls.Add(Me.lblnv2)
        Me.Panel6.Controls.Add(Me.lbltotvalor2)
        Me.Panel6.Controls.Add(Me.lblvalor3)
        Me.Panel6.Controls.Add(Me.lblnv3)
        Me.Panel6.Controls.Add(Me.lbltotvalor3)
        Me.Panel6.Controls.Add(Me.lblvalor4)
        Me.Panel6.Controls.Add(Me.lblnv4)
        Me.Panel6.Controls.Add(Me.lbltotvalor4)
        Me.Panel6.Controls.Add(Me.lblvalor5)
        Me.Panel6.Controls.Add(Me.lblnv5)
        Me.Panel6.Controls.Add(Me.lbltotvalor5)
        Me.Panel6.Controls.Add(Me.chkprv6)
        Me.Panel6.Controls.Add(Me.lblnv6)
        Me.Panel6.Controls.Add(Me.lbltotvalor6)
        Me.Panel6.Controls.Add(Me.chkprv7)
        Me.Panel6.Controls.Add(Me.lblnv7)
        Me.Panel6.Controls.Add(Me.lbltotvalor7)
        Me.Panel6.Controls.Add(Me.chkprv8)
        Me.Panel6.Controls.Add(Me.lblnv8)
        Me.Panel6.Controls.Add(Me.lbltotvalor8)
        Me.Panel6.Controls.Add(Me.lblvalor9)
        Me.Panel6.Controls.Add(Me.lblnv9)
        Me.Panel6.Controls.Add(Me.lbltotvalor9)
        Me.Panel6.Location = New System.Drawing.Point(370, 0)
        Me.Panel6.Size = New System.Drawing.Size(370, 320)
        '
        'lblpb10
        '
        Me.lblpb10.Name = "lblpb10"
        Me.lblpb10.Size = New System.Drawing.Size(120, 17)
        '
        'lblb10
        '
        Me.lblb10.Name = "lblb10"
        Me.lblb10.Size = New System.Drawing.Size(150, 17)
        '
        'lblp10
        '
        Me.lblp10.Name = "lblp10"
        Me.lblp10.Size = New System.Drawing.Size(120, 17)
        '
        'lbla10
        '
        Me.lbla10.Name = "lbla10"
        Me.lbla10.Size = New System.Drawing.Size(150, 17)
        '
        'lblpb11
        '
        Me.lblpb11.Name = "lblpb11"
        Me.lblpb11.Size = New System.Drawing.Size(120, 17)
        '
        'lblb11
        '
        Me.lblb11.Name = "lblb11"
        Me.lblb11.Size = New System.Drawing.Size(150, 17)
        '
        'lblp11
        '
        Me.lblp11.Name = "lblp11"
        Me.lblp11.Size = New System.Drawing.Size(120, 17)
        '
        'lbla11
        '
        Me.lbla11.Name = "lbla11"
        Me.lbla11.Size = New System.Drawing.Size(150, 17)
        '
        'Label59
        '
        Me.Label59.Name = "Label59"
        Me.Label59.Location = New System.Drawing.Point(4, 4)
        Me.Label59.Size = New System.Drawing.Size(182, 17)
        Me.Label59.Text = "Deducciones"
        '
        'tlabonar
        '
        Me.tlabonar.Name = "tlabonar"
        Me.tlabonar.Text = "Abonar a Deuda"
        '
        'Label51
        '
        Me.Label51.Name = "Label51"
        Me.Label51.Location = New System.Drawing.Point(188, 4)
        Me.Label51.Size = New System.Drawing.Size(70, 17)
        Me.Label51.Text = "Cant. / %"
        '
        'EliminarRegistroDeNominaToolStripMenuItem
        '
        Me.EliminarRegistroDeNominaToolStripMenuItem.Name = "EliminarRegistroDeNominaToolStripMenuItem"
        Me.EliminarRegistroDeNominaToolStripMenuItem.Text = "Eliminar Registro de Nómina"
        '
        'Label60
        '
        Me.Label60.Name = "Label60"
        Me.Label60.Location = New System.Drawing.Point(262, 4)
        Me.Label60.Size = New System.Drawing.Size(100, 17)
        Me.Label60.Text = "Monto"
        '
        'TabControl2
        '
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Controls.Add(Me.TabPage9)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'TabPage8
        '
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Controls.Add(Me.gp2)
        Me.TabPage8.AutoScroll = True
        Me.TabPage8.Text = "Conceptos y Recargos"
        '
        'TabPage9
        '
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Controls.Add(Me.gpsueldo)
        Me.TabPage9.Controls.Add(Me.tlg1)
        Me.TabPage9.AutoScroll = True
        Me.TabPage9.Text = "Sueldos"
        '
        'gpsueldo
        '
        Me.gpsueldo.Name = "gpsueldo"
        Me.gpsueldo.Controls.Add(Me.Label31)
        Me.gpsueldo.Controls.Add(Me.lblidsueldos)
        Me.gpsueldo.Controls.Add(Me.Label61)
        Me.gpsueldo.Controls.Add(Me.txtdetallesueldo)
        Me.gpsueldo.Controls.Add(Me.label12)
        Me.gpsueldo.Controls.Add(Me.txtsueldobase)
        Me.gpsueldo.Controls.Add(Me.Label53)
        Me.gpsueldo.Controls.Add(Me.ndiasxsemana)
        Me.gpsueldo.Controls.Add(Me.Label62)
        Me.gpsueldo.Controls.Add(Me.nhorasxdia)
        Me.gpsueldo.Controls.Add(Me.Label64)
        Me.gpsueldo.Controls.Add(Me.txbono1)
        Me.gpsueldo.Controls.Add(Me.Label63)
        Me.gpsueldo.Controls.Add(Me.txbono2i)
        Me.gpsueldo.Controls.Add(Me.Label18)
        Me.gpsueldo.Controls.Add(Me.lblcostopordia)
        Me.gpsueldo.Controls.Add(Me.Label67)
        Me.gpsueldo.Controls.Add(Me.lblhorasporsemana)
        Me.gpsueldo.Controls.Add(Me.Label66)
        Me.gpsueldo.Controls.Add(Me.lblcostoporhora)
        Me.gpsueldo.Location = New System.Drawing.Point(6, 6)
        Me.gpsueldo.Size = New System.Drawing.Size(960, 104)
        Me.gpsueldo.Text = "Perfil de Sueldo"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator11, Me.tlmodifperfil, Me.ToolStripSeparator2, Me.cmdsavelo, Me.cmdcancelo, Me.ToolStripSeparator7, Me.tlnew, Me.tledit, Me.tlkill, Me.ToolStripSeparator6, Me.ToolStripLabel1, Me.lbltotalsueldosre})
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'tlmodifperfil
        '
        Me.tlmodifperfil.Name = "tlmodifperfil"
        Me.tlmodifperfil.Text = "Modificar Perfil"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'cmdsavelo
        '
        Me.cmdsavelo.Name = "cmdsavelo"
        Me.cmdsavelo.Enabled = False
        Me.cmdsavelo.Text = "Guardar Perfil"
        '
        'cmdcancelo
        '
        Me.cmdcancelo.Name = "cmdcancelo"
        Me.cmdcancelo.Enabled = False
        Me.cmdcancelo.Text = "Cancelar"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'txtdetallesueldo
        '
        Me.txtdetallesueldo.Name = "txtdetallesueldo"
        Me.txtdetallesueldo.Location = New System.Drawing.Point(218, 20)
        Me.txtdetallesueldo.Size = New System.Drawing.Size(260, 20)
        '
        'Label61
        '
        Me.Label61.Name = "Label61"
        Me.Label61.Location = New System.Drawing.Point(130, 23)
        Me.Label61.Size = New System.Drawing.Size(86, 17)
        Me.Label61.Text = "Descripción"
        '
        'label12
        '
        Me.label12.Name = "label12"
        Me.label12.Location = New System.Drawing.Point(496, 23)
        Me.label12.Size = New System.Drawing.Size(130, 17)
        Me.label12.Text = "Total Sueldo Base"
        '
        'Label53
        '
        Me.Label53.Name = "Label53"
        Me.Label53.Location = New System.Drawing.Point(12, 51)
        Me.Label53.Size = New System.Drawing.Size(100, 17)
        Me.Label53.Text = "Días x Semana"
        '
        'Label62
        '
        Me.Label62.Name = "Label62"
        Me.Label62.Location = New System.Drawing.Point(190, 51)
        Me.Label62.Size = New System.Drawing.Size(86, 17)
        Me.Label62.Text = "Horas x Día"
        '
        'nhorasxdia
        '
        Me.nhorasxdia.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nhorasxdia.Name = "nhorasxdia"
        Me.nhorasxdia.Location = New System.Drawing.Point(278, 48)
        Me.nhorasxdia.Size = New System.Drawing.Size(60, 20)
        '
        'lblcostopordia
        '
        Me.lblcostopordia.Name = "lblcostopordia"
        Me.lblcostopordia.Text = "0"
        Me.lblcostopordia.Location = New System.Drawing.Point(114, 79)
        Me.lblcostopordia.Size = New System.Drawing.Size(100, 17)
        '
        'Label18
        '
        Me.Label18.Name = "Label18"
        Me.Label18.Location = New System.Drawing.Point(12, 79)
        Me.Label18.Size = New System.Drawing.Size(100, 17)
        Me.Label18.Text = "Costo x Día"
        '
        'Label64
        '
        Me.Label64.Name = "Label64"
        Me.Label64.Location = New System.Drawing.Point(356, 51)
        Me.Label64.Size = New System.Drawing.Size(100, 17)
        Me.Label64.Text = "Bono Diario A"
        '
        'txbono2i
        '
        Me.txbono2i.Name = "txbono2i"
        Me.txbono2i.Text = "0"
        Me.txbono2i.Location = New System.Drawing.Point(678, 48)
        Me.txbono2i.Size = New System.Drawing.Size(100, 20)
        '
        'Label63
        '
        Me.Label63.Name = "Label63"
        Me.Label63.Location = New System.Drawing.Point(576, 51)
        Me.Label63.Size = New System.Drawing.Size(100, 17)
        Me.Label63.Text = "Bono Diario B"
        '
        'txbono1
        '
        Me.txbono1.Name = "txbono1"
        Me.txbono1.Text = "0"
        Me.txbono1.Location = New System.Drawing.Point(458, 48)
        Me.txbono1.Size = New System.Drawing.Size(100, 20)
        '
        'lblhorasporsemana
        '
        Me.lblhorasporsemana.Name = "lblhorasporsemana"
        Me.lblhorasporsemana.Text = "0"
        Me.lblhorasporsemana.Location = New System.Drawing.Point(344, 79)
        Me.lblhorasporsemana.Size = New System.Drawing.Size(60, 17)
        '
        'Label67
        '
        Me.Label67.Name = "Label67"
        Me.Label67.Location = New System.Drawing.Point(232, 79)
        Me.Label67.Size = New System.Drawing.Size(110, 17)
        Me.Label67.Text = "Horas x Semana"
        '
        'lblcostoporhora
        '
        Me.lblcostoporhora.Name = "lblcostoporhora"
        Me.lblcostoporhora.Text = "0"
        Me.lblcostoporhora.Location = New System.Drawing.Point(522, 79)
        Me.lblcostoporhora.Size = New System.Drawing.Size(100, 17)
        '
        'Label66
        '
        Me.Label66.Name = "Label66"
        Me.Label66.Location = New System.Drawing.Point(420, 79)
        Me.Label66.Size = New System.Drawing.Size(100, 17)
        Me.Label66.Text = "Costo x Hora"
        '
        'tlnew
        '
        Me.tlnew.Name = "tlnew"
        Me.tlnew.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SueldoToolStripMenuItem})
        Me.tlnew.Text = "Nuevo"
        '
        'SueldoToolStripMenuItem
        '
        Me.SueldoToolStripMenuItem.Name = "SueldoToolStripMenuItem"
        Me.SueldoToolStripMenuItem.Text = "Sueldo"
        '
        'tlkill
        '
        Me.tlkill.Name = "tlkill"
        Me.tlkill.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EliminarSueldoToolStripMenuItem})
        Me.tlkill.Text = "Eliminar"
        '
        'EliminarSueldoToolStripMenuItem
        '
        Me.EliminarSueldoToolStripMenuItem.Name = "EliminarSueldoToolStripMenuItem"
        Me.EliminarSueldoToolStripMenuItem.Text = "Eliminar Sueldo"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Registros:"
        '
        'lbltotalsueldosre
        '
        Me.lbltotalsueldosre.Name = "lbltotalsueldosre"
        '
        'tlg1
        '
        Me.tlg1.Name = "tlg1"
        Me.tlg1.Controls.Add(Me.dbsueldoslist, 0, 0)
        Me.tlg1.Controls.Add(Me.btnadd, 0, 1)
        Me.tlg1.ColumnCount = 1
        Me.tlg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlg1.RowCount = 2
        Me.tlg1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlg1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlg1.Location = New System.Drawing.Point(6, 116)
        Me.tlg1.Size = New System.Drawing.Size(960, 420)
        '
        'dbsueldoslist
        '
        Me.dbsueldoslist.AllowUserToAddRows = False
        Me.dbsueldoslist.AllowUserToDeleteRows = False
        Me.dbsueldoslist.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbsueldoslist.Name = "dbsueldoslist"
        Me.dbsueldoslist.Size = New System.Drawing.Size(950, 380)
        '
        'btnadd
        '
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(150, 26)
        Me.btnadd.Text = "Añadir"
        '
        'lblidsueldos
        '
        Me.lblidsueldos.Name = "lblidsueldos"
        Me.lblidsueldos.Text = "0"
        Me.lblidsueldos.Location = New System.Drawing.Point(70, 23)
        Me.lblidsueldos.Size = New System.Drawing.Size(50, 17)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'tledit
        '
        Me.tledit.Name = "tledit"
        Me.tledit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.tledit.Text = "Modificar"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Modificar Sueldo"
        '
        'TabC3
        '
        Me.TabC3.Name = "TabC3"
        Me.TabC3.Controls.Add(Me.TabPage10)
        Me.TabC3.Controls.Add(Me.TabPage11)
        Me.TabC3.Controls.Add(Me.TabPage12)
        Me.TabC3.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'TabPage10
        '
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage10.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage10.Controls.Add(Me.GroupBox1)
        Me.TabPage10.AutoScroll = True
        Me.TabPage10.Text = "Datos del Empleado"
        '
        'TabPage11
        '
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Controls.Add(Me.Label86)
        Me.TabPage11.Controls.Add(Me.PnlHead)
        Me.TabPage11.Controls.Add(Me.pnlrecibo)
        Me.TabPage11.Controls.Add(Me.tlrecibosmain)
        Me.TabPage11.Controls.Add(Me.Panel5)
        Me.TabPage11.AutoScroll = True
        Me.TabPage11.Text = "Recibo de Pago"
        '
        'TabPage12
        '
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPage12.Controls.Add(Me.dbhis)
        Me.TabPage12.AutoScroll = True
        Me.TabPage12.Text = "Historial de Pagos"
        '
        'txtacumulamonth
        '
        Me.txtacumulamonth.Name = "txtacumulamonth"
        Me.txtacumulamonth.Text = "0"
        Me.txtacumulamonth.Size = New System.Drawing.Size(120, 20)
        '
        'Label52
        '
        Me.Label52.Name = "Label52"
        Me.Label52.Text = "Total Pago acumulado en Mes"
        Me.Label52.Size = New System.Drawing.Size(210, 17)
        Me.Label52.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'Label28
        '
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "Días Faltados"
        Me.Label28.Size = New System.Drawing.Size(150, 17)
        Me.Label28.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'txtfechapresta
        '
        Me.txtfechapresta.Name = "txtfechapresta"
        Me.txtfechapresta.Size = New System.Drawing.Size(120, 20)
        '
        'Label19
        '
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Fecha Prestaciones"
        Me.Label19.Size = New System.Drawing.Size(150, 17)
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'TXTPERIODITO
        '
        Me.TXTPERIODITO.Name = "TXTPERIODITO"
        Me.TXTPERIODITO.Text = "0"
        Me.TXTPERIODITO.Size = New System.Drawing.Size(60, 20)
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Periodo Nº"
        Me.Label11.Size = New System.Drawing.Size(210, 17)
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'Label47
        '
        Me.Label47.Name = "Label47"
        Me.Label47.Text = "Fin del Último Periodo"
        Me.Label47.Size = New System.Drawing.Size(150, 17)
        Me.Label47.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'txtdiasfaltados
        '
        Me.txtdiasfaltados.Name = "txtdiasfaltados"
        Me.txtdiasfaltados.Text = "0"
        Me.txtdiasfaltados.Size = New System.Drawing.Size(60, 20)
        '
        'txtperiodoAntes
        '
        Me.txtperiodoAntes.Name = "txtperiodoAntes"
        Me.txtperiodoAntes.Size = New System.Drawing.Size(250, 20)
        '
        'Label46
        '
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "Último Periodo Pagado"
        Me.Label46.Size = New System.Drawing.Size(150, 17)
        Me.Label46.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'txtFechaPeriA
        '
        Me.txtFechaPeriA.Name = "txtFechaPeriA"
        Me.txtFechaPeriA.Size = New System.Drawing.Size(120, 20)
        '
        'txtFechaUltpago
        '
        Me.txtFechaUltpago.Name = "txtFechaUltpago"
        Me.txtFechaUltpago.Size = New System.Drawing.Size(120, 20)
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Fecha Último Pago"
        Me.Label9.Size = New System.Drawing.Size(150, 17)
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'txtultimopagoS
        '
        Me.txtultimopagoS.Name = "txtultimopagoS"
        Me.txtultimopagoS.Text = "0"
        Me.txtultimopagoS.Size = New System.Drawing.Size(120, 20)
        '
        'Label15
        '
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Último Pago por"
        Me.Label15.Size = New System.Drawing.Size(210, 17)
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'txtHorasDescon
        '
        Me.txtHorasDescon.Name = "txtHorasDescon"
        Me.txtHorasDescon.Text = "0"
        Me.txtHorasDescon.Size = New System.Drawing.Size(60, 20)
        '
        'Label20
        '
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Horas Faltadas"
        Me.Label20.Size = New System.Drawing.Size(210, 17)
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'Label13
        '
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Sueldo Mensual"
        Me.Label13.Size = New System.Drawing.Size(130, 17)
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 17)
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Teléfono"
        Me.Label4.Size = New System.Drawing.Size(130, 17)
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Correo"
        Me.Label5.Size = New System.Drawing.Size(130, 17)
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Dirección"
        Me.Label3.Size = New System.Drawing.Size(130, 17)
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Nombre"
        Me.Label1.Size = New System.Drawing.Size(130, 17)
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Observaciones"
        Me.Label8.Size = New System.Drawing.Size(130, 17)
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Fecha de Vacaciones"
        Me.Label7.Size = New System.Drawing.Size(130, 17)
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Perfil de Sueldo"
        Me.Label10.Size = New System.Drawing.Size(130, 17)
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Fecha de Ingreso"
        Me.Label6.Size = New System.Drawing.Size(130, 17)
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'Label16
        '
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(130, 17)
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'GroupBox1
        '
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Controls.Add(Me.chkprv1)
        Me.GroupBox1.Controls.Add(Me.chkprv2)
        Me.GroupBox1.Controls.Add(Me.chkprv3)
        Me.GroupBox1.Controls.Add(Me.chkprv4)
        Me.GroupBox1.Controls.Add(Me.chkprv5)
        Me.GroupBox1.Controls.Add(Me.chkprv9)
        Me.GroupBox1.Controls.Add(Me.txtislr)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 240)
        Me.GroupBox1.Size = New System.Drawing.Size(970, 80)
        Me.GroupBox1.Text = "Deducciones que Aplican"
        '
        'Label14
        '
        Me.Label14.Name = "Label14"
        Me.Label14.Location = New System.Drawing.Point(644, 51)
        Me.Label14.Size = New System.Drawing.Size(30, 17)
        Me.Label14.Text = "%"
        '
        'tlrecibosmain
        '
        Me.tlrecibosmain.Name = "tlrecibosmain"
        Me.tlrecibosmain.Controls.Add(Me.Label37, 0, 0)
        Me.tlrecibosmain.Controls.Add(Me.lblsueldobas, 1, 0)
        Me.tlrecibosmain.Controls.Add(Me.Label38, 0, 1)
        Me.tlrecibosmain.Controls.Add(Me.lbltotalcargosr, 1, 1)
        Me.tlrecibosmain.Controls.Add(Me.Label36, 0, 2)
        Me.tlrecibosmain.Controls.Add(Me.lbltotaldeducr, 1, 2)
        Me.tlrecibosmain.Controls.Add(Me.Label35, 0, 3)
        Me.tlrecibosmain.Controls.Add(Me.lblapagar, 1, 3)
        Me.tlrecibosmain.ColumnCount = 2
        Me.tlrecibosmain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlrecibosmain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlrecibosmain.RowCount = 4
        Me.tlrecibosmain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlrecibosmain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlrecibosmain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlrecibosmain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlrecibosmain.Location = New System.Drawing.Point(752, 62)
        Me.tlrecibosmain.Size = New System.Drawing.Size(232, 72)
        '
        'PnlHead
        '
        Me.PnlHead.Name = "PnlHead"
        Me.PnlHead.Controls.Add(Me.Label26)
        Me.PnlHead.Controls.Add(Me.deldate)
        Me.PnlHead.Controls.Add(Me.Label27)
        Me.PnlHead.Controls.Add(Me.aldate)
        Me.PnlHead.Controls.Add(Me.Label21)
        Me.PnlHead.Controls.Add(Me.lblperiodo)
        Me.PnlHead.Controls.Add(Me.Label39)
        Me.PnlHead.Controls.Add(Me.lblnroRecibo)
        Me.PnlHead.Location = New System.Drawing.Point(6, 30)
        Me.PnlHead.Size = New System.Drawing.Size(970, 28)
        '
        'Label29
        '
        Me.Label29.Name = "Label29"
        Me.Label29.Location = New System.Drawing.Point(4, 4)
        Me.Label29.Size = New System.Drawing.Size(182, 17)
        Me.Label29.Text = "Asignaciones"
        '
        'Label34
        '
        Me.Label34.Name = "Label34"
        Me.Label34.Location = New System.Drawing.Point(188, 4)
        Me.Label34.Size = New System.Drawing.Size(70, 17)
        Me.Label34.Text = "Cantidad"
        '
        'Label30
        '
        Me.Label30.Name = "Label30"
        Me.Label30.Location = New System.Drawing.Point(262, 4)
        Me.Label30.Size = New System.Drawing.Size(100, 17)
        Me.Label30.Text = "Monto"
        '
        'lblvalor1
        '
        Me.lblvalor1.Name = "lblvalor1"
        Me.lblvalor1.Location = New System.Drawing.Point(4, 101)
        Me.lblvalor1.Size = New System.Drawing.Size(182, 17)
        '
        'lblvalor9
        '
        Me.lblvalor9.Name = "lblvalor9"
        Me.lblvalor9.Location = New System.Drawing.Point(4, 293)
        Me.lblvalor9.Size = New System.Drawing.Size(182, 17)
        '
        'lblnv9
        '
        Me.lblnv9.Name = "lblnv9"
        Me.lblnv9.Text = "0"
        Me.lblnv9.Location = New System.Drawing.Point(188, 293)
        Me.lblnv9.Size = New System.Drawing.Size(70, 17)
        '
        'lblvalor5
        '
        Me.lblvalor5.Name = "lblvalor5"
        Me.lblvalor5.Location = New System.Drawing.Point(4, 197)
        Me.lblvalor5.Size = New System.Drawing.Size(182, 17)
        '
        'lblvalor4
        '
        Me.lblvalor4.Name = "lblvalor4"
        Me.lblvalor4.Location = New System.Drawing.Point(4, 173)
        Me.lblvalor4.Size = New System.Drawing.Size(182, 17)
        '
        'lblvalor3
        '
        Me.lblvalor3.Name = "lblvalor3"
        Me.lblvalor3.Location = New System.Drawing.Point(4, 149)
        Me.lblvalor3.Size = New System.Drawing.Size(182, 17)
        '
        'lblvalor2
        '
        Me.lblvalor2.Name = "lblvalor2"
        Me.lblvalor2.Location = New System.Drawing.Point(4, 125)
        Me.lblvalor2.Size = New System.Drawing.Size(182, 17)
        '
        'Label37
        '
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(136, 17)
        Me.Label37.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'lblsueldobas
        '
        Me.lblsueldobas.Name = "lblsueldobas"
        Me.lblsueldobas.Text = "0"
        Me.lblsueldobas.Size = New System.Drawing.Size(84, 17)
        Me.lblsueldobas.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'lbltotaldeducr
        '
        Me.lbltotaldeducr.Name = "lbltotaldeducr"
        Me.lbltotaldeducr.Text = "0"
        Me.lbltotaldeducr.Size = New System.Drawing.Size(84, 17)
        Me.lbltotaldeducr.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'Label36
        '
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(136, 17)
        Me.Label36.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'lbltotalcargosr
        '
        Me.lbltotalcargosr.Name = "lbltotalcargosr"
        Me.lbltotalcargosr.Text = "0"
        Me.lbltotalcargosr.Size = New System.Drawing.Size(84, 17)
        Me.lbltotalcargosr.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'Label38
        '
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(136, 17)
        Me.Label38.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'Label35
        '
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(136, 17)
        Me.Label35.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtFechaUltpago, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label15, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtultimopagoS, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label46, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.txtperiodoAntes, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label11, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.TXTPERIODITO, 3, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label47, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.txtFechaPeriA, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label52, 2, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.txtacumulamonth, 3, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label28, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.txtdiasfaltados, 1, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label20, 2, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.txtHorasDescon, 3, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label19, 0, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.txtfechapresta, 1, 4)
        Me.TableLayoutPanel5.ColumnCount = 4
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.RowCount = 5
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(6, 6)
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(970, 132)
        '
        'Panel5
        '
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Controls.Add(Me.Btnpagar1)
        Me.Panel5.Controls.Add(Me.btnnocancel)
        Me.Panel5.Controls.Add(Me.btnimprimirrecibo)
        Me.Panel5.Controls.Add(Me.lbltcargos)
        Me.Panel5.Controls.Add(Me.lbltdeduc)
        Me.Panel5.Location = New System.Drawing.Point(752, 140)
        Me.Panel5.Size = New System.Drawing.Size(232, 120)
        '
        'lblnroRecibo
        '
        Me.lblnroRecibo.Name = "lblnroRecibo"
        Me.lblnroRecibo.Location = New System.Drawing.Point(582, 7)
        Me.lblnroRecibo.Size = New System.Drawing.Size(100, 17)
        '
        'Label39
        '
        Me.Label39.Name = "Label39"
        Me.Label39.Location = New System.Drawing.Point(500, 7)
        Me.Label39.Size = New System.Drawing.Size(80, 17)
        Me.Label39.Text = "Recibo Nº"
        '
        'lbltotdiasbonoB
        '
        Me.lbltotdiasbonoB.Name = "lbltotdiasbonoB"
        Me.lbltotdiasbonoB.Text = "0"
        Me.lbltotdiasbonoB.Location = New System.Drawing.Point(262, 197)
        Me.lbltotdiasbonoB.Size = New System.Drawing.Size(100, 17)
        '
        'chkdiasbonob
        '
        Me.chkdiasbonob.Name = "chkdiasbonob"
        Me.chkdiasbonob.Location = New System.Drawing.Point(4, 194)
        Me.chkdiasbonob.Size = New System.Drawing.Size(182, 20)
        Me.chkdiasbonob.Text = "Bono B (Días)"
        '
        'ndiasbonoB
        '
        Me.ndiasbonoB.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.ndiasbonoB.Name = "ndiasbonoB"
        Me.ndiasbonoB.Location = New System.Drawing.Point(188, 194)
        Me.ndiasbonoB.Size = New System.Drawing.Size(70, 20)
        '
        'lbltotvalor1
        '
        Me.lbltotvalor1.Name = "lbltotvalor1"
        Me.lbltotvalor1.Text = "0"
        Me.lbltotvalor1.Location = New System.Drawing.Point(262, 101)
        Me.lbltotvalor1.Size = New System.Drawing.Size(100, 17)
        '
        'lbltotvalor2
        '
        Me.lbltotvalor2.Name = "lbltotvalor2"
        Me.lbltotvalor2.Text = "0"
        Me.lbltotvalor2.Location = New System.Drawing.Point(262, 125)
        Me.lbltotvalor2.Size = New System.Drawing.Size(100, 17)
        '
        'lbltotvalor9
        '
        Me.lbltotvalor9.Name = "lbltotvalor9"
        Me.lbltotvalor9.Text = "0"
        Me.lbltotvalor9.Location = New System.Drawing.Point(262, 293)
        Me.lbltotvalor9.Size = New System.Drawing.Size(100, 17)
        '
        'lbltotvalor3
        '
        Me.lbltotvalor3.Name = "lbltotvalor3"
        Me.lbltotvalor3.Text = "0"
        Me.lbltotvalor3.Location = New System.Drawing.Point(262, 149)
        Me.lbltotvalor3.Size = New System.Drawing.Size(100, 17)
        '
        'lbltotvalor8
        '
        Me.lbltotvalor8.Name = "lbltotvalor8"
        Me.lbltotvalor8.Text = "0"
        Me.lbltotvalor8.Location = New System.Drawing.Point(262, 269)
        Me.lbltotvalor8.Size = New System.Drawing.Size(100, 17)
        '
        'lbltotvalor7
        '
        Me.lbltotvalor7.Name = "lbltotvalor7"
        Me.lbltotvalor7.Text = "0"
        Me.lbltotvalor7.Location = New System.Drawing.Point(262, 245)
        Me.lbltotvalor7.Size = New System.Drawing.Size(100, 17)
        '
        'lbltotvalor6
        '
        Me.lbltotvalor6.Name = "lbltotvalor6"
        Me.lbltotvalor6.Text = "0"
        Me.lbltotvalor6.Location = New System.Drawing.Point(262, 221)
        Me.lbltotvalor6.Size = New System.Drawing.Size(100, 17)
        '
        'lbltotvalor5
        '
        Me.lbltotvalor5.Name = "lbltotvalor5"
        Me.lbltotvalor5.Text = "0"
        Me.lbltotvalor5.Location = New System.Drawing.Point(262, 197)
        Me.lbltotvalor5.Size = New System.Drawing.Size(100, 17)
        '
        'lbltotvalor4
        '
        Me.lbltotvalor4.Name = "lbltotvalor4"
        Me.lbltotvalor4.Text = "0"
        Me.lbltotvalor4.Location = New System.Drawing.Point(262, 173)
        Me.lbltotvalor4.Size = New System.Drawing.Size(100, 17)
        '
        'btnimprimirrecibo
        '
        Me.btnimprimirrecibo.Name = "btnimprimirrecibo"
        Me.btnimprimirrecibo.Location = New System.Drawing.Point(4, 36)
        Me.btnimprimirrecibo.Size = New System.Drawing.Size(222, 26)
        Me.btnimprimirrecibo.Text = "Imprimir Recibo"
        '
        'lbltdeduc
        '
        Me.lbltdeduc.Name = "lbltdeduc"
        Me.lbltdeduc.Location = New System.Drawing.Point(4, 92)
        Me.lbltdeduc.Size = New System.Drawing.Size(222, 17)
        '
        'lbltcargos
        '
        Me.lbltcargos.Name = "lbltcargos"
        Me.lbltcargos.Location = New System.Drawing.Point(4, 70)
        Me.lbltcargos.Size = New System.Drawing.Size(222, 17)
        '
        'ImprimirListaDeEmpeadosToolStripMenuItem
        '
        Me.ImprimirListaDeEmpeadosToolStripMenuItem.Name = "ImprimirListaDeEmpeadosToolStripMenuItem"
        Me.ImprimirListaDeEmpeadosToolStripMenuItem.Text = "Imprimir Lista de Empleados"
        '
        'ExportarListaDeEmpleadosToolStripMenuItem
        '
        Me.ExportarListaDeEmpleadosToolStripMenuItem.Name = "ExportarListaDeEmpleadosToolStripMenuItem"
        Me.ExportarListaDeEmpleadosToolStripMenuItem.Text = "Exportar Lista de Empleados"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'chkhorasadicnoche
        '
        Me.chkhorasadicnoche.Name = "chkhorasadicnoche"
        Me.chkhorasadicnoche.Location = New System.Drawing.Point(4, 74)
        Me.chkhorasadicnoche.Size = New System.Drawing.Size(182, 20)
        Me.chkhorasadicnoche.Text = "Horas Extras Nocturnas"
        '
        'nhorasextrasadnoche
        '
        Me.nhorasextrasadnoche.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nhorasextrasadnoche.Name = "nhorasextrasadnoche"
        Me.nhorasextrasadnoche.Location = New System.Drawing.Point(188, 74)
        Me.nhorasextrasadnoche.Size = New System.Drawing.Size(70, 20)
        '
        'lbltothorasadicnoche
        '
        Me.lbltothorasadicnoche.Name = "lbltothorasadicnoche"
        Me.lbltothorasadicnoche.Text = "0"
        Me.lbltothorasadicnoche.Location = New System.Drawing.Point(262, 77)
        Me.lbltothorasadicnoche.Size = New System.Drawing.Size(100, 17)
        '
        'numax4
        '
        Me.numax4.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.numax4.Name = "numax4"
        Me.numax4.Location = New System.Drawing.Point(824, 115)
        Me.numax4.Size = New System.Drawing.Size(70, 20)
        '
        'Label40
        '
        Me.Label40.Name = "Label40"
        Me.Label40.Location = New System.Drawing.Point(620, 118)
        Me.Label40.Size = New System.Drawing.Size(200, 17)
        Me.Label40.Text = "Recargo Horas Nocturnas %"
        '
        'Label86
        '
        Me.Label86.Name = "Label86"
        Me.Label86.Location = New System.Drawing.Point(6, 6)
        Me.Label86.Size = New System.Drawing.Size(970, 20)
        Me.Label86.Text = "Recibo de Pago"
        '
        'Controls
        '
        '
        'Empleados
        '
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1000, 720)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Empleados"
        Me.Text = "Empleados (Nomina)"

    End Sub

End Class
