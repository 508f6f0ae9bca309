<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmsProfile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SmsProfile))
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.opl1 = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.gpmain = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbUsuario = New System.Windows.Forms.ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.lblctamax = New System.Windows.Forms.Label()
        Me.txtFirmaFront = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbPlataforma = New System.Windows.Forms.ComboBox()
        Me.txtMensaje = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Pb1 = New System.Windows.Forms.ProgressBar()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlnew = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TodosLosClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TodosLosClientesConDeudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContactoEspecíficoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblOptions = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlSEnd = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblRegistros = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlKill1 = New System.Windows.Forms.ToolStripButton()
        Me.TlKillAll = New System.Windows.Forms.ToolStripButton()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.DbUser = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GpUser = New System.Windows.Forms.GroupBox()
        Me.BtnRemobeUser = New System.Windows.Forms.Button()
        Me.BtnAddUser = New System.Windows.Forms.Button()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtApiPasword = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbSMSList = New System.Windows.Forms.ComboBox()
        Me.txtPhoneCodes = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtFirma = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtMaxLengt = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtApiUrl = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tlEdit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlCancle = New System.Windows.Forms.ToolStripButton()
        Me.TlSaved = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.DbHistoric = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblnkeyUser = New System.Windows.Forms.Label()
        Me.ToolStrip2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.gpmain.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.DbUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GpUser.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.DbHistoric, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = My.Resources.Resources.door_out
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton7.ToolTipText = "Salir de este módulo"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.Maroon
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(151, 36)
        Me.ToolStripLabel2.Text = "Envios Masivos de SMS"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripSeparator8, Me.ToolStripSeparator2, Me.ToolStripButton7})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(734, 39)
        Me.ToolStrip2.TabIndex = 227
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'opl1
        '
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(734, 24)
        Me.MenuStrip1.TabIndex = 225
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 63)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(734, 478)
        Me.TabControl1.TabIndex = 228
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(726, 448)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Distribución Masiva"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 339.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(720, 442)
        Me.TableLayoutPanel1.TabIndex = 229
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.gpmain)
        Me.Panel1.Controls.Add(Me.Pb1)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(384, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(333, 436)
        Me.Panel1.TabIndex = 8
        '
        'gpmain
        '
        Me.gpmain.Controls.Add(Me.lblnkeyUser)
        Me.gpmain.Controls.Add(Me.Label5)
        Me.gpmain.Controls.Add(Me.cmbUsuario)
        Me.gpmain.Controls.Add(Me.CheckBox1)
        Me.gpmain.Controls.Add(Me.lblctamax)
        Me.gpmain.Controls.Add(Me.txtFirmaFront)
        Me.gpmain.Controls.Add(Me.Label3)
        Me.gpmain.Controls.Add(Me.Label27)
        Me.gpmain.Controls.Add(Me.cmbPlataforma)
        Me.gpmain.Controls.Add(Me.txtMensaje)
        Me.gpmain.Controls.Add(Me.Label1)
        Me.gpmain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gpmain.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpmain.Location = New System.Drawing.Point(0, 58)
        Me.gpmain.Name = "gpmain"
        Me.gpmain.Size = New System.Drawing.Size(333, 378)
        Me.gpmain.TabIndex = 223
        Me.gpmain.TabStop = False
        Me.gpmain.Text = "Datos del SMS"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(18, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(116, 17)
        Me.Label5.TabIndex = 93
        Me.Label5.Text = "Cuenta de Usuario"
        '
        'cmbUsuario
        '
        Me.cmbUsuario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUsuario.Enabled = False
        Me.cmbUsuario.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmbUsuario.FormattingEnabled = True
        Me.cmbUsuario.Location = New System.Drawing.Point(140, 69)
        Me.cmbUsuario.Name = "cmbUsuario"
        Me.cmbUsuario.Size = New System.Drawing.Size(170, 25)
        Me.cmbUsuario.TabIndex = 14
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(23, 340)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(105, 21)
        Me.CheckBox1.TabIndex = 16
        Me.CheckBox1.Text = "Incluir Firma"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'lblctamax
        '
        Me.lblctamax.AutoSize = True
        Me.lblctamax.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblctamax.ForeColor = System.Drawing.Color.Maroon
        Me.lblctamax.Location = New System.Drawing.Point(264, 336)
        Me.lblctamax.Name = "lblctamax"
        Me.lblctamax.Size = New System.Drawing.Size(46, 19)
        Me.lblctamax.TabIndex = 90
        Me.lblctamax.Text = "0/160"
        '
        'txtFirmaFront
        '
        Me.txtFirmaFront.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtFirmaFront.Location = New System.Drawing.Point(21, 308)
        Me.txtFirmaFront.MaxLength = 30
        Me.txtFirmaFront.Name = "txtFirmaFront"
        Me.txtFirmaFront.ReadOnly = True
        Me.txtFirmaFront.Size = New System.Drawing.Size(289, 25)
        Me.txtFirmaFront.TabIndex = 89
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(18, 288)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 17)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "Mas firma"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label27.Location = New System.Drawing.Point(18, 21)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(142, 17)
        Me.Label27.TabIndex = 55
        Me.Label27.Text = "Plataforma del Servicio"
        '
        'cmbPlataforma
        '
        Me.cmbPlataforma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlataforma.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmbPlataforma.FormattingEnabled = True
        Me.cmbPlataforma.Location = New System.Drawing.Point(21, 41)
        Me.cmbPlataforma.Name = "cmbPlataforma"
        Me.cmbPlataforma.Size = New System.Drawing.Size(289, 25)
        Me.cmbPlataforma.TabIndex = 13
        '
        'txtMensaje
        '
        Me.txtMensaje.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtMensaje.Location = New System.Drawing.Point(21, 123)
        Me.txtMensaje.MaxLength = 200
        Me.txtMensaje.Multiline = True
        Me.txtMensaje.Name = "txtMensaje"
        Me.txtMensaje.ReadOnly = True
        Me.txtMensaje.Size = New System.Drawing.Size(289, 162)
        Me.txtMensaje.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(18, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 17)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "Mensaje a Enviar"
        '
        'Pb1
        '
        Me.Pb1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pb1.Location = New System.Drawing.Point(0, 39)
        Me.Pb1.Maximum = 10
        Me.Pb1.Name = "Pb1"
        Me.Pb1.Size = New System.Drawing.Size(333, 19)
        Me.Pb1.TabIndex = 224
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlnew, Me.LblOptions, Me.ToolStripSeparator1, Me.TlSEnd})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(333, 39)
        Me.ToolStrip1.TabIndex = 18
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlnew
        '
        Me.tlnew.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TodosLosClientesToolStripMenuItem, Me.TodosLosClientesConDeudaToolStripMenuItem, Me.ToolStripSeparator4, Me.ContactoEspecíficoToolStripMenuItem})
        Me.tlnew.Image = My.Resources.Resources.application_form_add
        Me.tlnew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlnew.Name = "tlnew"
        Me.tlnew.Size = New System.Drawing.Size(45, 36)
        Me.tlnew.ToolTipText = "Nuevo medio de Pago"
        '
        'TodosLosClientesToolStripMenuItem
        '
        Me.TodosLosClientesToolStripMenuItem.Name = "TodosLosClientesToolStripMenuItem"
        Me.TodosLosClientesToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.TodosLosClientesToolStripMenuItem.Text = "Todos los clientes"
        '
        'TodosLosClientesConDeudaToolStripMenuItem
        '
        Me.TodosLosClientesConDeudaToolStripMenuItem.Name = "TodosLosClientesConDeudaToolStripMenuItem"
        Me.TodosLosClientesConDeudaToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.TodosLosClientesConDeudaToolStripMenuItem.Text = "Todos los Clientes con deuda"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(225, 6)
        '
        'ContactoEspecíficoToolStripMenuItem
        '
        Me.ContactoEspecíficoToolStripMenuItem.Name = "ContactoEspecíficoToolStripMenuItem"
        Me.ContactoEspecíficoToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.ContactoEspecíficoToolStripMenuItem.Text = "Contacto Específico"
        '
        'LblOptions
        '
        Me.LblOptions.AutoSize = False
        Me.LblOptions.Name = "LblOptions"
        Me.LblOptions.Size = New System.Drawing.Size(180, 36)
        Me.LblOptions.Text = "Ninguna Opción Determinada"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'TlSEnd
        '
        Me.TlSEnd.Enabled = False
        Me.TlSEnd.Image = My.Resources.Resources.code_price
        Me.TlSEnd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlSEnd.Name = "TlSEnd"
        Me.TlSEnd.Size = New System.Drawing.Size(75, 36)
        Me.TlSEnd.Text = "Enviar"
        Me.TlSEnd.ToolTipText = "Enviar Mensaje"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ToolStrip4, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Db1, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(375, 436)
        Me.TableLayoutPanel2.TabIndex = 9
        '
        'ToolStrip4
        '
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.lblRegistros, Me.ToolStripSeparator9, Me.TlKill1, Me.TlKillAll})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(375, 38)
        Me.ToolStrip4.TabIndex = 223
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(115, 35)
        Me.ToolStripLabel1.Text = "Registros vinculados"
        Me.ToolStripLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRegistros
        '
        Me.lblRegistros.Name = "lblRegistros"
        Me.lblRegistros.Size = New System.Drawing.Size(13, 35)
        Me.lblRegistros.Text = "0"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 38)
        '
        'TlKill1
        '
        Me.TlKill1.Enabled = False
        Me.TlKill1.Image = My.Resources.Resources.delete1
        Me.TlKill1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlKill1.Name = "TlKill1"
        Me.TlKill1.Size = New System.Drawing.Size(36, 35)
        Me.TlKill1.ToolTipText = "Eliminar Selección"
        '
        'TlKillAll
        '
        Me.TlKillAll.Enabled = False
        Me.TlKillAll.Image = My.Resources.Resources.deleteii
        Me.TlKillAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlKillAll.Name = "TlKillAll"
        Me.TlKillAll.Size = New System.Drawing.Size(36, 35)
        Me.TlKillAll.ToolTipText = "Eliminar Todos"
        '
        'Db1
        '
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.AllowUserToDeleteRows = False
        Me.Db1.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.Db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.Db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Db1.Location = New System.Drawing.Point(3, 41)
        Me.Db1.MultiSelect = False
        Me.Db1.Name = "Db1"
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.Size = New System.Drawing.Size(369, 392)
        Me.Db1.TabIndex = 17
        '
        'Column6
        '
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(726, 448)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Configuración"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel2.Controls.Add(Me.ToolStrip3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(720, 442)
        Me.Panel2.TabIndex = 9
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.DbUser, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox6, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 39)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 293.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(720, 403)
        Me.TableLayoutPanel3.TabIndex = 90
        '
        'DbUser
        '
        Me.DbUser.AllowUserToAddRows = False
        Me.DbUser.AllowUserToDeleteRows = False
        Me.DbUser.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.DbUser.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbUser.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.DbUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbUser.Location = New System.Drawing.Point(3, 296)
        Me.DbUser.MultiSelect = False
        Me.DbUser.Name = "DbUser"
        Me.DbUser.ReadOnly = True
        Me.DbUser.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbUser.Size = New System.Drawing.Size(714, 104)
        Me.DbUser.TabIndex = 11
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.GpUser)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.CmbSMSList)
        Me.GroupBox6.Controls.Add(Me.txtPhoneCodes)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.txtFirma)
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.txtMaxLengt)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.txtApiUrl)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(714, 287)
        Me.GroupBox6.TabIndex = 223
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Configuración de Medios"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(5, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(142, 17)
        Me.Label6.TabIndex = 91
        Me.Label6.Text = "Plataforma del Servicio"
        '
        'GpUser
        '
        Me.GpUser.Controls.Add(Me.BtnRemobeUser)
        Me.GpUser.Controls.Add(Me.BtnAddUser)
        Me.GpUser.Controls.Add(Me.txtUsuario)
        Me.GpUser.Controls.Add(Me.Label32)
        Me.GpUser.Controls.Add(Me.Label10)
        Me.GpUser.Controls.Add(Me.txtApiPasword)
        Me.GpUser.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GpUser.Enabled = False
        Me.GpUser.Location = New System.Drawing.Point(3, 194)
        Me.GpUser.Name = "GpUser"
        Me.GpUser.Size = New System.Drawing.Size(708, 90)
        Me.GpUser.TabIndex = 89
        Me.GpUser.TabStop = False
        Me.GpUser.Text = "Incluir Cuentas de Usuarios"
        '
        'BtnRemobeUser
        '
        Me.BtnRemobeUser.Image = My.Resources.Resources.delete1
        Me.BtnRemobeUser.Location = New System.Drawing.Point(572, 28)
        Me.BtnRemobeUser.Name = "BtnRemobeUser"
        Me.BtnRemobeUser.Size = New System.Drawing.Size(71, 51)
        Me.BtnRemobeUser.TabIndex = 10
        Me.BtnRemobeUser.UseVisualStyleBackColor = True
        '
        'BtnAddUser
        '
        Me.BtnAddUser.Image = My.Resources.Resources.add
        Me.BtnAddUser.Location = New System.Drawing.Point(495, 27)
        Me.BtnAddUser.Name = "BtnAddUser"
        Me.BtnAddUser.Size = New System.Drawing.Size(71, 51)
        Me.BtnAddUser.TabIndex = 9
        Me.BtnAddUser.UseVisualStyleBackColor = True
        '
        'txtUsuario
        '
        Me.txtUsuario.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtUsuario.Location = New System.Drawing.Point(148, 24)
        Me.txtUsuario.MaxLength = 64
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(320, 25)
        Me.txtUsuario.TabIndex = 7
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label32.Location = New System.Drawing.Point(19, 27)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(123, 17)
        Me.Label32.TabIndex = 51
        Me.Label32.Text = "Nombre de usuario"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label10.Location = New System.Drawing.Point(46, 58)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 17)
        Me.Label10.TabIndex = 78
        Me.Label10.Text = "Contraseña API"
        '
        'txtApiPasword
        '
        Me.txtApiPasword.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtApiPasword.Location = New System.Drawing.Point(148, 55)
        Me.txtApiPasword.MaxLength = 64
        Me.txtApiPasword.Name = "txtApiPasword"
        Me.txtApiPasword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtApiPasword.Size = New System.Drawing.Size(320, 25)
        Me.txtApiPasword.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Location = New System.Drawing.Point(479, 153)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 88
        Me.Label4.Text = " Ej: 0412; 0424"
        '
        'CmbSMSList
        '
        Me.CmbSMSList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSMSList.Enabled = False
        Me.CmbSMSList.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CmbSMSList.FormattingEnabled = True
        Me.CmbSMSList.Location = New System.Drawing.Point(153, 24)
        Me.CmbSMSList.Name = "CmbSMSList"
        Me.CmbSMSList.Size = New System.Drawing.Size(289, 25)
        Me.CmbSMSList.TabIndex = 90
        '
        'txtPhoneCodes
        '
        Me.txtPhoneCodes.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtPhoneCodes.Location = New System.Drawing.Point(153, 147)
        Me.txtPhoneCodes.MaxLength = 30
        Me.txtPhoneCodes.Name = "txtPhoneCodes"
        Me.txtPhoneCodes.ReadOnly = True
        Me.txtPhoneCodes.Size = New System.Drawing.Size(320, 25)
        Me.txtPhoneCodes.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(44, 150)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 17)
        Me.Label2.TabIndex = 87
        Me.Label2.Text = "Códigos Válidos"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label20.ForeColor = System.Drawing.Color.Maroon
        Me.Label20.Location = New System.Drawing.Point(479, 98)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(236, 43)
        Me.Label20.TabIndex = 85
        Me.Label20.Text = "El texto firma es el mensaje personalizado como nombre de empresa o eslogan que va" &
    " al final de cada SMS y es parte del mismo."
        '
        'txtFirma
        '
        Me.txtFirma.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtFirma.Location = New System.Drawing.Point(153, 116)
        Me.txtFirma.MaxLength = 30
        Me.txtFirma.Name = "txtFirma"
        Me.txtFirma.ReadOnly = True
        Me.txtFirma.Size = New System.Drawing.Size(320, 25)
        Me.txtFirma.TabIndex = 5
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label19.Location = New System.Drawing.Point(53, 119)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(94, 17)
        Me.Label19.TabIndex = 84
        Me.Label19.Text = "Texto de Firma"
        '
        'txtMaxLengt
        '
        Me.txtMaxLengt.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtMaxLengt.Location = New System.Drawing.Point(153, 85)
        Me.txtMaxLengt.MaxLength = 3
        Me.txtMaxLengt.Name = "txtMaxLengt"
        Me.txtMaxLengt.ReadOnly = True
        Me.txtMaxLengt.Size = New System.Drawing.Size(70, 25)
        Me.txtMaxLengt.TabIndex = 3
        Me.txtMaxLengt.Text = "160"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label18.Location = New System.Drawing.Point(30, 88)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(117, 17)
        Me.Label18.TabIndex = 82
        Me.Label18.Text = "Limite del Mensaje"
        '
        'txtApiUrl
        '
        Me.txtApiUrl.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtApiUrl.Location = New System.Drawing.Point(153, 54)
        Me.txtApiUrl.MaxLength = 200
        Me.txtApiUrl.Name = "txtApiUrl"
        Me.txtApiUrl.ReadOnly = True
        Me.txtApiUrl.Size = New System.Drawing.Size(539, 25)
        Me.txtApiUrl.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label17.Location = New System.Drawing.Point(45, 57)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(102, 17)
        Me.Label17.TabIndex = 80
        Me.Label17.Text = "URL del Servicio"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlEdit, Me.ToolStripSeparator3, Me.ToolStripSeparator5, Me.tlCancle, Me.TlSaved, Me.ToolStripSeparator7})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(720, 39)
        Me.ToolStrip3.TabIndex = 12
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'tlEdit
        '
        Me.tlEdit.Image = My.Resources.Resources.style_edit
        Me.tlEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlEdit.Name = "tlEdit"
        Me.tlEdit.Size = New System.Drawing.Size(36, 36)
        Me.tlEdit.ToolTipText = "Editar Plataforma"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'tlCancle
        '
        Me.tlCancle.Enabled = False
        Me.tlCancle.Image = My.Resources.Resources.diskcancel
        Me.tlCancle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlCancle.Name = "tlCancle"
        Me.tlCancle.Size = New System.Drawing.Size(89, 36)
        Me.tlCancle.Text = "Cancelar"
        Me.tlCancle.ToolTipText = "Cancelar cambios"
        '
        'TlSaved
        '
        Me.TlSaved.Enabled = False
        Me.TlSaved.Image = My.Resources.Resources.disk
        Me.TlSaved.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlSaved.Name = "TlSaved"
        Me.TlSaved.Size = New System.Drawing.Size(100, 36)
        Me.TlSaved.Text = "Almacenar"
        Me.TlSaved.ToolTipText = "Almacenar medio de pago"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.DbHistoric)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(726, 448)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Histórico de SMS Enviados"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'DbHistoric
        '
        Me.DbHistoric.AllowUserToAddRows = False
        Me.DbHistoric.AllowUserToDeleteRows = False
        Me.DbHistoric.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.DbHistoric.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbHistoric.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2})
        Me.DbHistoric.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbHistoric.Location = New System.Drawing.Point(3, 3)
        Me.DbHistoric.MultiSelect = False
        Me.DbHistoric.Name = "DbHistoric"
        Me.DbHistoric.ReadOnly = True
        Me.DbHistoric.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbHistoric.Size = New System.Drawing.Size(720, 442)
        Me.DbHistoric.TabIndex = 2
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'lblnkeyUser
        '
        Me.lblnkeyUser.AutoSize = True
        Me.lblnkeyUser.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblnkeyUser.Location = New System.Drawing.Point(223, 97)
        Me.lblnkeyUser.Name = "lblnkeyUser"
        Me.lblnkeyUser.Size = New System.Drawing.Size(72, 17)
        Me.lblnkeyUser.TabIndex = 94
        Me.lblnkeyUser.Text = "claveoculta"
        Me.lblnkeyUser.Visible = False
        '
        'SmsProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 541)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SmsProfile"
        Me.Text = "Perfil de envios SMS"
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.gpmain.ResumeLayout(False)
        Me.gpmain.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.DbUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GpUser.ResumeLayout(False)
        Me.GpUser.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.DbHistoric, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents opl1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlCancle As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlSaved As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtFirma As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtMaxLengt As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtApiUrl As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtApiPasword As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlSEnd As System.Windows.Forms.ToolStripButton
    Friend WithEvents LblOptions As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tlnew As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TodosLosClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TodosLosClientesConDeudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtPhoneCodes As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents gpmain As System.Windows.Forms.GroupBox
    Friend WithEvents lblctamax As System.Windows.Forms.Label
    Friend WithEvents txtFirmaFront As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmbPlataforma As System.Windows.Forms.ComboBox
    Friend WithEvents txtMensaje As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContactoEspecíficoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents ToolStrip4 As ToolStrip
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents TlKill1 As ToolStripButton
    Friend WithEvents TlKillAll As ToolStripButton
    Friend WithEvents lblRegistros As ToolStripLabel
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents cmbUsuario As ComboBox
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents DbUser As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents GpUser As GroupBox
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents DbHistoric As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents Label6 As Label
    Friend WithEvents CmbSMSList As ComboBox
    Friend WithEvents BtnRemobeUser As Button
    Friend WithEvents BtnAddUser As Button
    Friend WithEvents lblnkeyUser As Label
End Class
