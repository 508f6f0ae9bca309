Partial Class ExpedientImportation
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExpedientImportation))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblAccion = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbAll = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.TxtRefSearch = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlBuscar = New System.Windows.Forms.ToolStripButton()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblTotalPagosDoc = New System.Windows.Forms.Label()
        Me.DbHisExp = New System.Windows.Forms.DataGridView()
        Me.tlStrMain = New System.Windows.Forms.ToolStrip()
        Me.tlwhere = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuHoyHistDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMesHistDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.RangoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblBuscando = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlPrint2 = New System.Windows.Forms.ToolStripButton()
        Me.TlExport2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TB1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.CmbCalculo = New System.Windows.Forms.ComboBox()
        Me.CmbStatusProgreso = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.CmbClientePropio = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TxtObseracionesSecond = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.cmbEstatus = New System.Windows.Forms.ComboBox()
        Me.cmbCanalSidnuea = New System.Windows.Forms.ComboBox()
        Me.txtAduanaSidnuea = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtCargaSidnuea = New System.Windows.Forms.TextBox()
        Me.cmbTipoEmbarque = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TxtEnvases = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbPrioridad = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtContenidoMain = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtFuncionarioReceptor = New System.Windows.Forms.TextBox()
        Me.TxtObservacionesPpal = New System.Windows.Forms.TextBox()
        Me.DateRecepcion = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPesoBruto = New System.Windows.Forms.TextBox()
        Me.txtPesoNeto = New System.Windows.Forms.TextBox()
        Me.cmbLiquidacion = New System.Windows.Forms.ComboBox()
        Me.cmbdeclaracion = New System.Windows.Forms.ComboBox()
        Me.cmbValoracion = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TxtValorCif = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtOrigen = New System.Windows.Forms.TextBox()
        Me.txtProcedncia = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtAdquisicio = New System.Windows.Forms.TextBox()
        Me.txtEmbarque = New System.Windows.Forms.TextBox()
        Me.txtAduanaRecibe = New System.Windows.Forms.TextBox()
        Me.txtEntrega = New System.Windows.Forms.TextBox()
        Me.txtMarcas = New System.Windows.Forms.TextBox()
        Me.TxtBultos = New System.Windows.Forms.TextBox()
        Me.DateEmbarque = New System.Windows.Forms.DateTimePicker()
        Me.DateETA = New System.Windows.Forms.DateTimePicker()
        Me.DateLLegada = New System.Windows.Forms.DateTimePicker()
        Me.DateOperaciom = New System.Windows.Forms.DateTimePicker()
        Me.TlP1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblIdCliente = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtVehiculo = New System.Windows.Forms.TextBox()
        Me.TxtEmbarcador = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtRifCustomer = New System.Windows.Forms.TextBox()
        Me.BtnSearchCustomer = New System.Windows.Forms.Button()
        Me.txtReferencia = New System.Windows.Forms.TextBox()
        Me.txtblGuia = New System.Windows.Forms.TextBox()
        Me.txtCustomer = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TxtExpediente = New System.Windows.Forms.TextBox()
        Me.TxtValorador = New System.Windows.Forms.TextBox()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.TlNewExp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtMainexpe = New System.Windows.Forms.ToolStripLabel()
        Me.lblIdExpediente = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlEdit = New System.Windows.Forms.ToolStripButton()
        Me.TlKill = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlSalvar = New System.Windows.Forms.ToolStripButton()
        Me.TlCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.tbAll.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.DbHisExp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlStrMain.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TB1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TlP1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.lblAccion, Me.ToolStripSeparator1, Me.ToolStripButton8})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(815, 39)
        Me.ToolStrip1.TabIndex = 218
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.AutoSize = False
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Maroon
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(500, 36)
        Me.ToolStripLabel1.Text = "Expedientes de Importación"
        '
        'lblAccion
        '
        Me.lblAccion.Name = "lblAccion"
        Me.lblAccion.Size = New System.Drawing.Size(13, 36)
        Me.lblAccion.Text = "0"
        Me.lblAccion.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = My.Resources.Resources.door_out
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(36, 36)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(815, 24)
        Me.MenuStrip1.TabIndex = 219
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(112, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'tbAll
        '
        Me.tbAll.Controls.Add(Me.TabPage5)
        Me.tbAll.Controls.Add(Me.TabPage7)
        Me.tbAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbAll.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.tbAll.Location = New System.Drawing.Point(0, 63)
        Me.tbAll.Name = "tbAll"
        Me.tbAll.SelectedIndex = 0
        Me.tbAll.Size = New System.Drawing.Size(815, 502)
        Me.tbAll.TabIndex = 220
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage5.Location = New System.Drawing.Point(4, 26)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(807, 472)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "Expedientes Listados"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel5, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel6, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.DbHisExp, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.tlStrMain, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(807, 472)
        Me.TableLayoutPanel3.TabIndex = 13
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 5
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 411.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.ToolStrip4, 4, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.date1, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.date2, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label24, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label23, 2, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 43)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(801, 42)
        Me.TableLayoutPanel5.TabIndex = 21
        '
        'ToolStrip4
        '
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me.ToolStripLabel4, Me.TxtRefSearch, Me.ToolStripSeparator21, Me.TlBuscar})
        Me.ToolStrip4.Location = New System.Drawing.Point(390, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(411, 39)
        Me.ToolStrip4.TabIndex = 48
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(90, 36)
        Me.ToolStripLabel4.Text = "Expediente Nro."
        '
        'TxtRefSearch
        '
        Me.TxtRefSearch.AutoSize = False
        Me.TxtRefSearch.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TxtRefSearch.Name = "TxtRefSearch"
        Me.TxtRefSearch.Size = New System.Drawing.Size(200, 39)
        Me.TxtRefSearch.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(6, 39)
        '
        'TlBuscar
        '
        Me.TlBuscar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TlBuscar.Image = My.Resources.Resources.application_form_magnify
        Me.TlBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlBuscar.Name = "TlBuscar"
        Me.TlBuscar.Size = New System.Drawing.Size(36, 36)
        Me.TlBuscar.ToolTipText = "Buscar Expediente por fecha de operación o Nro de expediente"
        '
        'date1
        '
        Me.date1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.date1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date1.Location = New System.Drawing.Point(66, 3)
        Me.date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(123, 29)
        Me.date1.TabIndex = 46
        '
        'date2
        '
        Me.date2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.date2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date2.Location = New System.Drawing.Point(264, 3)
        Me.date2.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(123, 29)
        Me.date2.TabIndex = 47
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label24.Location = New System.Drawing.Point(3, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(57, 42)
        Me.Label24.TabIndex = 44
        Me.Label24.Text = "Desde"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Location = New System.Drawing.Point(195, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(63, 42)
        Me.Label23.TabIndex = 45
        Me.Label23.Text = "Hasta"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 232.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 569.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label26, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTotalPagosDoc, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 442)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(801, 27)
        Me.TableLayoutPanel6.TabIndex = 19
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Gainsboro
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label26.Location = New System.Drawing.Point(3, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(226, 27)
        Me.Label26.TabIndex = 107
        Me.Label26.Text = "Documentos Listados"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalPagosDoc
        '
        Me.lblTotalPagosDoc.BackColor = System.Drawing.Color.Gray
        Me.lblTotalPagosDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotalPagosDoc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPagosDoc.ForeColor = System.Drawing.Color.Gold
        Me.lblTotalPagosDoc.Location = New System.Drawing.Point(235, 0)
        Me.lblTotalPagosDoc.Name = "lblTotalPagosDoc"
        Me.lblTotalPagosDoc.Size = New System.Drawing.Size(563, 27)
        Me.lblTotalPagosDoc.TabIndex = 110
        Me.lblTotalPagosDoc.Text = "0"
        Me.lblTotalPagosDoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DbHisExp
        '
        Me.DbHisExp.AllowUserToAddRows = False
        Me.DbHisExp.AllowUserToDeleteRows = False
        Me.DbHisExp.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.DbHisExp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbHisExp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbHisExp.Location = New System.Drawing.Point(3, 91)
        Me.DbHisExp.MultiSelect = False
        Me.DbHisExp.Name = "DbHisExp"
        Me.DbHisExp.ReadOnly = True
        Me.DbHisExp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbHisExp.Size = New System.Drawing.Size(801, 345)
        Me.DbHisExp.TabIndex = 17
        '
        'tlStrMain
        '
        Me.tlStrMain.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tlStrMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlwhere, Me.ToolStripSeparator32, Me.lblBuscando, Me.ToolStripSeparator33, Me.TlPrint2, Me.TlExport2, Me.ToolStripSeparator20})
        Me.tlStrMain.Location = New System.Drawing.Point(0, 0)
        Me.tlStrMain.Name = "tlStrMain"
        Me.tlStrMain.Size = New System.Drawing.Size(807, 39)
        Me.tlStrMain.TabIndex = 14
        Me.tlStrMain.Text = "ToolStrip7"
        '
        'tlwhere
        '
        Me.tlwhere.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHoyHistDoc, Me.mnuMesHistDoc, Me.RangoToolStripMenuItem})
        Me.tlwhere.Image = My.Resources.Resources.date_magnify
        Me.tlwhere.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlwhere.Name = "tlwhere"
        Me.tlwhere.Size = New System.Drawing.Size(74, 36)
        Me.tlwhere.Text = "Hoy"
        Me.tlwhere.ToolTipText = "Parametros de consulta"
        '
        'mnuHoyHistDoc
        '
        Me.mnuHoyHistDoc.Name = "mnuHoyHistDoc"
        Me.mnuHoyHistDoc.Size = New System.Drawing.Size(133, 22)
        Me.mnuHoyHistDoc.Text = "Hoy"
        '
        'mnuMesHistDoc
        '
        Me.mnuMesHistDoc.Name = "mnuMesHistDoc"
        Me.mnuMesHistDoc.Size = New System.Drawing.Size(133, 22)
        Me.mnuMesHistDoc.Text = "Mes Actual"
        '
        'RangoToolStripMenuItem
        '
        Me.RangoToolStripMenuItem.Name = "RangoToolStripMenuItem"
        Me.RangoToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.RangoToolStripMenuItem.Text = "Rango"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(6, 39)
        '
        'lblBuscando
        '
        Me.lblBuscando.AutoSize = False
        Me.lblBuscando.Name = "lblBuscando"
        Me.lblBuscando.Size = New System.Drawing.Size(300, 36)
        Me.lblBuscando.Text = "Listado"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(6, 39)
        '
        'TlPrint2
        '
        Me.TlPrint2.Image = My.Resources.Resources.printer_empty
        Me.TlPrint2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlPrint2.Name = "TlPrint2"
        Me.TlPrint2.Size = New System.Drawing.Size(36, 36)
        Me.TlPrint2.ToolTipText = "Imprimir"
        '
        'TlExport2
        '
        Me.TlExport2.Image = My.Resources.Resources.arrow_switch
        Me.TlExport2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlExport2.Name = "TlExport2"
        Me.TlExport2.Size = New System.Drawing.Size(36, 36)
        Me.TlExport2.ToolTipText = "Exportar Consulta"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(6, 39)
        '
        'TabPage7
        '
        Me.TabPage7.AutoScroll = True
        Me.TabPage7.Controls.Add(Me.TB1)
        Me.TabPage7.Location = New System.Drawing.Point(4, 26)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(807, 472)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Detalles de Expediente"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TB1
        '
        Me.TB1.ColumnCount = 1
        Me.TB1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TB1.Controls.Add(Me.TabControl2, 0, 2)
        Me.TB1.Controls.Add(Me.TlP1, 0, 1)
        Me.TB1.Controls.Add(Me.ToolStrip3, 0, 0)
        Me.TB1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TB1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TB1.Location = New System.Drawing.Point(3, 3)
        Me.TB1.Name = "TB1"
        Me.TB1.RowCount = 3
        Me.TB1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.TB1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 114.0!))
        Me.TB1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TB1.Size = New System.Drawing.Size(801, 466)
        Me.TB1.TabIndex = 21
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl2.Location = New System.Drawing.Point(3, 160)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(795, 303)
        Me.TabControl2.TabIndex = 575
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel7)
        Me.TabPage2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(787, 273)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = "Detalles del Proceso"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel1, 0, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 603.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(764, 603)
        Me.TableLayoutPanel7.TabIndex = 574
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel9, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel8, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 179.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 202.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 123.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 189.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(758, 597)
        Me.TableLayoutPanel1.TabIndex = 576
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 6
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.Label35, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label39, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.CmbCalculo, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.CmbStatusProgreso, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Label38, 3, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.CmbClientePropio, 4, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel9.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(3, 507)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(752, 62)
        Me.TableLayoutPanel9.TabIndex = 578
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(3, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(124, 31)
        Me.Label35.TabIndex = 587
        Me.Label35.Text = "Calculo"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(3, 31)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(124, 31)
        Me.Label39.TabIndex = 575
        Me.Label39.Text = "Status Proceso"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbCalculo
        '
        Me.CmbCalculo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmbCalculo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCalculo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbCalculo.FormattingEnabled = True
        Me.CmbCalculo.Location = New System.Drawing.Point(133, 3)
        Me.CmbCalculo.MaxLength = 70
        Me.CmbCalculo.Name = "CmbCalculo"
        Me.CmbCalculo.Size = New System.Drawing.Size(214, 25)
        Me.CmbCalculo.TabIndex = 37
        '
        'CmbStatusProgreso
        '
        Me.CmbStatusProgreso.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmbStatusProgreso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbStatusProgreso.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbStatusProgreso.FormattingEnabled = True
        Me.CmbStatusProgreso.Location = New System.Drawing.Point(133, 34)
        Me.CmbStatusProgreso.MaxLength = 70
        Me.CmbStatusProgreso.Name = "CmbStatusProgreso"
        Me.CmbStatusProgreso.Size = New System.Drawing.Size(214, 25)
        Me.CmbStatusProgreso.TabIndex = 38
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(379, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(124, 31)
        Me.Label38.TabIndex = 609
        Me.Label38.Text = "Cliente propio"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbClientePropio
        '
        Me.CmbClientePropio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmbClientePropio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbClientePropio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbClientePropio.FormattingEnabled = True
        Me.CmbClientePropio.Location = New System.Drawing.Point(509, 3)
        Me.CmbClientePropio.MaxLength = 70
        Me.CmbClientePropio.Name = "CmbClientePropio"
        Me.CmbClientePropio.Size = New System.Drawing.Size(214, 25)
        Me.CmbClientePropio.TabIndex = 39
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 6
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Label12, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label36, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Label37, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label40, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TxtObseracionesSecond, 4, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label41, 3, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.cmbEstatus, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.cmbCanalSidnuea, 4, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.txtAduanaSidnuea, 4, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.Label45, 3, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.txtCargaSidnuea, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.cmbTipoEmbarque, 1, 1)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 384)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 4
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(752, 117)
        Me.TableLayoutPanel8.TabIndex = 577
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(124, 29)
        Me.Label12.TabIndex = 587
        Me.Label12.Text = "Estatus"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(3, 58)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(124, 29)
        Me.Label36.TabIndex = 579
        Me.Label36.Text = "Sidunea carga KG"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(3, 29)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(124, 29)
        Me.Label37.TabIndex = 575
        Me.Label37.Text = "Tipo de embarque"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(379, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(124, 29)
        Me.Label40.TabIndex = 591
        Me.Label40.Text = "Observaciones"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtObseracionesSecond
        '
        Me.TxtObseracionesSecond.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtObseracionesSecond.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtObseracionesSecond.Location = New System.Drawing.Point(509, 3)
        Me.TxtObseracionesSecond.MaxLength = 70
        Me.TxtObseracionesSecond.Multiline = True
        Me.TxtObseracionesSecond.Name = "TxtObseracionesSecond"
        Me.TableLayoutPanel8.SetRowSpan(Me.TxtObseracionesSecond, 2)
        Me.TxtObseracionesSecond.Size = New System.Drawing.Size(214, 52)
        Me.TxtObseracionesSecond.TabIndex = 34
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(379, 58)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(124, 29)
        Me.Label41.TabIndex = 592
        Me.Label41.Text = "Canal Sidunea"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbEstatus
        '
        Me.cmbEstatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbEstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstatus.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEstatus.FormattingEnabled = True
        Me.cmbEstatus.Location = New System.Drawing.Point(133, 3)
        Me.cmbEstatus.MaxLength = 70
        Me.cmbEstatus.Name = "cmbEstatus"
        Me.cmbEstatus.Size = New System.Drawing.Size(214, 25)
        Me.cmbEstatus.TabIndex = 31
        '
        'cmbCanalSidnuea
        '
        Me.cmbCanalSidnuea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCanalSidnuea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCanalSidnuea.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCanalSidnuea.FormattingEnabled = True
        Me.cmbCanalSidnuea.Location = New System.Drawing.Point(509, 61)
        Me.cmbCanalSidnuea.MaxLength = 70
        Me.cmbCanalSidnuea.Name = "cmbCanalSidnuea"
        Me.cmbCanalSidnuea.Size = New System.Drawing.Size(214, 25)
        Me.cmbCanalSidnuea.TabIndex = 35
        '
        'txtAduanaSidnuea
        '
        Me.txtAduanaSidnuea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAduanaSidnuea.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAduanaSidnuea.Location = New System.Drawing.Point(509, 90)
        Me.txtAduanaSidnuea.MaxLength = 30
        Me.txtAduanaSidnuea.Name = "txtAduanaSidnuea"
        Me.txtAduanaSidnuea.Size = New System.Drawing.Size(214, 25)
        Me.txtAduanaSidnuea.TabIndex = 36
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label45.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(379, 87)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(124, 30)
        Me.Label45.TabIndex = 607
        Me.Label45.Text = "Aduana Sidunea"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCargaSidnuea
        '
        Me.txtCargaSidnuea.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtCargaSidnuea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCargaSidnuea.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCargaSidnuea.Location = New System.Drawing.Point(133, 61)
        Me.txtCargaSidnuea.MaxLength = 30
        Me.txtCargaSidnuea.Name = "txtCargaSidnuea"
        Me.txtCargaSidnuea.Size = New System.Drawing.Size(214, 25)
        Me.txtCargaSidnuea.TabIndex = 33
        Me.txtCargaSidnuea.Text = "0"
        Me.txtCargaSidnuea.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbTipoEmbarque
        '
        Me.cmbTipoEmbarque.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbTipoEmbarque.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoEmbarque.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoEmbarque.FormattingEnabled = True
        Me.cmbTipoEmbarque.Location = New System.Drawing.Point(133, 32)
        Me.cmbTipoEmbarque.MaxLength = 70
        Me.cmbTipoEmbarque.Name = "cmbTipoEmbarque"
        Me.cmbTipoEmbarque.Size = New System.Drawing.Size(214, 25)
        Me.cmbTipoEmbarque.TabIndex = 32
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 6
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.TxtEnvases, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label4, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbPrioridad, 4, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label6, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Label7, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.Label8, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtContenidoMain, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label11, 3, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label15, 3, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Label29, 3, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.txtFuncionarioReceptor, 4, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.TxtObservacionesPpal, 4, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.DateRecepcion, 4, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.Label10, 3, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.txtPesoBruto, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtPesoNeto, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbLiquidacion, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbdeclaracion, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbValoracion, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.Label42, 0, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.TxtValorCif, 1, 6)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 182)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 7
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(752, 196)
        Me.TableLayoutPanel4.TabIndex = 576
        '
        'TxtEnvases
        '
        Me.TxtEnvases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtEnvases.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEnvases.Location = New System.Drawing.Point(133, 3)
        Me.TxtEnvases.MaxLength = 20
        Me.TxtEnvases.Name = "TxtEnvases"
        Me.TxtEnvases.Size = New System.Drawing.Size(214, 25)
        Me.TxtEnvases.TabIndex = 20
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 28)
        Me.Label2.TabIndex = 587
        Me.Label2.Text = "Envases"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(3, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 28)
        Me.Label3.TabIndex = 583
        Me.Label3.Text = "Liquidación"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(3, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(124, 28)
        Me.Label4.TabIndex = 579
        Me.Label4.Text = "Peso Neto en KG"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPrioridad
        '
        Me.cmbPrioridad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPrioridad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrioridad.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPrioridad.FormattingEnabled = True
        Me.cmbPrioridad.Location = New System.Drawing.Point(509, 171)
        Me.cmbPrioridad.MaxLength = 70
        Me.cmbPrioridad.Name = "cmbPrioridad"
        Me.cmbPrioridad.Size = New System.Drawing.Size(214, 25)
        Me.cmbPrioridad.TabIndex = 30
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(3, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(124, 28)
        Me.Label5.TabIndex = 575
        Me.Label5.Text = "Peso Bruto en KG"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(3, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 28)
        Me.Label6.TabIndex = 589
        Me.Label6.Text = "Declaración"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(3, 140)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(124, 28)
        Me.Label7.TabIndex = 590
        Me.Label7.Text = "Valoración"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(379, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(124, 28)
        Me.Label8.TabIndex = 591
        Me.Label8.Text = "Contenido"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtContenidoMain
        '
        Me.txtContenidoMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtContenidoMain.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContenidoMain.Location = New System.Drawing.Point(509, 3)
        Me.txtContenidoMain.MaxLength = 80
        Me.txtContenidoMain.Multiline = True
        Me.txtContenidoMain.Name = "txtContenidoMain"
        Me.TableLayoutPanel4.SetRowSpan(Me.txtContenidoMain, 2)
        Me.txtContenidoMain.Size = New System.Drawing.Size(214, 50)
        Me.txtContenidoMain.TabIndex = 26
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(379, 56)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(124, 28)
        Me.Label11.TabIndex = 592
        Me.Label11.Text = "Observación"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(379, 112)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(124, 28)
        Me.Label15.TabIndex = 594
        Me.Label15.Text = "Funcionario R."
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(379, 140)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(124, 28)
        Me.Label29.TabIndex = 595
        Me.Label29.Text = "Fecha recepción"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFuncionarioReceptor
        '
        Me.txtFuncionarioReceptor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFuncionarioReceptor.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFuncionarioReceptor.Location = New System.Drawing.Point(509, 115)
        Me.txtFuncionarioReceptor.MaxLength = 40
        Me.txtFuncionarioReceptor.Name = "txtFuncionarioReceptor"
        Me.txtFuncionarioReceptor.Size = New System.Drawing.Size(214, 25)
        Me.txtFuncionarioReceptor.TabIndex = 28
        '
        'TxtObservacionesPpal
        '
        Me.TxtObservacionesPpal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtObservacionesPpal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtObservacionesPpal.Location = New System.Drawing.Point(509, 59)
        Me.TxtObservacionesPpal.MaxLength = 70
        Me.TxtObservacionesPpal.Multiline = True
        Me.TxtObservacionesPpal.Name = "TxtObservacionesPpal"
        Me.TableLayoutPanel4.SetRowSpan(Me.TxtObservacionesPpal, 2)
        Me.TxtObservacionesPpal.Size = New System.Drawing.Size(214, 50)
        Me.TxtObservacionesPpal.TabIndex = 27
        '
        'DateRecepcion
        '
        Me.DateRecepcion.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.DateRecepcion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateRecepcion.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateRecepcion.Location = New System.Drawing.Point(509, 143)
        Me.DateRecepcion.Name = "DateRecepcion"
        Me.DateRecepcion.Size = New System.Drawing.Size(214, 25)
        Me.DateRecepcion.TabIndex = 29
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(379, 168)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(124, 28)
        Me.Label10.TabIndex = 605
        Me.Label10.Text = "Prioridad"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPesoBruto
        '
        Me.txtPesoBruto.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtPesoBruto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPesoBruto.Location = New System.Drawing.Point(133, 31)
        Me.txtPesoBruto.MaxLength = 10
        Me.txtPesoBruto.Name = "txtPesoBruto"
        Me.txtPesoBruto.Size = New System.Drawing.Size(214, 25)
        Me.txtPesoBruto.TabIndex = 21
        Me.txtPesoBruto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPesoNeto
        '
        Me.txtPesoNeto.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtPesoNeto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPesoNeto.Location = New System.Drawing.Point(133, 59)
        Me.txtPesoNeto.MaxLength = 10
        Me.txtPesoNeto.Name = "txtPesoNeto"
        Me.txtPesoNeto.Size = New System.Drawing.Size(214, 25)
        Me.txtPesoNeto.TabIndex = 22
        Me.txtPesoNeto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbLiquidacion
        '
        Me.cmbLiquidacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLiquidacion.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLiquidacion.FormattingEnabled = True
        Me.cmbLiquidacion.Location = New System.Drawing.Point(133, 87)
        Me.cmbLiquidacion.MaxLength = 70
        Me.cmbLiquidacion.Name = "cmbLiquidacion"
        Me.cmbLiquidacion.Size = New System.Drawing.Size(214, 25)
        Me.cmbLiquidacion.TabIndex = 23
        '
        'cmbdeclaracion
        '
        Me.cmbdeclaracion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdeclaracion.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbdeclaracion.FormattingEnabled = True
        Me.cmbdeclaracion.Location = New System.Drawing.Point(133, 115)
        Me.cmbdeclaracion.MaxLength = 70
        Me.cmbdeclaracion.Name = "cmbdeclaracion"
        Me.cmbdeclaracion.Size = New System.Drawing.Size(214, 25)
        Me.cmbdeclaracion.TabIndex = 24
        '
        'cmbValoracion
        '
        Me.cmbValoracion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbValoracion.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbValoracion.FormattingEnabled = True
        Me.cmbValoracion.Location = New System.Drawing.Point(133, 143)
        Me.cmbValoracion.MaxLength = 70
        Me.cmbValoracion.Name = "cmbValoracion"
        Me.cmbValoracion.Size = New System.Drawing.Size(214, 25)
        Me.cmbValoracion.TabIndex = 25
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(3, 168)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(124, 28)
        Me.Label42.TabIndex = 606
        Me.Label42.Text = "Valor CIF"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtValorCif
        '
        Me.TxtValorCif.BackColor = System.Drawing.Color.AntiqueWhite
        Me.TxtValorCif.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtValorCif.Location = New System.Drawing.Point(133, 171)
        Me.TxtValorCif.MaxLength = 10
        Me.TxtValorCif.Name = "TxtValorCif"
        Me.TxtValorCif.Size = New System.Drawing.Size(214, 25)
        Me.TxtValorCif.TabIndex = 607
        Me.TxtValorCif.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label17, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label30, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label31, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label28, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label19, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtOrigen, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtProcedncia, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label25, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label32, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label33, 3, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label34, 3, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.txtAdquisicio, 4, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtEmbarque, 4, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtAduanaRecibe, 4, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txtEntrega, 4, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.txtMarcas, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.TxtBultos, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.DateEmbarque, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.DateETA, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.DateLLegada, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.DateOperaciom, 1, 3)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 6
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(752, 173)
        Me.TableLayoutPanel2.TabIndex = 575
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(124, 28)
        Me.Label9.TabIndex = 587
        Me.Label9.Text = "Fecha Embarque"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(3, 84)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(124, 28)
        Me.Label13.TabIndex = 583
        Me.Label13.Text = "Fecha Operación"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(3, 56)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(124, 28)
        Me.Label14.TabIndex = 579
        Me.Label14.Text = "Fecha Llegada"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(3, 28)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(124, 28)
        Me.Label17.TabIndex = 575
        Me.Label17.Text = "Fecha E.T.A."
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(3, 112)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(124, 28)
        Me.Label30.TabIndex = 589
        Me.Label30.Text = "Marcas"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(3, 140)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(124, 33)
        Me.Label31.TabIndex = 590
        Me.Label31.Text = "Bultos Qty"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(379, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(124, 28)
        Me.Label28.TabIndex = 591
        Me.Label28.Text = "Origen"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(379, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(124, 28)
        Me.Label19.TabIndex = 584
        Me.Label19.Text = "Procedencia"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrigen
        '
        Me.txtOrigen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOrigen.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrigen.Location = New System.Drawing.Point(509, 3)
        Me.txtOrigen.MaxLength = 30
        Me.txtOrigen.Name = "txtOrigen"
        Me.txtOrigen.Size = New System.Drawing.Size(214, 25)
        Me.txtOrigen.TabIndex = 14
        '
        'txtProcedncia
        '
        Me.txtProcedncia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtProcedncia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProcedncia.Location = New System.Drawing.Point(509, 31)
        Me.txtProcedncia.MaxLength = 30
        Me.txtProcedncia.Name = "txtProcedncia"
        Me.txtProcedncia.Size = New System.Drawing.Size(214, 25)
        Me.txtProcedncia.TabIndex = 15
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(379, 56)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(124, 28)
        Me.Label25.TabIndex = 592
        Me.Label25.Text = "Adquisición"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(379, 84)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(124, 28)
        Me.Label32.TabIndex = 593
        Me.Label32.Text = "Lugar Embarque"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(379, 112)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(124, 28)
        Me.Label33.TabIndex = 594
        Me.Label33.Text = "Aduana Receptora"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(379, 140)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(124, 33)
        Me.Label34.TabIndex = 595
        Me.Label34.Text = "Lugar Entrega"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAdquisicio
        '
        Me.txtAdquisicio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAdquisicio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdquisicio.Location = New System.Drawing.Point(509, 59)
        Me.txtAdquisicio.MaxLength = 30
        Me.txtAdquisicio.Name = "txtAdquisicio"
        Me.txtAdquisicio.Size = New System.Drawing.Size(214, 25)
        Me.txtAdquisicio.TabIndex = 16
        '
        'txtEmbarque
        '
        Me.txtEmbarque.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEmbarque.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmbarque.Location = New System.Drawing.Point(509, 87)
        Me.txtEmbarque.MaxLength = 30
        Me.txtEmbarque.Name = "txtEmbarque"
        Me.txtEmbarque.Size = New System.Drawing.Size(214, 25)
        Me.txtEmbarque.TabIndex = 17
        '
        'txtAduanaRecibe
        '
        Me.txtAduanaRecibe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAduanaRecibe.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAduanaRecibe.Location = New System.Drawing.Point(509, 115)
        Me.txtAduanaRecibe.MaxLength = 30
        Me.txtAduanaRecibe.Name = "txtAduanaRecibe"
        Me.txtAduanaRecibe.Size = New System.Drawing.Size(214, 25)
        Me.txtAduanaRecibe.TabIndex = 18
        '
        'txtEntrega
        '
        Me.txtEntrega.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEntrega.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntrega.Location = New System.Drawing.Point(509, 143)
        Me.txtEntrega.MaxLength = 30
        Me.txtEntrega.Name = "txtEntrega"
        Me.txtEntrega.Size = New System.Drawing.Size(214, 25)
        Me.txtEntrega.TabIndex = 19
        '
        'txtMarcas
        '
        Me.txtMarcas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMarcas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMarcas.Location = New System.Drawing.Point(133, 115)
        Me.txtMarcas.MaxLength = 30
        Me.txtMarcas.Name = "txtMarcas"
        Me.txtMarcas.Size = New System.Drawing.Size(214, 25)
        Me.txtMarcas.TabIndex = 12
        '
        'TxtBultos
        '
        Me.TxtBultos.BackColor = System.Drawing.Color.AntiqueWhite
        Me.TxtBultos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtBultos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBultos.Location = New System.Drawing.Point(133, 143)
        Me.TxtBultos.MaxLength = 10
        Me.TxtBultos.Name = "TxtBultos"
        Me.TxtBultos.Size = New System.Drawing.Size(214, 25)
        Me.TxtBultos.TabIndex = 13
        Me.TxtBultos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DateEmbarque
        '
        Me.DateEmbarque.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.DateEmbarque.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateEmbarque.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateEmbarque.Location = New System.Drawing.Point(133, 3)
        Me.DateEmbarque.Name = "DateEmbarque"
        Me.DateEmbarque.Size = New System.Drawing.Size(214, 25)
        Me.DateEmbarque.TabIndex = 8
        '
        'DateETA
        '
        Me.DateETA.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.DateETA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateETA.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateETA.Location = New System.Drawing.Point(133, 31)
        Me.DateETA.Name = "DateETA"
        Me.DateETA.Size = New System.Drawing.Size(214, 25)
        Me.DateETA.TabIndex = 9
        '
        'DateLLegada
        '
        Me.DateLLegada.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.DateLLegada.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateLLegada.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateLLegada.Location = New System.Drawing.Point(133, 59)
        Me.DateLLegada.Name = "DateLLegada"
        Me.DateLLegada.Size = New System.Drawing.Size(214, 25)
        Me.DateLLegada.TabIndex = 10
        '
        'DateOperaciom
        '
        Me.DateOperaciom.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.DateOperaciom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateOperaciom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateOperaciom.Location = New System.Drawing.Point(133, 87)
        Me.DateOperaciom.Name = "DateOperaciom"
        Me.DateOperaciom.Size = New System.Drawing.Size(214, 25)
        Me.DateOperaciom.TabIndex = 11
        '
        'TlP1
        '
        Me.TlP1.ColumnCount = 6
        Me.TlP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TlP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TlP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TlP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 116.0!))
        Me.TlP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TlP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TlP1.Controls.Add(Me.lblIdCliente, 5, 1)
        Me.TlP1.Controls.Add(Me.Label21, 0, 3)
        Me.TlP1.Controls.Add(Me.Label18, 0, 2)
        Me.TlP1.Controls.Add(Me.Label22, 3, 3)
        Me.TlP1.Controls.Add(Me.Label20, 3, 2)
        Me.TlP1.Controls.Add(Me.txtVehiculo, 4, 3)
        Me.TlP1.Controls.Add(Me.TxtEmbarcador, 4, 2)
        Me.TlP1.Controls.Add(Me.Label16, 3, 0)
        Me.TlP1.Controls.Add(Me.txtRifCustomer, 4, 0)
        Me.TlP1.Controls.Add(Me.BtnSearchCustomer, 5, 0)
        Me.TlP1.Controls.Add(Me.txtReferencia, 1, 3)
        Me.TlP1.Controls.Add(Me.txtblGuia, 1, 2)
        Me.TlP1.Controls.Add(Me.txtCustomer, 4, 1)
        Me.TlP1.Controls.Add(Me.Label1, 0, 0)
        Me.TlP1.Controls.Add(Me.Label27, 0, 1)
        Me.TlP1.Controls.Add(Me.TxtExpediente, 1, 0)
        Me.TlP1.Controls.Add(Me.TxtValorador, 1, 1)
        Me.TlP1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TlP1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TlP1.Location = New System.Drawing.Point(3, 46)
        Me.TlP1.Name = "TlP1"
        Me.TlP1.RowCount = 4
        Me.TlP1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TlP1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TlP1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TlP1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TlP1.Size = New System.Drawing.Size(795, 108)
        Me.TlP1.TabIndex = 574
        '
        'lblIdCliente
        '
        Me.lblIdCliente.BackColor = System.Drawing.Color.Transparent
        Me.lblIdCliente.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdCliente.ForeColor = System.Drawing.Color.Black
        Me.lblIdCliente.Location = New System.Drawing.Point(765, 27)
        Me.lblIdCliente.Name = "lblIdCliente"
        Me.lblIdCliente.Size = New System.Drawing.Size(27, 27)
        Me.lblIdCliente.TabIndex = 584
        Me.lblIdCliente.Text = "0"
        Me.lblIdCliente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(3, 81)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(124, 27)
        Me.Label21.TabIndex = 583
        Me.Label21.Text = "Referencia"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(3, 54)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(124, 27)
        Me.Label18.TabIndex = 579
        Me.Label18.Text = "BL/Guía"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(404, 81)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(110, 27)
        Me.Label22.TabIndex = 584
        Me.Label22.Text = "Vehiculo"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(404, 54)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(110, 27)
        Me.Label20.TabIndex = 581
        Me.Label20.Text = "Remite Embarque"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVehiculo
        '
        Me.txtVehiculo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVehiculo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVehiculo.Location = New System.Drawing.Point(520, 84)
        Me.txtVehiculo.MaxLength = 60
        Me.txtVehiculo.Name = "txtVehiculo"
        Me.txtVehiculo.Size = New System.Drawing.Size(239, 25)
        Me.txtVehiculo.TabIndex = 7
        '
        'TxtEmbarcador
        '
        Me.TxtEmbarcador.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtEmbarcador.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEmbarcador.Location = New System.Drawing.Point(520, 57)
        Me.TxtEmbarcador.MaxLength = 60
        Me.TxtEmbarcador.Name = "TxtEmbarcador"
        Me.TxtEmbarcador.Size = New System.Drawing.Size(239, 25)
        Me.TxtEmbarcador.TabIndex = 6
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(404, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(110, 27)
        Me.Label16.TabIndex = 578
        Me.Label16.Text = "Cliente"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRifCustomer
        '
        Me.txtRifCustomer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRifCustomer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRifCustomer.Location = New System.Drawing.Point(520, 3)
        Me.txtRifCustomer.MaxLength = 22
        Me.txtRifCustomer.Name = "txtRifCustomer"
        Me.txtRifCustomer.ReadOnly = True
        Me.txtRifCustomer.Size = New System.Drawing.Size(239, 25)
        Me.txtRifCustomer.TabIndex = 588
        '
        'BtnSearchCustomer
        '
        Me.BtnSearchCustomer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnSearchCustomer.Enabled = False
        Me.BtnSearchCustomer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSearchCustomer.Location = New System.Drawing.Point(765, 3)
        Me.BtnSearchCustomer.Name = "BtnSearchCustomer"
        Me.BtnSearchCustomer.Size = New System.Drawing.Size(27, 21)
        Me.BtnSearchCustomer.TabIndex = 5
        Me.BtnSearchCustomer.Text = "..."
        Me.BtnSearchCustomer.UseVisualStyleBackColor = True
        '
        'txtReferencia
        '
        Me.txtReferencia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtReferencia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReferencia.Location = New System.Drawing.Point(133, 84)
        Me.txtReferencia.MaxLength = 20
        Me.txtReferencia.Name = "txtReferencia"
        Me.txtReferencia.Size = New System.Drawing.Size(239, 25)
        Me.txtReferencia.TabIndex = 4
        '
        'txtblGuia
        '
        Me.txtblGuia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtblGuia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtblGuia.Location = New System.Drawing.Point(133, 57)
        Me.txtblGuia.MaxLength = 20
        Me.txtblGuia.Name = "txtblGuia"
        Me.txtblGuia.Size = New System.Drawing.Size(239, 25)
        Me.txtblGuia.TabIndex = 3
        '
        'txtCustomer
        '
        Me.txtCustomer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCustomer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCustomer.Location = New System.Drawing.Point(520, 30)
        Me.txtCustomer.MaxLength = 140
        Me.txtCustomer.Name = "txtCustomer"
        Me.txtCustomer.ReadOnly = True
        Me.txtCustomer.Size = New System.Drawing.Size(239, 25)
        Me.txtCustomer.TabIndex = 590
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 27)
        Me.Label1.TabIndex = 575
        Me.Label1.Text = "Expediente Nro."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(3, 27)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(124, 27)
        Me.Label27.TabIndex = 587
        Me.Label27.Text = "Valorador"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtExpediente
        '
        Me.TxtExpediente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtExpediente.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtExpediente.Location = New System.Drawing.Point(133, 3)
        Me.TxtExpediente.MaxLength = 20
        Me.TxtExpediente.Name = "TxtExpediente"
        Me.TxtExpediente.Size = New System.Drawing.Size(239, 25)
        Me.TxtExpediente.TabIndex = 1
        '
        'TxtValorador
        '
        Me.TxtValorador.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtValorador.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtValorador.Location = New System.Drawing.Point(133, 30)
        Me.TxtValorador.MaxLength = 30
        Me.TxtValorador.Name = "TxtValorador"
        Me.TxtValorador.Size = New System.Drawing.Size(239, 25)
        Me.TxtValorador.TabIndex = 2
        '
        'ToolStrip3
        '
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlNewExp, Me.ToolStripSeparator14, Me.txtMainexpe, Me.lblIdExpediente, Me.ToolStripSeparator18, Me.TlEdit, Me.TlKill, Me.ToolStripSeparator16, Me.ToolStripSeparator15, Me.TlSalvar, Me.TlCancel, Me.ToolStripSeparator19})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(801, 39)
        Me.ToolStrip3.TabIndex = 512
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'TlNewExp
        '
        Me.TlNewExp.Image = My.Resources.Resources.page_white
        Me.TlNewExp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlNewExp.Name = "TlNewExp"
        Me.TlNewExp.Size = New System.Drawing.Size(138, 36)
        Me.TlNewExp.Text = "Nuevo Expediente"
        Me.TlNewExp.ToolTipText = "Crear Nuevo Expediente de Importación"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 39)
        '
        'txtMainexpe
        '
        Me.txtMainexpe.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtMainexpe.ForeColor = System.Drawing.Color.Maroon
        Me.txtMainexpe.Name = "txtMainexpe"
        Me.txtMainexpe.Size = New System.Drawing.Size(124, 36)
        Me.txtMainexpe.Text = "Expediente Número"
        '
        'lblIdExpediente
        '
        Me.lblIdExpediente.AutoSize = False
        Me.lblIdExpediente.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblIdExpediente.Name = "lblIdExpediente"
        Me.lblIdExpediente.Size = New System.Drawing.Size(180, 36)
        Me.lblIdExpediente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 39)
        '
        'TlEdit
        '
        Me.TlEdit.Enabled = False
        Me.TlEdit.Image = My.Resources.Resources.style_edit
        Me.TlEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlEdit.Name = "TlEdit"
        Me.TlEdit.Size = New System.Drawing.Size(36, 36)
        Me.TlEdit.ToolTipText = "Editar Expediente"
        '
        'TlKill
        '
        Me.TlKill.Enabled = False
        Me.TlKill.Image = My.Resources.Resources.cross
        Me.TlKill.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlKill.Name = "TlKill"
        Me.TlKill.Size = New System.Drawing.Size(36, 36)
        Me.TlKill.ToolTipText = "Eliminar Expediente"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 39)
        '
        'TlSalvar
        '
        Me.TlSalvar.Enabled = False
        Me.TlSalvar.Image = My.Resources.Resources.disk
        Me.TlSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlSalvar.Name = "TlSalvar"
        Me.TlSalvar.Size = New System.Drawing.Size(100, 36)
        Me.TlSalvar.Text = "&Almacenar"
        Me.TlSalvar.ToolTipText = "Almacena los cambios"
        '
        'TlCancel
        '
        Me.TlCancel.Enabled = False
        Me.TlCancel.Image = My.Resources.Resources.diskcancel
        Me.TlCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlCancel.Name = "TlCancel"
        Me.TlCancel.Size = New System.Drawing.Size(89, 36)
        Me.TlCancel.Text = "&Cancelar"
        Me.TlCancel.ToolTipText = "Descarta los cambios"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 39)
        '
        'ExpedientImportation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(815, 565)
        Me.Controls.Add(Me.tbAll)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ExpedientImportation"
        Me.Text = "Expediente de Importación Aduanal"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.tbAll.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        CType(Me.DbHisExp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlStrMain.ResumeLayout(False)
        Me.tlStrMain.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TB1.ResumeLayout(False)
        Me.TB1.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TlP1.ResumeLayout(False)
        Me.TlP1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
