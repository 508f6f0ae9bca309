Partial Class scanpalm
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegresarAVentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Pb1 = New System.Windows.Forms.ProgressBar()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.lblfilenam = New System.Windows.Forms.ToolStripLabel()
        Me.lblfilesgetis = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlstar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblubicac = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlaplicar = New System.Windows.Forms.ToolStripButton()
        Me.tlcancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlexportar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.lblfuncion = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.list1 = New System.Windows.Forms.ListBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tbmain = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblrecoltot = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblexrecol = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblexistot = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblmaxitemsl = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblitcontb = New System.Windows.Forms.Label()
        Me.lblexis = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblexotrubi = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblexajust = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblexsobra = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblexfal = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblexotrubitot = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblexajustot = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblexsobratot = New System.Windows.Forms.Label()
        Me.lblfaltot = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.li4 = New System.Windows.Forms.LinkLabel()
        Me.li3 = New System.Windows.Forms.LinkLabel()
        Me.li2 = New System.Windows.Forms.LinkLabel()
        Me.li1 = New System.Windows.Forms.LinkLabel()
        Me.tbcolect = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.db2 = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblnfilet = New System.Windows.Forms.Label()
        Me.lbltotalcant = New System.Windows.Forms.Label()
        Me.lblitemmax = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.dbresult = New System.Windows.Forms.DataGridView()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblrescnt = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.lbltexisrest = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.lbltotalres1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblresultar = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.dbhistorico = New System.Windows.Forms.DataGridView()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tlmostrarhis = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.lblnamehist = New System.Windows.Forms.ToolStripLabel()
        Me.EliminarLosArchivosDeRecolectaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tbmain.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tbcolect.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.db2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.dbresult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.dbhistorico, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(919, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EliminarLosArchivosDeRecolectaToolStripMenuItem, Me.ToolStripSeparator10, Me.RegresarAVentasToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'RegresarAVentasToolStripMenuItem
        '
        Me.RegresarAVentasToolStripMenuItem.Name = "RegresarAVentasToolStripMenuItem"
        Me.RegresarAVentasToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.RegresarAVentasToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.RegresarAVentasToolStripMenuItem.Text = "Salir"
        '
        'Pb1
        '
        Me.Pb1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pb1.Location = New System.Drawing.Point(3, 413)
        Me.Pb1.Name = "Pb1"
        Me.Pb1.Size = New System.Drawing.Size(657, 14)
        Me.Pb1.TabIndex = 2
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblfilenam, Me.lblfilesgetis, Me.ToolStripSeparator3, Me.tlstar, Me.ToolStripSeparator2, Me.lblubicac, Me.ToolStripSeparator4, Me.tlaplicar, Me.tlcancel, Me.ToolStripSeparator5, Me.tlexportar, Me.ToolStripButton4, Me.ToolStripSeparator7, Me.ToolStripButton2, Me.ToolStripSeparator6, Me.ToolStripButton9})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(919, 39)
        Me.ToolStrip1.TabIndex = 213
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'lblfilenam
        '
        Me.lblfilenam.Name = "lblfilenam"
        Me.lblfilenam.Size = New System.Drawing.Size(122, 36)
        Me.lblfilenam.Text = "Archivos Encontrados"
        '
        'lblfilesgetis
        '
        Me.lblfilesgetis.ForeColor = System.Drawing.Color.Maroon
        Me.lblfilesgetis.Name = "lblfilesgetis"
        Me.lblfilesgetis.Size = New System.Drawing.Size(13, 36)
        Me.lblfilesgetis.Text = "0"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'tlstar
        '
        Me.tlstar.Enabled = False
        Me.tlstar.Image = My.Resources.Resources.add
        Me.tlstar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlstar.Name = "tlstar"
        Me.tlstar.Size = New System.Drawing.Size(132, 36)
        Me.tlstar.Text = "&Preparar Proceso"
        Me.tlstar.ToolTipText = "Inicia el proceso de vinculación de Archivos"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'lblubicac
        '
        Me.lblubicac.ForeColor = System.Drawing.Color.Maroon
        Me.lblubicac.Name = "lblubicac"
        Me.lblubicac.Size = New System.Drawing.Size(79, 36)
        Me.lblubicac.Text = "Sin Ubicación"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'tlaplicar
        '
        Me.tlaplicar.Enabled = False
        Me.tlaplicar.Image = My.Resources.Resources.accept
        Me.tlaplicar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlaplicar.Name = "tlaplicar"
        Me.tlaplicar.Size = New System.Drawing.Size(133, 36)
        Me.tlaplicar.Text = "&Aplicar Cambios "
        Me.tlaplicar.ToolTipText = "Aplica los cambios al inventario"
        '
        'tlcancel
        '
        Me.tlcancel.Enabled = False
        Me.tlcancel.Image = My.Resources.Resources.cross
        Me.tlcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcancel.Name = "tlcancel"
        Me.tlcancel.Size = New System.Drawing.Size(89, 36)
        Me.tlcancel.Text = "&Cancelar"
        Me.tlcancel.ToolTipText = "Volver a Revisión de preparación"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'tlexportar
        '
        Me.tlexportar.Image = My.Resources.Resources.arrow_switch
        Me.tlexportar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlexportar.Name = "tlexportar"
        Me.tlexportar.Size = New System.Drawing.Size(36, 36)
        Me.tlexportar.ToolTipText = "Exportar el Listado"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton4.ToolTipText = "Imprimir el Listado"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.help_here
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(77, 36)
        Me.ToolStripButton2.Text = "Ayuda"
        Me.ToolStripButton2.ToolTipText = "Ayuda sobre este modulo"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = My.Resources.Resources.door_out
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(65, 36)
        Me.ToolStripButton9.Text = "Salir"
        Me.ToolStripButton9.ToolTipText = "Cerrar esta Ventana"
        '
        'lblfuncion
        '
        Me.lblfuncion.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lblfuncion.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblfuncion.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfuncion.ForeColor = System.Drawing.Color.White
        Me.lblfuncion.Location = New System.Drawing.Point(0, 63)
        Me.lblfuncion.Name = "lblfuncion"
        Me.lblfuncion.Size = New System.Drawing.Size(919, 26)
        Me.lblfuncion.TabIndex = 315
        Me.lblfuncion.Text = "Proceso de Administración - Sin Iniciar"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 236.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.list1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 89)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 134.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(919, 470)
        Me.TableLayoutPanel1.TabIndex = 316
        '
        'list1
        '
        Me.list1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.list1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.list1.FormattingEnabled = True
        Me.list1.Location = New System.Drawing.Point(3, 3)
        Me.list1.Name = "list1"
        Me.list1.Size = New System.Drawing.Size(230, 464)
        Me.list1.TabIndex = 318
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tbmain)
        Me.TabControl1.Controls.Add(Me.tbcolect)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(239, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(677, 464)
        Me.TabControl1.TabIndex = 23
        '
        'tbmain
        '
        Me.tbmain.Controls.Add(Me.TableLayoutPanel2)
        Me.tbmain.Location = New System.Drawing.Point(4, 24)
        Me.tbmain.Name = "tbmain"
        Me.tbmain.Padding = New System.Windows.Forms.Padding(3)
        Me.tbmain.Size = New System.Drawing.Size(669, 436)
        Me.tbmain.TabIndex = 1
        Me.tbmain.Text = "Preparación de Archivos Colectados"
        Me.tbmain.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.db1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Pb1, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(663, 430)
        Me.TableLayoutPanel2.TabIndex = 317
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Location = New System.Drawing.Point(3, 48)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(657, 239)
        Me.db1.TabIndex = 318
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lblrecoltot, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label21, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblexrecol, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label20, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblexistot, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label22, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label17, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblmaxitemsl, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label18, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label12, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblitcontb, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblexis, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label10, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.lblexotrubi, 1, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Label32, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.lblexajust, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label26, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.lblexsobra, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label23, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.lblexfal, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label19, 2, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.lblexotrubitot, 3, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Label25, 2, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.lblexajustot, 3, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label31, 2, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.lblexsobratot, 3, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.lblfaltot, 3, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label27, 2, 3)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 293)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 7
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(657, 114)
        Me.TableLayoutPanel3.TabIndex = 10
        '
        'lblrecoltot
        '
        Me.lblrecoltot.AutoSize = True
        Me.lblrecoltot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblrecoltot.ForeColor = System.Drawing.Color.Maroon
        Me.lblrecoltot.Location = New System.Drawing.Point(495, 32)
        Me.lblrecoltot.Name = "lblrecoltot"
        Me.lblrecoltot.Size = New System.Drawing.Size(159, 16)
        Me.lblrecoltot.TabIndex = 17
        Me.lblrecoltot.Text = "0"
        Me.lblrecoltot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.ForeColor = System.Drawing.Color.Maroon
        Me.Label21.Location = New System.Drawing.Point(331, 32)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(158, 16)
        Me.Label21.TabIndex = 23
        Me.Label21.Text = "Total Exist. Recolectada"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblexrecol
        '
        Me.lblexrecol.AutoSize = True
        Me.lblexrecol.ForeColor = System.Drawing.Color.Maroon
        Me.lblexrecol.Location = New System.Drawing.Point(167, 32)
        Me.lblexrecol.Name = "lblexrecol"
        Me.lblexrecol.Size = New System.Drawing.Size(13, 15)
        Me.lblexrecol.TabIndex = 16
        Me.lblexrecol.Text = "0"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Maroon
        Me.Label20.Location = New System.Drawing.Point(3, 32)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(100, 15)
        Me.Label20.TabIndex = 19
        Me.Label20.Text = "Exist. Recolectada"
        '
        'lblexistot
        '
        Me.lblexistot.AutoSize = True
        Me.lblexistot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblexistot.ForeColor = System.Drawing.Color.Gray
        Me.lblexistot.Location = New System.Drawing.Point(495, 16)
        Me.lblexistot.Name = "lblexistot"
        Me.lblexistot.Size = New System.Drawing.Size(159, 16)
        Me.lblexistot.TabIndex = 16
        Me.lblexistot.Text = "0"
        Me.lblexistot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.ForeColor = System.Drawing.Color.Gray
        Me.Label22.Location = New System.Drawing.Point(331, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(158, 16)
        Me.Label22.TabIndex = 17
        Me.Label22.Text = "Existencia Total Bs"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Gray
        Me.Label17.Location = New System.Drawing.Point(3, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(77, 15)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Items Totales"
        '
        'lblmaxitemsl
        '
        Me.lblmaxitemsl.AutoSize = True
        Me.lblmaxitemsl.ForeColor = System.Drawing.Color.Gray
        Me.lblmaxitemsl.Location = New System.Drawing.Point(167, 0)
        Me.lblmaxitemsl.Name = "lblmaxitemsl"
        Me.lblmaxitemsl.Size = New System.Drawing.Size(13, 15)
        Me.lblmaxitemsl.TabIndex = 6
        Me.lblmaxitemsl.Text = "0"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Gray
        Me.Label18.Location = New System.Drawing.Point(3, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(99, 15)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Existencia Totales"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Location = New System.Drawing.Point(331, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(158, 16)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Items Contabilizados"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblitcontb
        '
        Me.lblitcontb.AutoSize = True
        Me.lblitcontb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblitcontb.Location = New System.Drawing.Point(495, 0)
        Me.lblitcontb.Name = "lblitcontb"
        Me.lblitcontb.Size = New System.Drawing.Size(159, 16)
        Me.lblitcontb.TabIndex = 8
        Me.lblitcontb.Text = "0"
        Me.lblitcontb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblexis
        '
        Me.lblexis.AutoSize = True
        Me.lblexis.ForeColor = System.Drawing.Color.Gray
        Me.lblexis.Location = New System.Drawing.Point(167, 16)
        Me.lblexis.Name = "lblexis"
        Me.lblexis.Size = New System.Drawing.Size(13, 15)
        Me.lblexis.TabIndex = 9
        Me.lblexis.Text = "0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(124, 15)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Exist. Otras Uicaciones"
        '
        'lblexotrubi
        '
        Me.lblexotrubi.AutoSize = True
        Me.lblexotrubi.Location = New System.Drawing.Point(167, 96)
        Me.lblexotrubi.Name = "lblexotrubi"
        Me.lblexotrubi.Size = New System.Drawing.Size(13, 15)
        Me.lblexotrubi.TabIndex = 26
        Me.lblexotrubi.Text = "0"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Maroon
        Me.Label32.Location = New System.Drawing.Point(3, 80)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(107, 15)
        Me.Label32.TabIndex = 20
        Me.Label32.Text = "Existencia Ajustada"
        '
        'lblexajust
        '
        Me.lblexajust.AutoSize = True
        Me.lblexajust.ForeColor = System.Drawing.Color.Maroon
        Me.lblexajust.Location = New System.Drawing.Point(167, 80)
        Me.lblexajust.Name = "lblexajust"
        Me.lblexajust.Size = New System.Drawing.Size(13, 15)
        Me.lblexajust.TabIndex = 25
        Me.lblexajust.Text = "0"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 64)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(83, 15)
        Me.Label26.TabIndex = 20
        Me.Label26.Text = "Exist. Sobrante"
        '
        'lblexsobra
        '
        Me.lblexsobra.AutoSize = True
        Me.lblexsobra.Location = New System.Drawing.Point(167, 64)
        Me.lblexsobra.Name = "lblexsobra"
        Me.lblexsobra.Size = New System.Drawing.Size(13, 15)
        Me.lblexsobra.TabIndex = 22
        Me.lblexsobra.Text = "0"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 48)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(78, 15)
        Me.Label23.TabIndex = 18
        Me.Label23.Text = "Exist. Faltante"
        '
        'lblexfal
        '
        Me.lblexfal.AutoSize = True
        Me.lblexfal.Location = New System.Drawing.Point(167, 48)
        Me.lblexfal.Name = "lblexfal"
        Me.lblexfal.Size = New System.Drawing.Size(13, 15)
        Me.lblexfal.TabIndex = 16
        Me.lblexfal.Text = "0"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.Location = New System.Drawing.Point(331, 96)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(158, 18)
        Me.Label19.TabIndex = 18
        Me.Label19.Text = "Total Exist. Otras Ubi."
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblexotrubitot
        '
        Me.lblexotrubitot.AutoSize = True
        Me.lblexotrubitot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblexotrubitot.Location = New System.Drawing.Point(495, 96)
        Me.lblexotrubitot.Name = "lblexotrubitot"
        Me.lblexotrubitot.Size = New System.Drawing.Size(159, 18)
        Me.lblexotrubitot.TabIndex = 26
        Me.lblexotrubitot.Text = "0"
        Me.lblexotrubitot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label25.ForeColor = System.Drawing.Color.Maroon
        Me.Label25.Location = New System.Drawing.Point(331, 80)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(158, 16)
        Me.Label25.TabIndex = 24
        Me.Label25.Text = "Total Exist. Ajustada"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblexajustot
        '
        Me.lblexajustot.AutoSize = True
        Me.lblexajustot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblexajustot.ForeColor = System.Drawing.Color.Maroon
        Me.lblexajustot.Location = New System.Drawing.Point(495, 80)
        Me.lblexajustot.Name = "lblexajustot"
        Me.lblexajustot.Size = New System.Drawing.Size(159, 16)
        Me.lblexajustot.TabIndex = 23
        Me.lblexajustot.Text = "0"
        Me.lblexajustot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label31.Location = New System.Drawing.Point(331, 64)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(158, 16)
        Me.Label31.TabIndex = 23
        Me.Label31.Text = "Total Exist. Sobrante"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblexsobratot
        '
        Me.lblexsobratot.AutoSize = True
        Me.lblexsobratot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblexsobratot.Location = New System.Drawing.Point(495, 64)
        Me.lblexsobratot.Name = "lblexsobratot"
        Me.lblexsobratot.Size = New System.Drawing.Size(159, 16)
        Me.lblexsobratot.TabIndex = 21
        Me.lblexsobratot.Text = "0"
        Me.lblexsobratot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblfaltot
        '
        Me.lblfaltot.AutoSize = True
        Me.lblfaltot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblfaltot.Location = New System.Drawing.Point(495, 48)
        Me.lblfaltot.Name = "lblfaltot"
        Me.lblfaltot.Size = New System.Drawing.Size(159, 16)
        Me.lblfaltot.TabIndex = 23
        Me.lblfaltot.Text = "0"
        Me.lblfaltot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label27.Location = New System.Drawing.Point(331, 48)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(158, 16)
        Me.Label27.TabIndex = 21
        Me.Label27.Text = "Total Exist. Faltante"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.li4)
        Me.Panel1.Controls.Add(Me.li3)
        Me.Panel1.Controls.Add(Me.li2)
        Me.Panel1.Controls.Add(Me.li1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(657, 39)
        Me.Panel1.TabIndex = 11
        '
        'li4
        '
        Me.li4.AutoSize = True
        Me.li4.Location = New System.Drawing.Point(385, 18)
        Me.li4.Name = "li4"
        Me.li4.Size = New System.Drawing.Size(177, 15)
        Me.li4.TabIndex = 3
        Me.li4.TabStop = True
        Me.li4.Text = "Productos que fallaron al aplicar"
        '
        'li3
        '
        Me.li3.AutoSize = True
        Me.li3.Location = New System.Drawing.Point(385, 0)
        Me.li3.Name = "li3"
        Me.li3.Size = New System.Drawing.Size(174, 15)
        Me.li3.TabIndex = 2
        Me.li3.TabStop = True
        Me.li3.Text = "Productos que no se verificaron"
        '
        'li2
        '
        Me.li2.AutoSize = True
        Me.li2.Location = New System.Drawing.Point(14, 18)
        Me.li2.Name = "li2"
        Me.li2.Size = New System.Drawing.Size(184, 15)
        Me.li2.TabIndex = 1
        Me.li2.TabStop = True
        Me.li2.Text = "Productos con existencia correcta"
        '
        'li1
        '
        Me.li1.AutoSize = True
        Me.li1.Location = New System.Drawing.Point(14, 0)
        Me.li1.Name = "li1"
        Me.li1.Size = New System.Drawing.Size(130, 15)
        Me.li1.TabIndex = 0
        Me.li1.TabStop = True
        Me.li1.Text = "Productos Modificados"
        '
        'tbcolect
        '
        Me.tbcolect.Controls.Add(Me.TableLayoutPanel5)
        Me.tbcolect.Location = New System.Drawing.Point(4, 24)
        Me.tbcolect.Name = "tbcolect"
        Me.tbcolect.Padding = New System.Windows.Forms.Padding(3)
        Me.tbcolect.Size = New System.Drawing.Size(669, 436)
        Me.tbcolect.TabIndex = 0
        Me.tbcolect.Text = "Archivo Recolectado"
        Me.tbcolect.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.db2, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel4, 0, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(663, 430)
        Me.TableLayoutPanel5.TabIndex = 12
        '
        'db2
        '
        Me.db2.AllowUserToAddRows = False
        Me.db2.AllowUserToDeleteRows = False
        Me.db2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db2.Location = New System.Drawing.Point(3, 3)
        Me.db2.MultiSelect = False
        Me.db2.Name = "db2"
        Me.db2.ReadOnly = True
        Me.db2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db2.Size = New System.Drawing.Size(657, 404)
        Me.db2.TabIndex = 318
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 5
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 138.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.lblnfilet, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbltotalcant, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblitemmax, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label14, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label16, 2, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 413)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(657, 14)
        Me.TableLayoutPanel4.TabIndex = 11
        '
        'lblnfilet
        '
        Me.lblnfilet.AutoSize = True
        Me.lblnfilet.Location = New System.Drawing.Point(528, 0)
        Me.lblnfilet.Name = "lblnfilet"
        Me.lblnfilet.Size = New System.Drawing.Size(55, 14)
        Me.lblnfilet.TabIndex = 317
        Me.lblnfilet.Text = "Filename"
        '
        'lbltotalcant
        '
        Me.lbltotalcant.AutoSize = True
        Me.lbltotalcant.Location = New System.Drawing.Point(399, 0)
        Me.lbltotalcant.Name = "lbltotalcant"
        Me.lbltotalcant.Size = New System.Drawing.Size(13, 14)
        Me.lbltotalcant.TabIndex = 317
        Me.lbltotalcant.Text = "0"
        '
        'lblitemmax
        '
        Me.lblitemmax.AutoSize = True
        Me.lblitemmax.Location = New System.Drawing.Point(141, 0)
        Me.lblitemmax.Name = "lblitemmax"
        Me.lblitemmax.Size = New System.Drawing.Size(13, 14)
        Me.lblitemmax.TabIndex = 4
        Me.lblitemmax.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(115, 14)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Items contabilizados"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(270, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(102, 14)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Total Recolectado"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(669, 436)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = "Resultado"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.dbresult, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.ToolStrip2, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(669, 436)
        Me.TableLayoutPanel6.TabIndex = 318
        '
        'dbresult
        '
        Me.dbresult.AllowUserToAddRows = False
        Me.dbresult.AllowUserToDeleteRows = False
        Me.dbresult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbresult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbresult.Location = New System.Drawing.Point(3, 41)
        Me.dbresult.MultiSelect = False
        Me.dbresult.Name = "dbresult"
        Me.dbresult.ReadOnly = True
        Me.dbresult.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbresult.Size = New System.Drawing.Size(663, 392)
        Me.dbresult.TabIndex = 318
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.lblrescnt, Me.ToolStripSeparator8, Me.ToolStripLabel3, Me.lbltexisrest, Me.ToolStripSeparator9, Me.ToolStripLabel2, Me.lbltotalres1, Me.ToolStripSeparator11, Me.lblresultar, Me.ToolStripSeparator13})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(669, 38)
        Me.ToolStrip2.TabIndex = 214
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(82, 35)
        Me.ToolStripLabel1.Text = "Items Listados"
        '
        'lblrescnt
        '
        Me.lblrescnt.ForeColor = System.Drawing.Color.Maroon
        Me.lblrescnt.Name = "lblrescnt"
        Me.lblrescnt.Size = New System.Drawing.Size(13, 35)
        Me.lblrescnt.Text = "0"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 38)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(60, 35)
        Me.ToolStripLabel3.Text = "Tot. Existe"
        '
        'lbltexisrest
        '
        Me.lbltexisrest.ForeColor = System.Drawing.Color.Maroon
        Me.lbltexisrest.Name = "lbltexisrest"
        Me.lbltexisrest.Size = New System.Drawing.Size(13, 35)
        Me.lbltexisrest.Text = "0"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 38)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(34, 35)
        Me.ToolStripLabel2.Text = "Total"
        '
        'lbltotalres1
        '
        Me.lbltotalres1.ForeColor = System.Drawing.Color.Maroon
        Me.lbltotalres1.Name = "lbltotalres1"
        Me.lbltotalres1.Size = New System.Drawing.Size(13, 35)
        Me.lbltotalres1.Text = "0"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 38)
        '
        'lblresultar
        '
        Me.lblresultar.ForeColor = System.Drawing.Color.Maroon
        Me.lblresultar.Name = "lblresultar"
        Me.lblresultar.Size = New System.Drawing.Size(59, 35)
        Me.lblresultar.Text = "Resultado"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 38)
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel7)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(669, 436)
        Me.TabPage2.TabIndex = 3
        Me.TabPage2.Text = "Historico"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.dbhistorico, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.ToolStrip3, 0, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(669, 436)
        Me.TableLayoutPanel7.TabIndex = 319
        '
        'dbhistorico
        '
        Me.dbhistorico.AllowUserToAddRows = False
        Me.dbhistorico.AllowUserToDeleteRows = False
        Me.dbhistorico.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbhistorico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbhistorico.Location = New System.Drawing.Point(3, 41)
        Me.dbhistorico.MultiSelect = False
        Me.dbhistorico.Name = "dbhistorico"
        Me.dbhistorico.ReadOnly = True
        Me.dbhistorico.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbhistorico.Size = New System.Drawing.Size(663, 392)
        Me.dbhistorico.TabIndex = 319
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlmostrarhis, Me.ToolStripSeparator1, Me.ToolStripLabel4, Me.lblnamehist})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(669, 38)
        Me.ToolStrip3.TabIndex = 214
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'tlmostrarhis
        '
        Me.tlmostrarhis.Enabled = False
        Me.tlmostrarhis.Image = My.Resources.Resources.folder_table
        Me.tlmostrarhis.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlmostrarhis.Name = "tlmostrarhis"
        Me.tlmostrarhis.Size = New System.Drawing.Size(36, 35)
        Me.tlmostrarhis.ToolTipText = "Abrir Archivo histórico"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 38)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(146, 35)
        Me.ToolStripLabel4.Text = "Nombre Archivo Histórico"
        '
        'lblnamehist
        '
        Me.lblnamehist.ForeColor = System.Drawing.Color.Maroon
        Me.lblnamehist.Name = "lblnamehist"
        Me.lblnamehist.Size = New System.Drawing.Size(67, 35)
        Me.lblnamehist.Text = "Sin Archivo"
        '
        'EliminarLosArchivosDeRecolectaToolStripMenuItem
        '
        Me.EliminarLosArchivosDeRecolectaToolStripMenuItem.Name = "EliminarLosArchivosDeRecolectaToolStripMenuItem"
        Me.EliminarLosArchivosDeRecolectaToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.EliminarLosArchivosDeRecolectaToolStripMenuItem.Text = "Eliminar los Archivos de recolección"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(261, 6)
        '
        'scanpalm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(919, 559)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.lblfuncion)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "scanpalm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Herramienta para obtención de Ajustes "
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tbmain.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tbcolect.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        CType(Me.db2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.dbresult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        CType(Me.dbhistorico, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
