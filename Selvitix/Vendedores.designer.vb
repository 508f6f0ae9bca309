Partial Class Vendedores
    Inherits System.Windows.Forms.Form

    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Vendedores))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TlNuevo = New System.Windows.Forms.ToolStripButton()
        Me.TlEdit = New System.Windows.Forms.ToolStripButton()
        Me.TlKill = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdcancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdsalvar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tlcalcular = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TodasLasVentasDelMesActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TodosLosProductosEnElMesActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.LblIdVende = New System.Windows.Forms.ToolStripLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblNroUltimoRecibo = New System.Windows.Forms.Label()
        Me.LblLastMOnto = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LblTotalLastComi = New System.Windows.Forms.Label()
        Me.LblFechaLastCom = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtPOrcent = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txtarea = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Txtvendedor = New System.Windows.Forms.TextBox()
        Me.Txtnnomina = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtrif = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Pb1 = New System.Windows.Forms.ProgressBar()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Ltot5 = New System.Windows.Forms.Label()
        Me.Ltot4 = New System.Windows.Forms.Label()
        Me.Ltot3 = New System.Windows.Forms.Label()
        Me.Ltot2 = New System.Windows.Forms.Label()
        Me.lb5 = New System.Windows.Forms.Label()
        Me.lb4 = New System.Windows.Forms.Label()
        Me.lb3 = New System.Windows.Forms.Label()
        Me.lb2 = New System.Windows.Forms.Label()
        Me.lb1 = New System.Windows.Forms.Label()
        Me.Ltot1 = New System.Windows.Forms.Label()
        Me.Db2 = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DbClonar = New System.Windows.Forms.DataGridView()
        Me.LblOpcione = New System.Windows.Forms.Label()
        Me.LblFilstroAnsw = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.CmbFiltros = New System.Windows.Forms.ComboBox()
        Me.LblorigenAnsw = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CmbOrigen = New System.Windows.Forms.ComboBox()
        Me.Date2 = New System.Windows.Forms.DateTimePicker()
        Me.Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TxtComiCalculo = New System.Windows.Forms.TextBox()
        Me.lbl25 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Cmbmoving = New System.Windows.Forms.ComboBox()
        Me.LblNombreVende = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tlmonsel = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tlmonea = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmoneb = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmonec = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblmoneda = New System.Windows.Forms.ToolStripLabel()
        Me.Tlvendedores = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.BtnConsulta = New System.Windows.Forms.ToolStripButton()
        Me.TlPagar = New System.Windows.Forms.ToolStripButton()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.DbHist = New System.Windows.Forms.DataGridView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tlprint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.Db2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.DbClonar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.DbHist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip4.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(807, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "&Archivo"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportarToolStripMenuItem, Me.ImprimirToolStripMenuItem, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'ExportarToolStripMenuItem
        '
        Me.ExportarToolStripMenuItem.Name = "ExportarToolStripMenuItem"
        Me.ExportarToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ExportarToolStripMenuItem.Text = "Exportar Listado de Vendedores"
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ImprimirToolStripMenuItem.Text = "Imprimir Listado de Vendedores"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(238, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TabControl1.Location = New System.Drawing.Point(0, 63)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(807, 483)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Db1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(799, 455)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Listado General de Vendedores"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Db1
        '
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.AllowUserToDeleteRows = False
        Me.Db1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.Db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Db1.Location = New System.Drawing.Point(3, 3)
        Me.Db1.MultiSelect = False
        Me.Db1.Name = "Db1"
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.Size = New System.Drawing.Size(793, 449)
        Me.Db1.TabIndex = 8
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(799, 455)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Detalles de Vendedor Específico"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 183.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(793, 449)
        Me.TableLayoutPanel4.TabIndex = 92
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlNuevo, Me.TlEdit, Me.TlKill, Me.ToolStripSeparator3, Me.cmdcancel, Me.cmdsalvar, Me.ToolStripSeparator5, Me.Tlcalcular, Me.ToolStripSeparator9, Me.ToolStripLabel4, Me.LblIdVende})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(793, 39)
        Me.ToolStrip1.TabIndex = 91
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TlNuevo
        '
        Me.TlNuevo.Image = My.Resources.Resources.page_white
        Me.TlNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlNuevo.Name = "TlNuevo"
        Me.TlNuevo.Size = New System.Drawing.Size(36, 36)
        Me.TlNuevo.ToolTipText = "Nuevo Vendedor"
        '
        'TlEdit
        '
        Me.TlEdit.Enabled = False
        Me.TlEdit.Image = My.Resources.Resources.style_edit
        Me.TlEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlEdit.Name = "TlEdit"
        Me.TlEdit.Size = New System.Drawing.Size(36, 36)
        Me.TlEdit.ToolTipText = "Modificar Vendedor"
        '
        'TlKill
        '
        Me.TlKill.Enabled = False
        Me.TlKill.Image = My.Resources.Resources.cross
        Me.TlKill.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlKill.Name = "TlKill"
        Me.TlKill.Size = New System.Drawing.Size(36, 36)
        Me.TlKill.ToolTipText = "Eliminar vendedor"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'cmdcancel
        '
        Me.cmdcancel.Enabled = False
        Me.cmdcancel.Image = My.Resources.Resources.diskcancel
        Me.cmdcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(89, 36)
        Me.cmdcancel.Text = "Cancelar"
        Me.cmdcancel.ToolTipText = "Cancela las modificaciones"
        '
        'cmdsalvar
        '
        Me.cmdsalvar.Enabled = False
        Me.cmdsalvar.Image = My.Resources.Resources.disk
        Me.cmdsalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsalvar.Name = "cmdsalvar"
        Me.cmdsalvar.Size = New System.Drawing.Size(85, 36)
        Me.cmdsalvar.Text = "Guardar"
        Me.cmdsalvar.ToolTipText = "Almacena los Cambios"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'Tlcalcular
        '
        Me.Tlcalcular.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TodasLasVentasDelMesActualToolStripMenuItem, Me.ToolStripMenuItem1, Me.ToolStripSeparator4, Me.TodosLosProductosEnElMesActualToolStripMenuItem, Me.ToolStripMenuItem2})
        Me.Tlcalcular.Enabled = False
        Me.Tlcalcular.Image = My.Resources.Resources.application_form_magnify
        Me.Tlcalcular.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tlcalcular.Name = "Tlcalcular"
        Me.Tlcalcular.Size = New System.Drawing.Size(158, 36)
        Me.Tlcalcular.Text = "Calcular comisiones"
        Me.Tlcalcular.ToolTipText = "Calcular comisiones"
        '
        'TodasLasVentasDelMesActualToolStripMenuItem
        '
        Me.TodasLasVentasDelMesActualToolStripMenuItem.Name = "TodasLasVentasDelMesActualToolStripMenuItem"
        Me.TodasLasVentasDelMesActualToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.TodasLasVentasDelMesActualToolStripMenuItem.Text = "Todas las ventas del Mes actual"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(277, 22)
        Me.ToolStripMenuItem1.Text = "Todas las ventas del Mes anterior"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(274, 6)
        '
        'TodosLosProductosEnElMesActualToolStripMenuItem
        '
        Me.TodosLosProductosEnElMesActualToolStripMenuItem.Name = "TodosLosProductosEnElMesActualToolStripMenuItem"
        Me.TodosLosProductosEnElMesActualToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.TodosLosProductosEnElMesActualToolStripMenuItem.Text = "Todos los productos en el mes actual"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(277, 22)
        Me.ToolStripMenuItem2.Text = "Todos los productos en el mes anterior"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(71, 36)
        Me.ToolStripLabel4.Text = "ID Vendedor"
        '
        'LblIdVende
        '
        Me.LblIdVende.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblIdVende.ForeColor = System.Drawing.Color.DimGray
        Me.LblIdVende.Name = "LblIdVende"
        Me.LblIdVende.Size = New System.Drawing.Size(17, 36)
        Me.LblIdVende.Text = "0"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.LblNroUltimoRecibo)
        Me.Panel2.Controls.Add(Me.LblLastMOnto)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.LblTotalLastComi)
        Me.Panel2.Controls.Add(Me.LblFechaLastCom)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.TxtPOrcent)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Txtarea)
        Me.Panel2.Controls.Add(Me.Label86)
        Me.Panel2.Controls.Add(Me.Txtvendedor)
        Me.Panel2.Controls.Add(Me.Txtnnomina)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txtrif)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 43)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(787, 403)
        Me.Panel2.TabIndex = 92
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(49, 292)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(172, 25)
        Me.Label7.TabIndex = 491
        Me.Label7.Text = "Ultimo Nro de Recibo de Pago"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblNroUltimoRecibo
        '
        Me.LblNroUltimoRecibo.BackColor = System.Drawing.Color.Gainsboro
        Me.LblNroUltimoRecibo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNroUltimoRecibo.ForeColor = System.Drawing.Color.Black
        Me.LblNroUltimoRecibo.Location = New System.Drawing.Point(227, 292)
        Me.LblNroUltimoRecibo.Name = "LblNroUltimoRecibo"
        Me.LblNroUltimoRecibo.Size = New System.Drawing.Size(136, 26)
        Me.LblNroUltimoRecibo.TabIndex = 490
        Me.LblNroUltimoRecibo.Text = "0"
        Me.LblNroUltimoRecibo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblLastMOnto
        '
        Me.LblLastMOnto.BackColor = System.Drawing.Color.Gainsboro
        Me.LblLastMOnto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLastMOnto.ForeColor = System.Drawing.Color.Black
        Me.LblLastMOnto.Location = New System.Drawing.Point(534, 293)
        Me.LblLastMOnto.Name = "LblLastMOnto"
        Me.LblLastMOnto.Size = New System.Drawing.Size(136, 25)
        Me.LblLastMOnto.TabIndex = 479
        Me.LblLastMOnto.Text = "0.00"
        Me.LblLastMOnto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(373, 292)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(153, 25)
        Me.Label19.TabIndex = 477
        Me.Label19.Text = "Ultimo total de cálculo"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(227, 236)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(136, 25)
        Me.Label9.TabIndex = 475
        Me.Label9.Text = "Histórico"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblTotalLastComi
        '
        Me.LblTotalLastComi.BackColor = System.Drawing.Color.Gainsboro
        Me.LblTotalLastComi.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotalLastComi.ForeColor = System.Drawing.Color.Black
        Me.LblTotalLastComi.Location = New System.Drawing.Point(534, 261)
        Me.LblTotalLastComi.Name = "LblTotalLastComi"
        Me.LblTotalLastComi.Size = New System.Drawing.Size(136, 25)
        Me.LblTotalLastComi.TabIndex = 474
        Me.LblTotalLastComi.Text = "0.00"
        Me.LblTotalLastComi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFechaLastCom
        '
        Me.LblFechaLastCom.BackColor = System.Drawing.Color.Gainsboro
        Me.LblFechaLastCom.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFechaLastCom.ForeColor = System.Drawing.Color.Black
        Me.LblFechaLastCom.Location = New System.Drawing.Point(227, 261)
        Me.LblFechaLastCom.Name = "LblFechaLastCom"
        Me.LblFechaLastCom.Size = New System.Drawing.Size(136, 25)
        Me.LblFechaLastCom.TabIndex = 473
        Me.LblFechaLastCom.Text = "##"
        Me.LblFechaLastCom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(373, 261)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(153, 25)
        Me.Label6.TabIndex = 472
        Me.Label6.Text = "Ultima comisión pagada"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(68, 261)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(153, 25)
        Me.Label3.TabIndex = 471
        Me.Label3.Text = "Ultima fecha de Pago"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPOrcent
        '
        Me.TxtPOrcent.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.TxtPOrcent.Location = New System.Drawing.Point(231, 145)
        Me.TxtPOrcent.MaxLength = 6
        Me.TxtPOrcent.Name = "TxtPOrcent"
        Me.TxtPOrcent.ReadOnly = True
        Me.TxtPOrcent.Size = New System.Drawing.Size(93, 32)
        Me.TxtPOrcent.TabIndex = 470
        Me.TxtPOrcent.Text = "0"
        Me.TxtPOrcent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(72, 150)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 25)
        Me.Label1.TabIndex = 469
        Me.Label1.Text = "Porcentaje de Comisión"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txtarea
        '
        Me.Txtarea.Location = New System.Drawing.Point(231, 88)
        Me.Txtarea.MaxLength = 100
        Me.Txtarea.Name = "Txtarea"
        Me.Txtarea.ReadOnly = True
        Me.Txtarea.Size = New System.Drawing.Size(299, 23)
        Me.Txtarea.TabIndex = 4
        '
        'Label86
        '
        Me.Label86.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label86.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label86.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label86.ForeColor = System.Drawing.Color.White
        Me.Label86.Location = New System.Drawing.Point(0, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(787, 20)
        Me.Label86.TabIndex = 313
        Me.Label86.Text = "Datos del Vendedor"
        '
        'Txtvendedor
        '
        Me.Txtvendedor.Location = New System.Drawing.Point(231, 36)
        Me.Txtvendedor.MaxLength = 70
        Me.Txtvendedor.Name = "Txtvendedor"
        Me.Txtvendedor.ReadOnly = True
        Me.Txtvendedor.Size = New System.Drawing.Size(496, 23)
        Me.Txtvendedor.TabIndex = 2
        '
        'Txtnnomina
        '
        Me.Txtnnomina.Location = New System.Drawing.Point(231, 116)
        Me.Txtnnomina.MaxLength = 15
        Me.Txtnnomina.Name = "Txtnnomina"
        Me.Txtnnomina.ReadOnly = True
        Me.Txtnnomina.Size = New System.Drawing.Size(93, 23)
        Me.Txtnnomina.TabIndex = 91
        Me.Txtnnomina.Text = "0"
        Me.Txtnnomina.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(129, 116)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 23)
        Me.Label16.TabIndex = 92
        Me.Label16.Text = "Nomina ID"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(93, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(136, 25)
        Me.Label5.TabIndex = 63
        Me.Label5.Text = "Area de Ventas"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(93, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(136, 25)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "Nombre"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtrif
        '
        Me.txtrif.Location = New System.Drawing.Point(231, 62)
        Me.txtrif.MaxLength = 22
        Me.txtrif.Name = "txtrif"
        Me.txtrif.ReadOnly = True
        Me.txtrif.Size = New System.Drawing.Size(132, 23)
        Me.txtrif.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(93, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 25)
        Me.Label2.TabIndex = 70
        Me.Label2.Text = "Rif"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(799, 455)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Cálculo de comisiones"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Pb1, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Db2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 5
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 223.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 49.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(793, 449)
        Me.TableLayoutPanel2.TabIndex = 11
        '
        'Pb1
        '
        Me.Pb1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pb1.Location = New System.Drawing.Point(3, 432)
        Me.Pb1.Name = "Pb1"
        Me.Pb1.Size = New System.Drawing.Size(787, 14)
        Me.Pb1.TabIndex = 478
        '
        'Label13
        '
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label13.ForeColor = System.Drawing.Color.Maroon
        Me.Label13.Location = New System.Drawing.Point(3, 409)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(787, 20)
        Me.Label13.TabIndex = 68
        Me.Label13.Text = "Importante: Los documentos para calculos de comisiones no incluyen Impuestos (est" &
    "o puede hacer que difiera del documento original)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 5
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Ltot5, 4, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Ltot4, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Ltot3, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Ltot2, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lb5, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lb4, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lb3, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lb2, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lb1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Ltot1, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 363)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(787, 43)
        Me.TableLayoutPanel3.TabIndex = 11
        '
        'Ltot5
        '
        Me.Ltot5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ltot5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ltot5.ForeColor = System.Drawing.Color.Navy
        Me.Ltot5.Location = New System.Drawing.Point(631, 21)
        Me.Ltot5.Name = "Ltot5"
        Me.Ltot5.Size = New System.Drawing.Size(153, 22)
        Me.Ltot5.TabIndex = 9
        Me.Ltot5.Text = "0"
        Me.Ltot5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Ltot4
        '
        Me.Ltot4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ltot4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ltot4.ForeColor = System.Drawing.Color.Navy
        Me.Ltot4.Location = New System.Drawing.Point(474, 21)
        Me.Ltot4.Name = "Ltot4"
        Me.Ltot4.Size = New System.Drawing.Size(151, 22)
        Me.Ltot4.TabIndex = 8
        Me.Ltot4.Text = "0"
        Me.Ltot4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Ltot3
        '
        Me.Ltot3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ltot3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ltot3.ForeColor = System.Drawing.Color.Navy
        Me.Ltot3.Location = New System.Drawing.Point(317, 21)
        Me.Ltot3.Name = "Ltot3"
        Me.Ltot3.Size = New System.Drawing.Size(151, 22)
        Me.Ltot3.TabIndex = 7
        Me.Ltot3.Text = "0"
        Me.Ltot3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Ltot2
        '
        Me.Ltot2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ltot2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ltot2.ForeColor = System.Drawing.Color.Navy
        Me.Ltot2.Location = New System.Drawing.Point(160, 21)
        Me.Ltot2.Name = "Ltot2"
        Me.Ltot2.Size = New System.Drawing.Size(151, 22)
        Me.Ltot2.TabIndex = 6
        Me.Ltot2.Text = "0"
        Me.Ltot2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb5
        '
        Me.lb5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb5.Location = New System.Drawing.Point(631, 0)
        Me.lb5.Name = "lb5"
        Me.lb5.Size = New System.Drawing.Size(153, 21)
        Me.lb5.TabIndex = 5
        Me.lb5.Text = "Cantidades"
        Me.lb5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb4
        '
        Me.lb4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb4.Location = New System.Drawing.Point(474, 0)
        Me.lb4.Name = "lb4"
        Me.lb4.Size = New System.Drawing.Size(151, 21)
        Me.lb4.TabIndex = 4
        Me.lb4.Text = "Anulado"
        Me.lb4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb3
        '
        Me.lb3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb3.Location = New System.Drawing.Point(317, 0)
        Me.lb3.Name = "lb3"
        Me.lb3.Size = New System.Drawing.Size(151, 21)
        Me.lb3.TabIndex = 3
        Me.lb3.Text = "Vendido"
        Me.lb3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb2
        '
        Me.lb2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb2.Location = New System.Drawing.Point(160, 0)
        Me.lb2.Name = "lb2"
        Me.lb2.Size = New System.Drawing.Size(151, 21)
        Me.lb2.TabIndex = 2
        Me.lb2.Text = "Comisiones"
        Me.lb2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb1
        '
        Me.lb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb1.Location = New System.Drawing.Point(3, 0)
        Me.lb1.Name = "lb1"
        Me.lb1.Size = New System.Drawing.Size(151, 21)
        Me.lb1.TabIndex = 1
        Me.lb1.Text = "Totales"
        Me.lb1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Ltot1
        '
        Me.Ltot1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ltot1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ltot1.ForeColor = System.Drawing.Color.Navy
        Me.Ltot1.Location = New System.Drawing.Point(3, 21)
        Me.Ltot1.Name = "Ltot1"
        Me.Ltot1.Size = New System.Drawing.Size(151, 22)
        Me.Ltot1.TabIndex = 0
        Me.Ltot1.Text = "Totales"
        Me.Ltot1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Db2
        '
        Me.Db2.AllowUserToAddRows = False
        Me.Db2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Db2.Location = New System.Drawing.Point(3, 226)
        Me.Db2.MultiSelect = False
        Me.Db2.Name = "Db2"
        Me.Db2.ReadOnly = True
        Me.Db2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db2.Size = New System.Drawing.Size(787, 131)
        Me.Db2.TabIndex = 9
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.DbClonar)
        Me.Panel1.Controls.Add(Me.LblOpcione)
        Me.Panel1.Controls.Add(Me.LblFilstroAnsw)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.CmbFiltros)
        Me.Panel1.Controls.Add(Me.LblorigenAnsw)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.CmbOrigen)
        Me.Panel1.Controls.Add(Me.Date2)
        Me.Panel1.Controls.Add(Me.Date1)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.TxtComiCalculo)
        Me.Panel1.Controls.Add(Me.lbl25)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.Cmbmoving)
        Me.Panel1.Controls.Add(Me.LblNombreVende)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.ToolStrip3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(787, 217)
        Me.Panel1.TabIndex = 10
        '
        'DbClonar
        '
        Me.DbClonar.AllowUserToAddRows = False
        Me.DbClonar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbClonar.Location = New System.Drawing.Point(698, 160)
        Me.DbClonar.MultiSelect = False
        Me.DbClonar.Name = "DbClonar"
        Me.DbClonar.ReadOnly = True
        Me.DbClonar.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbClonar.Size = New System.Drawing.Size(59, 32)
        Me.DbClonar.TabIndex = 487
        Me.DbClonar.Visible = False
        '
        'LblOpcione
        '
        Me.LblOpcione.AutoSize = True
        Me.LblOpcione.BackColor = System.Drawing.Color.Transparent
        Me.LblOpcione.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOpcione.ForeColor = System.Drawing.Color.Gray
        Me.LblOpcione.Location = New System.Drawing.Point(399, 98)
        Me.LblOpcione.Name = "LblOpcione"
        Me.LblOpcione.Size = New System.Drawing.Size(84, 17)
        Me.LblOpcione.TabIndex = 486
        Me.LblOpcione.Text = "No Definido"
        Me.LblOpcione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblFilstroAnsw
        '
        Me.LblFilstroAnsw.AutoSize = True
        Me.LblFilstroAnsw.BackColor = System.Drawing.Color.Transparent
        Me.LblFilstroAnsw.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFilstroAnsw.ForeColor = System.Drawing.Color.Gray
        Me.LblFilstroAnsw.Location = New System.Drawing.Point(474, 192)
        Me.LblFilstroAnsw.Name = "LblFilstroAnsw"
        Me.LblFilstroAnsw.Size = New System.Drawing.Size(84, 17)
        Me.LblFilstroAnsw.TabIndex = 485
        Me.LblFilstroAnsw.Text = "No Definido"
        Me.LblFilstroAnsw.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(33, 188)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(172, 25)
        Me.Label18.TabIndex = 484
        Me.Label18.Text = "Filtros"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbFiltros
        '
        Me.CmbFiltros.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFiltros.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFiltros.FormattingEnabled = True
        Me.CmbFiltros.Location = New System.Drawing.Point(211, 188)
        Me.CmbFiltros.Name = "CmbFiltros"
        Me.CmbFiltros.Size = New System.Drawing.Size(259, 25)
        Me.CmbFiltros.TabIndex = 483
        '
        'LblorigenAnsw
        '
        Me.LblorigenAnsw.AutoSize = True
        Me.LblorigenAnsw.BackColor = System.Drawing.Color.Transparent
        Me.LblorigenAnsw.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblorigenAnsw.ForeColor = System.Drawing.Color.Gray
        Me.LblorigenAnsw.Location = New System.Drawing.Point(474, 160)
        Me.LblorigenAnsw.Name = "LblorigenAnsw"
        Me.LblorigenAnsw.Size = New System.Drawing.Size(84, 17)
        Me.LblorigenAnsw.TabIndex = 482
        Me.LblorigenAnsw.Text = "No Definido"
        Me.LblorigenAnsw.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(33, 157)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(172, 25)
        Me.Label14.TabIndex = 481
        Me.Label14.Text = "Origen de Información"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbOrigen
        '
        Me.CmbOrigen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOrigen.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbOrigen.FormattingEnabled = True
        Me.CmbOrigen.Location = New System.Drawing.Point(211, 157)
        Me.CmbOrigen.Name = "CmbOrigen"
        Me.CmbOrigen.Size = New System.Drawing.Size(259, 25)
        Me.CmbOrigen.TabIndex = 480
        '
        'Date2
        '
        Me.Date2.Enabled = False
        Me.Date2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Date2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Date2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Date2.Location = New System.Drawing.Point(366, 126)
        Me.Date2.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.Date2.Name = "Date2"
        Me.Date2.Size = New System.Drawing.Size(104, 25)
        Me.Date2.TabIndex = 43
        Me.Date2.Value = New Date(2021, 8, 23, 15, 22, 15, 0)
        '
        'Date1
        '
        Me.Date1.Enabled = False
        Me.Date1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Date1.Location = New System.Drawing.Point(211, 126)
        Me.Date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.Date1.Name = "Date1"
        Me.Date1.Size = New System.Drawing.Size(104, 25)
        Me.Date1.TabIndex = 42
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(33, 95)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(172, 25)
        Me.Label12.TabIndex = 479
        Me.Label12.Text = "Opciones de Consulta"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Gray
        Me.Label29.Location = New System.Drawing.Point(321, 131)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(41, 17)
        Me.Label29.TabIndex = 41
        Me.Label29.Text = "Hasta"
        '
        'TxtComiCalculo
        '
        Me.TxtComiCalculo.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TxtComiCalculo.Location = New System.Drawing.Point(208, 64)
        Me.TxtComiCalculo.MaxLength = 6
        Me.TxtComiCalculo.Name = "TxtComiCalculo"
        Me.TxtComiCalculo.Size = New System.Drawing.Size(93, 25)
        Me.TxtComiCalculo.TabIndex = 478
        Me.TxtComiCalculo.Text = "0"
        Me.TxtComiCalculo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl25
        '
        Me.lbl25.AutoSize = True
        Me.lbl25.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl25.ForeColor = System.Drawing.Color.Red
        Me.lbl25.Location = New System.Drawing.Point(190, 95)
        Me.lbl25.Name = "lbl25"
        Me.lbl25.Size = New System.Drawing.Size(15, 17)
        Me.lbl25.TabIndex = 20
        Me.lbl25.Text = "0"
        Me.lbl25.Visible = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(66, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(136, 25)
        Me.Label11.TabIndex = 477
        Me.Label11.Text = "Porcentaje Comisión"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Gray
        Me.Label38.Location = New System.Drawing.Point(165, 131)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(45, 17)
        Me.Label38.TabIndex = 40
        Me.Label38.Text = "Desde"
        '
        'Cmbmoving
        '
        Me.Cmbmoving.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmbmoving.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmbmoving.FormattingEnabled = True
        Me.Cmbmoving.Location = New System.Drawing.Point(211, 95)
        Me.Cmbmoving.Name = "Cmbmoving"
        Me.Cmbmoving.Size = New System.Drawing.Size(182, 25)
        Me.Cmbmoving.TabIndex = 39
        '
        'LblNombreVende
        '
        Me.LblNombreVende.BackColor = System.Drawing.Color.Transparent
        Me.LblNombreVende.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNombreVende.ForeColor = System.Drawing.Color.Gray
        Me.LblNombreVende.Location = New System.Drawing.Point(208, 39)
        Me.LblNombreVende.Name = "LblNombreVende"
        Me.LblNombreVende.Size = New System.Drawing.Size(474, 25)
        Me.LblNombreVende.TabIndex = 476
        Me.LblNombreVende.Text = "Histórico"
        Me.LblNombreVende.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(66, 39)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(136, 25)
        Me.Label10.TabIndex = 317
        Me.Label10.Text = "Vendedor(es)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip3
        '
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.tlmonsel, Me.lblmoneda, Me.Tlvendedores, Me.ToolStripSeparator15, Me.BtnConsulta, Me.TlPagar})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(787, 39)
        Me.ToolStrip3.TabIndex = 316
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.page_white
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(121, 36)
        Me.ToolStripButton1.Text = "Nuevo Cálculo"
        Me.ToolStripButton1.ToolTipText = "Nuevo Cálculo"
        '
        'tlmonsel
        '
        Me.tlmonsel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlmonea, Me.tlmoneb, Me.tlmonec})
        Me.tlmonsel.Image = My.Resources.Resources.cash
        Me.tlmonsel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlmonsel.Name = "tlmonsel"
        Me.tlmonsel.Size = New System.Drawing.Size(107, 36)
        Me.tlmonsel.Text = "4-Moneda"
        Me.tlmonsel.ToolTipText = "Opciones de Busqueda"
        '
        'tlmonea
        '
        Me.tlmonea.Name = "tlmonea"
        Me.tlmonea.Size = New System.Drawing.Size(91, 22)
        Me.tlmonea.Text = "m1"
        '
        'tlmoneb
        '
        Me.tlmoneb.Name = "tlmoneb"
        Me.tlmoneb.Size = New System.Drawing.Size(91, 22)
        Me.tlmoneb.Text = "m2"
        '
        'tlmonec
        '
        Me.tlmonec.Name = "tlmonec"
        Me.tlmonec.Size = New System.Drawing.Size(91, 22)
        Me.tlmonec.Text = "m3"
        '
        'lblmoneda
        '
        Me.lblmoneda.BackColor = System.Drawing.Color.Transparent
        Me.lblmoneda.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblmoneda.ForeColor = System.Drawing.Color.Maroon
        Me.lblmoneda.Name = "lblmoneda"
        Me.lblmoneda.Size = New System.Drawing.Size(28, 36)
        Me.lblmoneda.Text = "Bs."
        Me.lblmoneda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tlvendedores
        '
        Me.Tlvendedores.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.ToolStripMenuItem6})
        Me.Tlvendedores.Image = My.Resources.Resources.report_user
        Me.Tlvendedores.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tlvendedores.Name = "Tlvendedores"
        Me.Tlvendedores.Size = New System.Drawing.Size(121, 36)
        Me.Tlvendedores.Text = "Vendedor(es)"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem5.Text = "Vendedor Actual"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem6.Text = "Todos los Vendedores"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 39)
        '
        'BtnConsulta
        '
        Me.BtnConsulta.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnConsulta.Image = My.Resources.Resources.accept
        Me.BtnConsulta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnConsulta.Name = "BtnConsulta"
        Me.BtnConsulta.Size = New System.Drawing.Size(140, 36)
        Me.BtnConsulta.Text = "Iniciar Consulta"
        Me.BtnConsulta.ToolTipText = "Iniciar proceso de consulta"
        '
        'TlPagar
        '
        Me.TlPagar.Enabled = False
        Me.TlPagar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TlPagar.Image = My.Resources.Resources.asterisk_orange
        Me.TlPagar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlPagar.Name = "TlPagar"
        Me.TlPagar.Size = New System.Drawing.Size(181, 36)
        Me.TlPagar.Text = "Procesar pago comisiones"
        Me.TlPagar.ToolTipText = "Procesar Pago de comisiones"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.DbHist)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(799, 455)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Histórico de Pagos"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'DbHist
        '
        Me.DbHist.AllowUserToAddRows = False
        Me.DbHist.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.DbHist.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbHist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbHist.Location = New System.Drawing.Point(3, 3)
        Me.DbHist.MultiSelect = False
        Me.DbHist.Name = "DbHist"
        Me.DbHist.ReadOnly = True
        Me.DbHist.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbHist.Size = New System.Drawing.Size(793, 449)
        Me.DbHist.TabIndex = 10
        '
        'ToolStrip4
        '
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator6, Me.Tlprint, Me.ToolStripButton2, Me.ToolStripButton12})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(807, 39)
        Me.ToolStrip4.TabIndex = 217
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(254, 36)
        Me.ToolStripLabel1.Text = "Vendedores y Cálculo de Comisiones"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'Tlprint
        '
        Me.Tlprint.Image = My.Resources.Resources.printer_empty
        Me.Tlprint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tlprint.Name = "Tlprint"
        Me.Tlprint.Size = New System.Drawing.Size(36, 36)
        Me.Tlprint.ToolTipText = "Imprimir Listado"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton2.ToolTipText = "Exportar Listado"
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
        'Vendedores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(807, 546)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip4)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Vendedores"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Vendedores y Cálculo de Comisiones"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.Db2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DbClonar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.DbHist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
