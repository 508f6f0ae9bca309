<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PedidosRemotos
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PedidosRemotos))
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuselubicacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExistenciaLocalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudep1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudep2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudep3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudep4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudep5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudep6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudep7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudep8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudep9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudep10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.DevolverToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mc1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlrefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.lblpedido = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.LblRifCl = New System.Windows.Forms.ToolStripLabel()
        Me.LblNombreCl = New System.Windows.Forms.ToolStripLabel()
        Me.LblDirCL = New System.Windows.Forms.ToolStripLabel()
        Me.LblTelcl = New System.Windows.Forms.ToolStripLabel()
        Me.LblEmailCl = New System.Windows.Forms.ToolStripLabel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Db2 = New System.Windows.Forms.DataGridView()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlprocesar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.Label16 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.lblitems = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.lbltotalpedido = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.Tl1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.Tl2 = New System.Windows.Forms.ToolStripLabel()
        Me.LblUbica = New System.Windows.Forms.ToolStripLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbx5 = New System.Windows.Forms.Label()
        Me.lbx4 = New System.Windows.Forms.Label()
        Me.lbx3 = New System.Windows.Forms.Label()
        Me.lbx2 = New System.Windows.Forms.Label()
        Me.lbx1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pb1 = New System.Windows.Forms.ProgressBar()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LblCant = New System.Windows.Forms.Label()
        Me.lblelcolor = New System.Windows.Forms.Label()
        Me.lbllatalla = New System.Windows.Forms.Label()
        Me.lblfechalote = New System.Windows.Forms.Label()
        Me.lblnlote = New System.Windows.Forms.Label()
        Me.lblSealer = New System.Windows.Forms.ToolStripLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.mc1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.Db2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir "
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(793, 24)
        Me.MenuStrip1.TabIndex = 214
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuselubicacion, Me.ToolStripSeparator8, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'mnuselubicacion
        '
        Me.mnuselubicacion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExistenciaLocalToolStripMenuItem, Me.mnudep1, Me.mnudep2, Me.mnudep3, Me.mnudep4, Me.mnudep5, Me.mnudep6, Me.mnudep7, Me.mnudep8, Me.mnudep9, Me.mnudep10})
        Me.mnuselubicacion.Name = "mnuselubicacion"
        Me.mnuselubicacion.Size = New System.Drawing.Size(266, 22)
        Me.mnuselubicacion.Text = "Seleccionar Ubicación de Existencias"
        '
        'ExistenciaLocalToolStripMenuItem
        '
        Me.ExistenciaLocalToolStripMenuItem.Checked = True
        Me.ExistenciaLocalToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ExistenciaLocalToolStripMenuItem.Name = "ExistenciaLocalToolStripMenuItem"
        Me.ExistenciaLocalToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.ExistenciaLocalToolStripMenuItem.Text = "Existencia Local"
        '
        'mnudep1
        '
        Me.mnudep1.Name = "mnudep1"
        Me.mnudep1.Size = New System.Drawing.Size(157, 22)
        Me.mnudep1.Text = "Deposito 1"
        '
        'mnudep2
        '
        Me.mnudep2.Name = "mnudep2"
        Me.mnudep2.Size = New System.Drawing.Size(157, 22)
        Me.mnudep2.Text = "Deposito 2"
        '
        'mnudep3
        '
        Me.mnudep3.Name = "mnudep3"
        Me.mnudep3.Size = New System.Drawing.Size(157, 22)
        Me.mnudep3.Text = "Deposito 3"
        '
        'mnudep4
        '
        Me.mnudep4.Name = "mnudep4"
        Me.mnudep4.Size = New System.Drawing.Size(157, 22)
        Me.mnudep4.Text = "Deposito 4"
        '
        'mnudep5
        '
        Me.mnudep5.Name = "mnudep5"
        Me.mnudep5.Size = New System.Drawing.Size(157, 22)
        Me.mnudep5.Text = "Deposito 5"
        '
        'mnudep6
        '
        Me.mnudep6.Name = "mnudep6"
        Me.mnudep6.Size = New System.Drawing.Size(157, 22)
        Me.mnudep6.Text = "Deposito 6"
        '
        'mnudep7
        '
        Me.mnudep7.Name = "mnudep7"
        Me.mnudep7.Size = New System.Drawing.Size(157, 22)
        Me.mnudep7.Text = "Deposito 7"
        '
        'mnudep8
        '
        Me.mnudep8.Name = "mnudep8"
        Me.mnudep8.Size = New System.Drawing.Size(157, 22)
        Me.mnudep8.Text = "Deposito 8"
        '
        'mnudep9
        '
        Me.mnudep9.Name = "mnudep9"
        Me.mnudep9.Size = New System.Drawing.Size(157, 22)
        Me.mnudep9.Text = "Deposito 9"
        '
        'mnudep10
        '
        Me.mnudep10.Name = "mnudep10"
        Me.mnudep10.Size = New System.Drawing.Size(157, 22)
        Me.mnudep10.Text = "Deposito 10"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(263, 6)
        '
        'DevolverToolStripMenuItem
        '
        Me.DevolverToolStripMenuItem.Name = "DevolverToolStripMenuItem"
        Me.DevolverToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.DevolverToolStripMenuItem.Text = "Eliminar Pedido"
        '
        'mc1
        '
        Me.mc1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DevolverToolStripMenuItem})
        Me.mc1.Name = "cm1"
        Me.mc1.Size = New System.Drawing.Size(158, 26)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlrefresh, Me.ToolStripSeparator3, Me.ToolStripSeparator6, Me.ToolStripLabel2, Me.lblpedido, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.LblRifCl, Me.LblNombreCl, Me.LblDirCL, Me.LblTelcl, Me.LblEmailCl, Me.lblSealer})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(793, 39)
        Me.ToolStrip1.TabIndex = 217
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlrefresh
        '
        Me.tlrefresh.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.tlrefresh.Image = My.Resources.Resources.control_repeat
        Me.tlrefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlrefresh.Name = "tlrefresh"
        Me.tlrefresh.Size = New System.Drawing.Size(137, 36)
        Me.tlrefresh.Text = "Actualizar Pedidos"
        Me.tlrefresh.ToolTipText = "Actualiza el listado de pedidos"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(134, 36)
        Me.ToolStripLabel2.Text = "Número de Pedido Web"
        '
        'lblpedido
        '
        Me.lblpedido.AutoSize = False
        Me.lblpedido.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpedido.Name = "lblpedido"
        Me.lblpedido.Size = New System.Drawing.Size(50, 36)
        Me.lblpedido.Text = "0"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(44, 36)
        Me.ToolStripLabel1.Text = "Cliente"
        '
        'LblRifCl
        '
        Me.LblRifCl.Name = "LblRifCl"
        Me.LblRifCl.Size = New System.Drawing.Size(37, 36)
        Me.LblRifCl.Text = "12345"
        '
        'LblNombreCl
        '
        Me.LblNombreCl.Name = "LblNombreCl"
        Me.LblNombreCl.Size = New System.Drawing.Size(87, 36)
        Me.LblNombreCl.Text = "Carlos Rivas"
        '
        'LblDirCL
        '
        Me.LblDirCL.Name = "LblDirCL"
        Me.LblDirCL.Size = New System.Drawing.Size(22, 36)
        Me.LblDirCL.Text = "Dir"
        Me.LblDirCL.Visible = False
        '
        'LblTelcl
        '
        Me.LblTelcl.Name = "LblTelcl"
        Me.LblTelcl.Size = New System.Drawing.Size(22, 36)
        Me.LblTelcl.Text = "Dir"
        Me.LblTelcl.Visible = False
        '
        'LblEmailCl
        '
        Me.LblEmailCl.Name = "LblEmailCl"
        Me.LblEmailCl.Size = New System.Drawing.Size(22, 36)
        Me.LblEmailCl.Text = "Dir"
        Me.LblEmailCl.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 23)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(787, 388)
        Me.TabControl1.TabIndex = 218
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Db1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(779, 358)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Pedidos"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Db1
        '
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.AllowUserToDeleteRows = False
        Me.Db1.BackgroundColor = System.Drawing.SystemColors.ButtonShadow
        Me.Db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Db1.GridColor = System.Drawing.SystemColors.ButtonShadow
        Me.Db1.Location = New System.Drawing.Point(3, 3)
        Me.Db1.MultiSelect = False
        Me.Db1.Name = "Db1"
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.Size = New System.Drawing.Size(773, 352)
        Me.Db1.TabIndex = 9
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(779, 358)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Items del Pedido seleccionado"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Db2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ToolStrip2, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(773, 352)
        Me.TableLayoutPanel2.TabIndex = 220
        '
        'Db2
        '
        Me.Db2.AllowUserToAddRows = False
        Me.Db2.AllowUserToDeleteRows = False
        Me.Db2.BackgroundColor = System.Drawing.SystemColors.ButtonShadow
        Me.Db2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Db2.GridColor = System.Drawing.SystemColors.ButtonShadow
        Me.Db2.Location = New System.Drawing.Point(3, 42)
        Me.Db2.MultiSelect = False
        Me.Db2.Name = "Db2"
        Me.Db2.ReadOnly = True
        Me.Db2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db2.Size = New System.Drawing.Size(767, 307)
        Me.Db2.TabIndex = 13
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me.tlprocesar, Me.ToolStripLabel6, Me.Label16, Me.ToolStripSeparator4, Me.ToolStripLabel4, Me.lblitems, Me.ToolStripSeparator5, Me.ToolStripLabel5, Me.lbltotalpedido, Me.ToolStripSeparator7, Me.ToolStripLabel3, Me.Tl1, Me.ToolStripLabel7, Me.Tl2, Me.LblUbica})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(773, 39)
        Me.ToolStrip2.TabIndex = 218
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'tlprocesar
        '
        Me.tlprocesar.Enabled = False
        Me.tlprocesar.Image = My.Resources.Resources.folder_table
        Me.tlprocesar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlprocesar.Name = "tlprocesar"
        Me.tlprocesar.Size = New System.Drawing.Size(128, 36)
        Me.tlprocesar.Text = "Procesar pedido"
        Me.tlprocesar.ToolTipText = "Procesar este pedido"
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(60, 36)
        Me.ToolStripLabel6.Text = "Ubicación"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(59, 36)
        Me.Label16.Text = "Existencia"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripLabel4.Text = "Items"
        '
        'lblitems
        '
        Me.lblitems.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblitems.Name = "lblitems"
        Me.lblitems.Size = New System.Drawing.Size(15, 36)
        Me.lblitems.Text = "0"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(32, 36)
        Me.ToolStripLabel5.Text = "Total"
        '
        'lbltotalpedido
        '
        Me.lbltotalpedido.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalpedido.Name = "lbltotalpedido"
        Me.lbltotalpedido.Size = New System.Drawing.Size(18, 36)
        Me.lbltotalpedido.Text = "0"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(126, 36)
        Me.ToolStripLabel3.Text = "Productos procesables"
        '
        'Tl1
        '
        Me.Tl1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tl1.Name = "Tl1"
        Me.Tl1.Size = New System.Drawing.Size(15, 36)
        Me.Tl1.Text = "0"
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        Me.ToolStripLabel7.Size = New System.Drawing.Size(20, 36)
        Me.ToolStripLabel7.Text = "de"
        '
        'Tl2
        '
        Me.Tl2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tl2.Name = "Tl2"
        Me.Tl2.Size = New System.Drawing.Size(15, 36)
        Me.Tl2.Text = "0"
        '
        'LblUbica
        '
        Me.LblUbica.Name = "LblUbica"
        Me.LblUbica.Size = New System.Drawing.Size(13, 36)
        Me.LblUbica.Text = "0"
        Me.LblUbica.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbx5)
        Me.Panel1.Controls.Add(Me.lbx4)
        Me.Panel1.Controls.Add(Me.lbx3)
        Me.Panel1.Controls.Add(Me.lbx2)
        Me.Panel1.Controls.Add(Me.lbx1)
        Me.Panel1.Location = New System.Drawing.Point(549, 160)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 100)
        Me.Panel1.TabIndex = 219
        Me.Panel1.Visible = False
        '
        'lbx5
        '
        Me.lbx5.AutoSize = True
        Me.lbx5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbx5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbx5.Location = New System.Drawing.Point(97, 11)
        Me.lbx5.Name = "lbx5"
        Me.lbx5.Size = New System.Drawing.Size(15, 16)
        Me.lbx5.TabIndex = 131
        Me.lbx5.Text = "0"
        Me.lbx5.Visible = False
        '
        'lbx4
        '
        Me.lbx4.AutoSize = True
        Me.lbx4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbx4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbx4.Location = New System.Drawing.Point(76, 10)
        Me.lbx4.Name = "lbx4"
        Me.lbx4.Size = New System.Drawing.Size(15, 16)
        Me.lbx4.TabIndex = 130
        Me.lbx4.Text = "0"
        Me.lbx4.Visible = False
        '
        'lbx3
        '
        Me.lbx3.AutoSize = True
        Me.lbx3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbx3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbx3.Location = New System.Drawing.Point(55, 10)
        Me.lbx3.Name = "lbx3"
        Me.lbx3.Size = New System.Drawing.Size(15, 16)
        Me.lbx3.TabIndex = 129
        Me.lbx3.Text = "0"
        Me.lbx3.Visible = False
        '
        'lbx2
        '
        Me.lbx2.AutoSize = True
        Me.lbx2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbx2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbx2.Location = New System.Drawing.Point(34, 11)
        Me.lbx2.Name = "lbx2"
        Me.lbx2.Size = New System.Drawing.Size(15, 16)
        Me.lbx2.TabIndex = 128
        Me.lbx2.Text = "0"
        Me.lbx2.Visible = False
        '
        'lbx1
        '
        Me.lbx1.AutoSize = True
        Me.lbx1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbx1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbx1.Location = New System.Drawing.Point(13, 11)
        Me.lbx1.Name = "lbx1"
        Me.lbx1.Size = New System.Drawing.Size(15, 16)
        Me.lbx1.TabIndex = 127
        Me.lbx1.Text = "0"
        Me.lbx1.Visible = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.pb1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label113, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 63)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(793, 434)
        Me.TableLayoutPanel1.TabIndex = 219
        '
        'pb1
        '
        Me.pb1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pb1.Location = New System.Drawing.Point(3, 417)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(787, 14)
        Me.pb1.TabIndex = 220
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.SteelBlue
        Me.Label113.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label113.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.White
        Me.Label113.Location = New System.Drawing.Point(3, 0)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(787, 20)
        Me.Label113.TabIndex = 219
        Me.Label113.Text = "Pedidos Remotos - Obtenidos de la Tienda virtual"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LblCant)
        Me.Panel2.Controls.Add(Me.lblelcolor)
        Me.Panel2.Controls.Add(Me.lbllatalla)
        Me.Panel2.Controls.Add(Me.lblfechalote)
        Me.Panel2.Controls.Add(Me.lblnlote)
        Me.Panel2.Location = New System.Drawing.Point(468, 301)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(125, 68)
        Me.Panel2.TabIndex = 220
        Me.Panel2.Visible = False
        '
        'LblCant
        '
        Me.LblCant.BackColor = System.Drawing.Color.Yellow
        Me.LblCant.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCant.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCant.Location = New System.Drawing.Point(13, 46)
        Me.LblCant.Name = "LblCant"
        Me.LblCant.Size = New System.Drawing.Size(31, 22)
        Me.LblCant.TabIndex = 144
        Me.LblCant.Text = "0"
        Me.LblCant.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblCant.Visible = False
        '
        'lblelcolor
        '
        Me.lblelcolor.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lblelcolor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblelcolor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblelcolor.Location = New System.Drawing.Point(87, 31)
        Me.lblelcolor.Name = "lblelcolor"
        Me.lblelcolor.Size = New System.Drawing.Size(31, 22)
        Me.lblelcolor.TabIndex = 143
        Me.lblelcolor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblelcolor.Visible = False
        '
        'lbllatalla
        '
        Me.lbllatalla.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lbllatalla.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbllatalla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllatalla.Location = New System.Drawing.Point(50, 31)
        Me.lbllatalla.Name = "lbllatalla"
        Me.lbllatalla.Size = New System.Drawing.Size(31, 22)
        Me.lbllatalla.TabIndex = 142
        Me.lbllatalla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbllatalla.Visible = False
        '
        'lblfechalote
        '
        Me.lblfechalote.BackColor = System.Drawing.Color.Yellow
        Me.lblfechalote.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblfechalote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfechalote.Location = New System.Drawing.Point(50, 9)
        Me.lblfechalote.Name = "lblfechalote"
        Me.lblfechalote.Size = New System.Drawing.Size(31, 22)
        Me.lblfechalote.TabIndex = 141
        Me.lblfechalote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblfechalote.Visible = False
        '
        'lblnlote
        '
        Me.lblnlote.BackColor = System.Drawing.Color.Yellow
        Me.lblnlote.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblnlote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnlote.Location = New System.Drawing.Point(13, 9)
        Me.lblnlote.Name = "lblnlote"
        Me.lblnlote.Size = New System.Drawing.Size(31, 22)
        Me.lblnlote.TabIndex = 140
        Me.lblnlote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblnlote.Visible = False
        '
        'lblSealer
        '
        Me.lblSealer.Name = "lblSealer"
        Me.lblSealer.Size = New System.Drawing.Size(22, 36)
        Me.lblSealer.Text = "Dir"
        Me.lblSealer.Visible = False
        '
        'PedidosRemotos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(793, 497)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PedidosRemotos"
        Me.Text = "Pedidos de Tienda Virtual"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.mc1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.Db2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DevolverToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mc1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlrefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblpedido As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Db1 As DataGridView
    Friend WithEvents Db2 As DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbx5 As System.Windows.Forms.Label
    Friend WithEvents lbx4 As System.Windows.Forms.Label
    Friend WithEvents lbx3 As System.Windows.Forms.Label
    Friend WithEvents lbx2 As System.Windows.Forms.Label
    Friend WithEvents lbx1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlprocesar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblitems As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lbltotalpedido As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LblRifCl As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LblNombreCl As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LblDirCL As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LblTelcl As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LblEmailCl As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Tl1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel7 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Tl2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents pb1 As ProgressBar
    Friend WithEvents mnuselubicacion As ToolStripMenuItem
    Friend WithEvents ExistenciaLocalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnudep1 As ToolStripMenuItem
    Friend WithEvents mnudep2 As ToolStripMenuItem
    Friend WithEvents mnudep3 As ToolStripMenuItem
    Friend WithEvents mnudep4 As ToolStripMenuItem
    Friend WithEvents mnudep5 As ToolStripMenuItem
    Friend WithEvents mnudep6 As ToolStripMenuItem
    Friend WithEvents mnudep7 As ToolStripMenuItem
    Friend WithEvents mnudep8 As ToolStripMenuItem
    Friend WithEvents mnudep9 As ToolStripMenuItem
    Friend WithEvents mnudep10 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents ToolStripLabel6 As ToolStripLabel
    Friend WithEvents Label16 As ToolStripLabel
    Friend WithEvents LblUbica As ToolStripLabel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents lblelcolor As Label
    Friend WithEvents lbllatalla As Label
    Friend WithEvents lblfechalote As Label
    Friend WithEvents lblnlote As Label
    Friend WithEvents LblCant As Label
    Friend WithEvents lblSealer As ToolStripLabel
End Class
