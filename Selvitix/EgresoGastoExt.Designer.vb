<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EgresoGastoExt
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EgresoGastoExt))
        Me.ToolHead = New System.Windows.Forms.ToolStrip()
        Me.lbltitle1 = New System.Windows.Forms.ToolStripButton()
        Me.CmbCaja = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.CmbUsuario = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlNew = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlProcesar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuisok = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbmonedagasto = New System.Windows.Forms.ComboBox()
        Me.txtdetalle = New System.Windows.Forms.TextBox()
        Me.txtvalorgasto = New System.Windows.Forms.TextBox()
        Me.LblStatusText = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.lblentra1 = New System.Windows.Forms.Label()
        Me.DbTrasancciones = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.HoyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstaSemanaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MesActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.lbladonde = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.LblMoneda = New System.Windows.Forms.ToolStripLabel()
        Me.Tlmonsel = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tlmonea = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmoneb = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmonec = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlseeDoc = New System.Windows.Forms.ToolStripButton()
        Me.CmdExport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ImpresionNormalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpresiónMinimaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EquipoFiscalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.ToolHead.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.DbTrasancciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolHead
        '
        Me.ToolHead.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ToolHead.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolHead.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolHead.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbltitle1, Me.CmbCaja, Me.ToolStripSeparator7, Me.ToolStripButton2, Me.CmbUsuario, Me.ToolStripSeparator4, Me.ToolStripSeparator2, Me.ToolStripSeparator3, Me.TlNew, Me.ToolStripSeparator5, Me.TlProcesar, Me.ToolStripSeparator1, Me.ToolStripButton1})
        Me.ToolHead.Location = New System.Drawing.Point(0, 24)
        Me.ToolHead.Name = "ToolHead"
        Me.ToolHead.Size = New System.Drawing.Size(694, 39)
        Me.ToolHead.TabIndex = 313
        '
        'lbltitle1
        '
        Me.lbltitle1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbltitle1.Image = My.Resources.Resources.report_user
        Me.lbltitle1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.lbltitle1.Name = "lbltitle1"
        Me.lbltitle1.Size = New System.Drawing.Size(88, 36)
        Me.lbltitle1.Text = "Estación"
        Me.lbltitle1.ToolTipText = "Prepara un Reporte específico"
        '
        'CmbCaja
        '
        Me.CmbCaja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCaja.Enabled = False
        Me.CmbCaja.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CmbCaja.Name = "CmbCaja"
        Me.CmbCaja.Size = New System.Drawing.Size(100, 39)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripButton2.Image = My.Resources.Resources.report_user
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(96, 36)
        Me.ToolStripButton2.Text = "Operador"
        Me.ToolStripButton2.ToolTipText = "Prepara un Reporte específico"
        '
        'CmbUsuario
        '
        Me.CmbUsuario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbUsuario.Enabled = False
        Me.CmbUsuario.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CmbUsuario.Name = "CmbUsuario"
        Me.CmbUsuario.Size = New System.Drawing.Size(110, 39)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'TlNew
        '
        Me.TlNew.Image = My.Resources.Resources.ncdmenos
        Me.TlNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlNew.Name = "TlNew"
        Me.TlNew.Size = New System.Drawing.Size(36, 36)
        Me.TlNew.ToolTipText = "Nuevo Egreso"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'TlProcesar
        '
        Me.TlProcesar.Enabled = False
        Me.TlProcesar.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TlProcesar.ForeColor = System.Drawing.Color.Navy
        Me.TlProcesar.Image = My.Resources.Resources.accept
        Me.TlProcesar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlProcesar.Name = "TlProcesar"
        Me.TlProcesar.Size = New System.Drawing.Size(153, 36)
        Me.TlProcesar.Text = "Procesar Egreso"
        Me.TlProcesar.ToolTipText = "Definir medios y procesar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.door_out
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Cerrar esta Ventana"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(694, 24)
        Me.MenuStrip1.TabIndex = 312
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuisok})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'mnuisok
        '
        Me.mnuisok.Name = "mnuisok"
        Me.mnuisok.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnuisok.Size = New System.Drawing.Size(102, 22)
        Me.mnuisok.Text = "Salir"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel2, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.DbTrasancciones, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ToolStrip2, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 85)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 61.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(694, 387)
        Me.TableLayoutPanel3.TabIndex = 378
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.cmbmonedagasto)
        Me.Panel3.Controls.Add(Me.txtdetalle)
        Me.Panel3.Controls.Add(Me.txtvalorgasto)
        Me.Panel3.Controls.Add(Me.LblStatusText)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(688, 55)
        Me.Panel3.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(9, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(166, 21)
        Me.Label2.TabIndex = 449
        Me.Label2.Text = "Concepto del Egreso"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.Label1.Location = New System.Drawing.Point(484, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 12)
        Me.Label1.TabIndex = 448
        Me.Label1.Text = "Moneda"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbmonedagasto
        '
        Me.cmbmonedagasto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmonedagasto.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbmonedagasto.FormattingEnabled = True
        Me.cmbmonedagasto.Location = New System.Drawing.Point(486, 24)
        Me.cmbmonedagasto.Name = "cmbmonedagasto"
        Me.cmbmonedagasto.Size = New System.Drawing.Size(67, 25)
        Me.cmbmonedagasto.TabIndex = 447
        '
        'txtdetalle
        '
        Me.txtdetalle.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdetalle.Location = New System.Drawing.Point(9, 24)
        Me.txtdetalle.MaxLength = 200
        Me.txtdetalle.Name = "txtdetalle"
        Me.txtdetalle.Size = New System.Drawing.Size(471, 25)
        Me.txtdetalle.TabIndex = 0
        '
        'txtvalorgasto
        '
        Me.txtvalorgasto.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtvalorgasto.Location = New System.Drawing.Point(559, 24)
        Me.txtvalorgasto.MaxLength = 15
        Me.txtvalorgasto.Name = "txtvalorgasto"
        Me.txtvalorgasto.Size = New System.Drawing.Size(120, 25)
        Me.txtvalorgasto.TabIndex = 377
        Me.txtvalorgasto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblStatusText
        '
        Me.LblStatusText.AutoSize = True
        Me.LblStatusText.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LblStatusText.ForeColor = System.Drawing.Color.Maroon
        Me.LblStatusText.Location = New System.Drawing.Point(555, 0)
        Me.LblStatusText.Name = "LblStatusText"
        Me.LblStatusText.Size = New System.Drawing.Size(116, 21)
        Me.LblStatusText.TabIndex = 443
        Me.LblStatusText.Text = "Monto Egreso"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 82.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 277.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label42, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblentra1, 2, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 349)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(688, 35)
        Me.TableLayoutPanel2.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(323, 35)
        Me.Label12.TabIndex = 378
        Me.Label12.Text = "Egresos"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(332, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(76, 35)
        Me.Label42.TabIndex = 381
        Me.Label42.Text = "Bs"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblentra1
        '
        Me.lblentra1.BackColor = System.Drawing.Color.Gainsboro
        Me.lblentra1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblentra1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblentra1.Location = New System.Drawing.Point(414, 0)
        Me.lblentra1.Name = "lblentra1"
        Me.lblentra1.Size = New System.Drawing.Size(271, 35)
        Me.lblentra1.TabIndex = 377
        Me.lblentra1.Text = "0"
        Me.lblentra1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DbTrasancciones
        '
        Me.DbTrasancciones.AllowUserToAddRows = False
        Me.DbTrasancciones.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.DbTrasancciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbTrasancciones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.DbTrasancciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbTrasancciones.Location = New System.Drawing.Point(3, 107)
        Me.DbTrasancciones.MultiSelect = False
        Me.DbTrasancciones.Name = "DbTrasancciones"
        Me.DbTrasancciones.ReadOnly = True
        Me.DbTrasancciones.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbTrasancciones.Size = New System.Drawing.Size(688, 236)
        Me.DbTrasancciones.TabIndex = 447
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Descripcion"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 280
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton10, Me.ToolStripSeparator15, Me.lbladonde, Me.ToolStripSeparator9, Me.LblMoneda, Me.Tlmonsel, Me.ToolStripSeparator16, Me.ToolStripSeparator14, Me.TlseeDoc, Me.CmdExport, Me.ToolStripDropDownButton1})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 61)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(694, 39)
        Me.ToolStrip2.TabIndex = 379
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HoyToolStripMenuItem, Me.EstaSemanaToolStripMenuItem, Me.MesActualToolStripMenuItem})
        Me.ToolStripButton10.Image = My.Resources.Resources.application_form_magnify
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(168, 36)
        Me.ToolStripButton10.Text = "Opciones de Consulta"
        Me.ToolStripButton10.ToolTipText = "Opciones de Consulta de Pagos efectuados"
        '
        'HoyToolStripMenuItem
        '
        Me.HoyToolStripMenuItem.Name = "HoyToolStripMenuItem"
        Me.HoyToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.HoyToolStripMenuItem.Text = "Hoy"
        '
        'EstaSemanaToolStripMenuItem
        '
        Me.EstaSemanaToolStripMenuItem.Name = "EstaSemanaToolStripMenuItem"
        Me.EstaSemanaToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.EstaSemanaToolStripMenuItem.Text = "Esta semana"
        '
        'MesActualToolStripMenuItem
        '
        Me.MesActualToolStripMenuItem.Name = "MesActualToolStripMenuItem"
        Me.MesActualToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.MesActualToolStripMenuItem.Text = "Mes actual"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 39)
        '
        'lbladonde
        '
        Me.lbladonde.ForeColor = System.Drawing.Color.Maroon
        Me.lbladonde.Name = "lbladonde"
        Me.lbladonde.Size = New System.Drawing.Size(71, 36)
        Me.lbladonde.Text = "No Definido"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'LblMoneda
        '
        Me.LblMoneda.AutoSize = False
        Me.LblMoneda.BackColor = System.Drawing.Color.Transparent
        Me.LblMoneda.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblMoneda.ForeColor = System.Drawing.Color.Maroon
        Me.LblMoneda.Name = "LblMoneda"
        Me.LblMoneda.Size = New System.Drawing.Size(35, 36)
        Me.LblMoneda.Text = "Bs."
        Me.LblMoneda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tlmonsel
        '
        Me.Tlmonsel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlmonea, Me.tlmoneb, Me.tlmonec})
        Me.Tlmonsel.Image = My.Resources.Resources.cash
        Me.Tlmonsel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tlmonsel.Name = "Tlmonsel"
        Me.Tlmonsel.Size = New System.Drawing.Size(45, 36)
        Me.Tlmonsel.ToolTipText = "Ver totales en distinta moneda"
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
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 39)
        '
        'TlseeDoc
        '
        Me.TlseeDoc.Enabled = False
        Me.TlseeDoc.Image = My.Resources.Resources.preview
        Me.TlseeDoc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlseeDoc.Name = "TlseeDoc"
        Me.TlseeDoc.Size = New System.Drawing.Size(174, 36)
        Me.TlseeDoc.Text = "Detalles  del  documento"
        Me.TlseeDoc.ToolTipText = "Muestra los detalles del comprobante"
        '
        'CmdExport
        '
        Me.CmdExport.ForeColor = System.Drawing.Color.LightGray
        Me.CmdExport.Image = My.Resources.Resources.arrow_switch
        Me.CmdExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdExport.Name = "CmdExport"
        Me.CmdExport.Size = New System.Drawing.Size(36, 36)
        Me.CmdExport.ToolTipText = "Exportar"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImpresionNormalToolStripMenuItem, Me.ImpresiónMinimaToolStripMenuItem, Me.ToolStripMenuItem1, Me.EquipoFiscalToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.printer_empty
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(45, 36)
        Me.ToolStripDropDownButton1.ToolTipText = "Metodo de Impresión"
        '
        'ImpresionNormalToolStripMenuItem
        '
        Me.ImpresionNormalToolStripMenuItem.Name = "ImpresionNormalToolStripMenuItem"
        Me.ImpresionNormalToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.ImpresionNormalToolStripMenuItem.Text = "Impresion Normal"
        '
        'ImpresiónMinimaToolStripMenuItem
        '
        Me.ImpresiónMinimaToolStripMenuItem.Name = "ImpresiónMinimaToolStripMenuItem"
        Me.ImpresiónMinimaToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.ImpresiónMinimaToolStripMenuItem.Text = "Impresión Ticket"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(188, 22)
        Me.ToolStripMenuItem1.Text = "Impresión Ticket Mini"
        '
        'EquipoFiscalToolStripMenuItem
        '
        Me.EquipoFiscalToolStripMenuItem.Enabled = False
        Me.EquipoFiscalToolStripMenuItem.Name = "EquipoFiscalToolStripMenuItem"
        Me.EquipoFiscalToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.EquipoFiscalToolStripMenuItem.Text = "Equipo Fiscal"
        '
        'Label86
        '
        Me.Label86.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label86.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label86.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label86.ForeColor = System.Drawing.Color.White
        Me.Label86.Location = New System.Drawing.Point(0, 63)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(694, 22)
        Me.Label86.TabIndex = 379
        Me.Label86.Text = "Egresos extraordinarios que afectan el Reporte financiero"
        '
        'EgresoGastoExt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(694, 472)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.Label86)
        Me.Controls.Add(Me.ToolHead)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "EgresoGastoExt"
        Me.Text = "Egresos"
        Me.ToolHead.ResumeLayout(False)
        Me.ToolHead.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.DbTrasancciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolHead As System.Windows.Forms.ToolStrip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuisok As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LblStatusText As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents lblentra1 As System.Windows.Forms.Label
    Friend WithEvents txtdetalle As System.Windows.Forms.TextBox
    Friend WithEvents txtvalorgasto As System.Windows.Forms.TextBox
    Friend WithEvents DbTrasancciones As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TlProcesar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbltitle1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmbCaja As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmbUsuario As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlseeDoc As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents HoyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstaSemanaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MesActualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbladonde As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CmdExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents LblMoneda As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Tlmonsel As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tlmonea As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlmoneb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlmonec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbmonedagasto As System.Windows.Forms.ComboBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ImpresionNormalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpresiónMinimaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EquipoFiscalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
