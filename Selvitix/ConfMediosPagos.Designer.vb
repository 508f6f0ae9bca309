<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfMediosPagos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConfMediosPagos))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlnew = New System.Windows.Forms.ToolStripButton()
        Me.tledit = New System.Windows.Forms.ToolStripButton()
        Me.tlkill = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlcancel = New System.Windows.Forms.ToolStripButton()
        Me.tlsave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.LblIdMedio = New System.Windows.Forms.ToolStripLabel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.gpApps = New System.Windows.Forms.GroupBox()
        Me.CmbValorMetApps = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.gpDocumentos = New System.Windows.Forms.GroupBox()
        Me.TxtPorcentRet = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CmbRetsobre = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.gpParanetros = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pbpict = New System.Windows.Forms.PictureBox()
        Me.chkIgtf = New System.Windows.Forms.CheckBox()
        Me.ChkOculto = New System.Windows.Forms.CheckBox()
        Me.Nudecimales = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Nuposicion = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.gpPasarela = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CmbFuncionesPasarella = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.CmbPasarelas = New System.Windows.Forms.ComboBox()
        Me.gpBancarios = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblidbanco = New System.Windows.Forms.Label()
        Me.lblnombrebanco = New System.Windows.Forms.Label()
        Me.ChkAfectaBanco = New System.Windows.Forms.CheckBox()
        Me.gpmain = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbCategoria = New System.Windows.Forms.ComboBox()
        Me.CmbNacInter = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CmbMoneda = New System.Windows.Forms.ComboBox()
        Me.CmbInferencia = New System.Windows.Forms.ComboBox()
        Me.TxtNombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtIdCode = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.opl1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlSee = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlSeePagos = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.LblSelección = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.chKAutoPago = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.gpApps.SuspendLayout()
        Me.gpDocumentos.SuspendLayout()
        Me.gpParanetros.SuspendLayout()
        CType(Me.pbpict, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nudecimales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nuposicion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpPasarela.SuspendLayout()
        Me.gpBancarios.SuspendLayout()
        Me.gpmain.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(834, 24)
        Me.MenuStrip1.TabIndex = 221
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
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlnew, Me.tledit, Me.tlkill, Me.ToolStripSeparator1, Me.tlcancel, Me.tlsave, Me.ToolStripSeparator6, Me.ToolStripSeparator4, Me.ToolStripLabel1, Me.LblIdMedio})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(553, 39)
        Me.ToolStrip1.TabIndex = 222
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlnew
        '
        Me.tlnew.Image = My.Resources.Resources.page_white
        Me.tlnew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlnew.Name = "tlnew"
        Me.tlnew.Size = New System.Drawing.Size(36, 36)
        Me.tlnew.ToolTipText = "Nuevo medio de Pago"
        '
        'tledit
        '
        Me.tledit.Enabled = False
        Me.tledit.Image = My.Resources.Resources.style_edit
        Me.tledit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tledit.Name = "tledit"
        Me.tledit.Size = New System.Drawing.Size(36, 36)
        Me.tledit.ToolTipText = "Editar medio de pago existente"
        '
        'tlkill
        '
        Me.tlkill.Enabled = False
        Me.tlkill.Image = My.Resources.Resources.cross
        Me.tlkill.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlkill.Name = "tlkill"
        Me.tlkill.Size = New System.Drawing.Size(36, 36)
        Me.tlkill.ToolTipText = "Eliminar medio de pago"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'tlcancel
        '
        Me.tlcancel.Enabled = False
        Me.tlcancel.Image = My.Resources.Resources.diskcancel
        Me.tlcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcancel.Name = "tlcancel"
        Me.tlcancel.Size = New System.Drawing.Size(89, 36)
        Me.tlcancel.Text = "Cancelar"
        Me.tlcancel.ToolTipText = "Cancelar cambios"
        '
        'tlsave
        '
        Me.tlsave.Enabled = False
        Me.tlsave.Image = My.Resources.Resources.disk
        Me.tlsave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsave.Name = "tlsave"
        Me.tlsave.Size = New System.Drawing.Size(100, 36)
        Me.tlsave.Text = "Almacenar"
        Me.tlsave.ToolTipText = "Almacenar medio de pago"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(55, 36)
        Me.ToolStripLabel1.Text = "ID Medio"
        '
        'LblIdMedio
        '
        Me.LblIdMedio.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.LblIdMedio.ForeColor = System.Drawing.Color.Navy
        Me.LblIdMedio.Name = "LblIdMedio"
        Me.LblIdMedio.Size = New System.Drawing.Size(17, 36)
        Me.LblIdMedio.Text = "0"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 559.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Db1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 63)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(834, 502)
        Me.TableLayoutPanel1.TabIndex = 223
        '
        'Db1
        '
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.AllowUserToDeleteRows = False
        Me.Db1.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.Db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.Db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Db1.Location = New System.Drawing.Point(3, 3)
        Me.Db1.MultiSelect = False
        Me.Db1.Name = "Db1"
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.Size = New System.Drawing.Size(269, 496)
        Me.Db1.TabIndex = 1
        '
        'Column6
        '
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.gpApps)
        Me.Panel1.Controls.Add(Me.gpDocumentos)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Controls.Add(Me.gpParanetros)
        Me.Panel1.Controls.Add(Me.gpPasarela)
        Me.Panel1.Controls.Add(Me.gpBancarios)
        Me.Panel1.Controls.Add(Me.gpmain)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(278, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(553, 496)
        Me.Panel1.TabIndex = 8
        '
        'gpApps
        '
        Me.gpApps.Controls.Add(Me.CmbValorMetApps)
        Me.gpApps.Controls.Add(Me.Label15)
        Me.gpApps.Enabled = False
        Me.gpApps.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpApps.Location = New System.Drawing.Point(3, 434)
        Me.gpApps.Name = "gpApps"
        Me.gpApps.Size = New System.Drawing.Size(541, 56)
        Me.gpApps.TabIndex = 223
        Me.gpApps.TabStop = False
        Me.gpApps.Text = "Parametros de Apps"
        '
        'CmbValorMetApps
        '
        Me.CmbValorMetApps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbValorMetApps.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CmbValorMetApps.FormattingEnabled = True
        Me.CmbValorMetApps.ItemHeight = 17
        Me.CmbValorMetApps.Location = New System.Drawing.Point(161, 22)
        Me.CmbValorMetApps.Name = "CmbValorMetApps"
        Me.CmbValorMetApps.Size = New System.Drawing.Size(204, 25)
        Me.CmbValorMetApps.TabIndex = 18
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label15.Location = New System.Drawing.Point(16, 25)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(139, 17)
        Me.Label15.TabIndex = 82
        Me.Label15.Text = "Metodo de Valoración"
        '
        'gpDocumentos
        '
        Me.gpDocumentos.Controls.Add(Me.TxtPorcentRet)
        Me.gpDocumentos.Controls.Add(Me.Label14)
        Me.gpDocumentos.Controls.Add(Me.CmbRetsobre)
        Me.gpDocumentos.Controls.Add(Me.Label16)
        Me.gpDocumentos.Enabled = False
        Me.gpDocumentos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpDocumentos.Location = New System.Drawing.Point(3, 381)
        Me.gpDocumentos.Name = "gpDocumentos"
        Me.gpDocumentos.Size = New System.Drawing.Size(541, 53)
        Me.gpDocumentos.TabIndex = 79
        Me.gpDocumentos.TabStop = False
        Me.gpDocumentos.Text = "Parametros de Documento"
        '
        'TxtPorcentRet
        '
        Me.TxtPorcentRet.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.TxtPorcentRet.Location = New System.Drawing.Point(143, 22)
        Me.TxtPorcentRet.MaxLength = 6
        Me.TxtPorcentRet.Name = "TxtPorcentRet"
        Me.TxtPorcentRet.Size = New System.Drawing.Size(51, 25)
        Me.TxtPorcentRet.TabIndex = 17
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label14.Location = New System.Drawing.Point(12, 25)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(125, 17)
        Me.Label14.TabIndex = 77
        Me.Label14.Text = "Porcentaje Afectado"
        '
        'CmbRetsobre
        '
        Me.CmbRetsobre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRetsobre.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CmbRetsobre.FormattingEnabled = True
        Me.CmbRetsobre.ItemHeight = 17
        Me.CmbRetsobre.Location = New System.Drawing.Point(260, 22)
        Me.CmbRetsobre.Name = "CmbRetsobre"
        Me.CmbRetsobre.Size = New System.Drawing.Size(261, 25)
        Me.CmbRetsobre.TabIndex = 18
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label16.Location = New System.Drawing.Point(211, 25)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 17)
        Me.Label16.TabIndex = 82
        Me.Label16.Text = "Sobre"
        '
        'gpParanetros
        '
        Me.gpParanetros.Controls.Add(Me.chKAutoPago)
        Me.gpParanetros.Controls.Add(Me.Label4)
        Me.gpParanetros.Controls.Add(Me.pbpict)
        Me.gpParanetros.Controls.Add(Me.chkIgtf)
        Me.gpParanetros.Controls.Add(Me.ChkOculto)
        Me.gpParanetros.Controls.Add(Me.Nudecimales)
        Me.gpParanetros.Controls.Add(Me.Label11)
        Me.gpParanetros.Controls.Add(Me.Nuposicion)
        Me.gpParanetros.Controls.Add(Me.Label12)
        Me.gpParanetros.Enabled = False
        Me.gpParanetros.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpParanetros.Location = New System.Drawing.Point(3, 191)
        Me.gpParanetros.Name = "gpParanetros"
        Me.gpParanetros.Size = New System.Drawing.Size(541, 81)
        Me.gpParanetros.TabIndex = 78
        Me.gpParanetros.TabStop = False
        Me.gpParanetros.Text = "Parametros Generales"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label4.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label4.Location = New System.Drawing.Point(354, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 43)
        Me.Label4.TabIndex = 415
        Me.Label4.Text = "Para Incluir Imagen Pulse sobre el recuadro"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pbpict
        '
        Me.pbpict.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbpict.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbpict.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbpict.Location = New System.Drawing.Point(470, 16)
        Me.pbpict.Name = "pbpict"
        Me.pbpict.Size = New System.Drawing.Size(62, 58)
        Me.pbpict.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbpict.TabIndex = 414
        Me.pbpict.TabStop = False
        '
        'chkIgtf
        '
        Me.chkIgtf.AutoSize = True
        Me.chkIgtf.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.chkIgtf.Location = New System.Drawing.Point(19, 24)
        Me.chkIgtf.Name = "chkIgtf"
        Me.chkIgtf.Size = New System.Drawing.Size(149, 21)
        Me.chkIgtf.TabIndex = 9
        Me.chkIgtf.Text = "Aplica cobro de IGTF"
        Me.chkIgtf.UseVisualStyleBackColor = True
        '
        'ChkOculto
        '
        Me.ChkOculto.AutoSize = True
        Me.ChkOculto.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ChkOculto.Location = New System.Drawing.Point(19, 51)
        Me.ChkOculto.Name = "ChkOculto"
        Me.ChkOculto.Size = New System.Drawing.Size(65, 21)
        Me.ChkOculto.TabIndex = 10
        Me.ChkOculto.Text = "Oculto"
        Me.ChkOculto.UseVisualStyleBackColor = True
        '
        'Nudecimales
        '
        Me.Nudecimales.Enabled = False
        Me.Nudecimales.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nudecimales.Location = New System.Drawing.Point(282, 23)
        Me.Nudecimales.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.Nudecimales.Name = "Nudecimales"
        Me.Nudecimales.Size = New System.Drawing.Size(52, 25)
        Me.Nudecimales.TabIndex = 11
        Me.Nudecimales.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label11.Location = New System.Drawing.Point(209, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(67, 17)
        Me.Label11.TabIndex = 70
        Me.Label11.Text = "Decimales"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Nuposicion
        '
        Me.Nuposicion.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nuposicion.Location = New System.Drawing.Point(282, 51)
        Me.Nuposicion.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.Nuposicion.Name = "Nuposicion"
        Me.Nuposicion.Size = New System.Drawing.Size(52, 25)
        Me.Nuposicion.TabIndex = 12
        Me.Nuposicion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label12.Location = New System.Drawing.Point(211, 53)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 17)
        Me.Label12.TabIndex = 73
        Me.Label12.Text = "Ubicación"
        '
        'gpPasarela
        '
        Me.gpPasarela.Controls.Add(Me.Label7)
        Me.gpPasarela.Controls.Add(Me.Label8)
        Me.gpPasarela.Controls.Add(Me.CmbFuncionesPasarella)
        Me.gpPasarela.Controls.Add(Me.Label9)
        Me.gpPasarela.Controls.Add(Me.Button3)
        Me.gpPasarela.Controls.Add(Me.CmbPasarelas)
        Me.gpPasarela.Enabled = False
        Me.gpPasarela.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpPasarela.Location = New System.Drawing.Point(3, 326)
        Me.gpPasarela.Name = "gpPasarela"
        Me.gpPasarela.Size = New System.Drawing.Size(541, 55)
        Me.gpPasarela.TabIndex = 78
        Me.gpPasarela.TabStop = False
        Me.gpPasarela.Text = "Pasarela de Pago - Merchant"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label7.Location = New System.Drawing.Point(229, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 15)
        Me.Label7.TabIndex = 78
        Me.Label7.Text = "Función"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label8.Location = New System.Drawing.Point(12, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 17)
        Me.Label8.TabIndex = 63
        Me.Label8.Text = "Proveedor"
        '
        'CmbFuncionesPasarella
        '
        Me.CmbFuncionesPasarella.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFuncionesPasarella.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CmbFuncionesPasarella.FormattingEnabled = True
        Me.CmbFuncionesPasarella.Location = New System.Drawing.Point(285, 24)
        Me.CmbFuncionesPasarella.Name = "CmbFuncionesPasarella"
        Me.CmbFuncionesPasarella.Size = New System.Drawing.Size(168, 25)
        Me.CmbFuncionesPasarella.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(459, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 13)
        Me.Label9.TabIndex = 62
        Me.Label9.Text = "Configurar"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(459, 26)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(62, 23)
        Me.Button3.TabIndex = 16
        Me.Button3.Text = "..."
        Me.Button3.UseVisualStyleBackColor = True
        '
        'CmbPasarelas
        '
        Me.CmbPasarelas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPasarelas.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CmbPasarelas.FormattingEnabled = True
        Me.CmbPasarelas.Location = New System.Drawing.Point(84, 24)
        Me.CmbPasarelas.Name = "CmbPasarelas"
        Me.CmbPasarelas.Size = New System.Drawing.Size(138, 25)
        Me.CmbPasarelas.TabIndex = 14
        '
        'gpBancarios
        '
        Me.gpBancarios.Controls.Add(Me.Button1)
        Me.gpBancarios.Controls.Add(Me.lblidbanco)
        Me.gpBancarios.Controls.Add(Me.lblnombrebanco)
        Me.gpBancarios.Controls.Add(Me.ChkAfectaBanco)
        Me.gpBancarios.Enabled = False
        Me.gpBancarios.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpBancarios.Location = New System.Drawing.Point(3, 271)
        Me.gpBancarios.Name = "gpBancarios"
        Me.gpBancarios.Size = New System.Drawing.Size(541, 55)
        Me.gpBancarios.TabIndex = 77
        Me.gpBancarios.TabStop = False
        Me.gpBancarios.Text = "Bancos"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(185, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(49, 23)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblidbanco
        '
        Me.lblidbanco.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidbanco.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblidbanco.ForeColor = System.Drawing.Color.Maroon
        Me.lblidbanco.Location = New System.Drawing.Point(240, 25)
        Me.lblidbanco.Name = "lblidbanco"
        Me.lblidbanco.Size = New System.Drawing.Size(50, 22)
        Me.lblidbanco.TabIndex = 66
        '
        'lblnombrebanco
        '
        Me.lblnombrebanco.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblnombrebanco.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblnombrebanco.ForeColor = System.Drawing.Color.Maroon
        Me.lblnombrebanco.Location = New System.Drawing.Point(296, 25)
        Me.lblnombrebanco.Name = "lblnombrebanco"
        Me.lblnombrebanco.Size = New System.Drawing.Size(236, 22)
        Me.lblnombrebanco.TabIndex = 67
        '
        'ChkAfectaBanco
        '
        Me.ChkAfectaBanco.AutoSize = True
        Me.ChkAfectaBanco.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ChkAfectaBanco.Location = New System.Drawing.Point(15, 24)
        Me.ChkAfectaBanco.Name = "ChkAfectaBanco"
        Me.ChkAfectaBanco.Size = New System.Drawing.Size(164, 21)
        Me.ChkAfectaBanco.TabIndex = 13
        Me.ChkAfectaBanco.Text = "Afecta Banco específico"
        Me.ChkAfectaBanco.UseVisualStyleBackColor = True
        '
        'gpmain
        '
        Me.gpmain.Controls.Add(Me.Label1)
        Me.gpmain.Controls.Add(Me.CmbCategoria)
        Me.gpmain.Controls.Add(Me.CmbNacInter)
        Me.gpmain.Controls.Add(Me.Label6)
        Me.gpmain.Controls.Add(Me.Label5)
        Me.gpmain.Controls.Add(Me.Label13)
        Me.gpmain.Controls.Add(Me.CmbMoneda)
        Me.gpmain.Controls.Add(Me.CmbInferencia)
        Me.gpmain.Controls.Add(Me.TxtNombre)
        Me.gpmain.Controls.Add(Me.Label2)
        Me.gpmain.Controls.Add(Me.TxtIdCode)
        Me.gpmain.Controls.Add(Me.Label3)
        Me.gpmain.Enabled = False
        Me.gpmain.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpmain.Location = New System.Drawing.Point(3, 42)
        Me.gpmain.Name = "gpmain"
        Me.gpmain.Size = New System.Drawing.Size(541, 147)
        Me.gpmain.TabIndex = 2
        Me.gpmain.TabStop = False
        Me.gpmain.Text = "Detalles específicos del medio de Pago"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(21, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 17)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "Categoría"
        '
        'CmbCategoria
        '
        Me.CmbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCategoria.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CmbCategoria.FormattingEnabled = True
        Me.CmbCategoria.Location = New System.Drawing.Point(92, 54)
        Me.CmbCategoria.Name = "CmbCategoria"
        Me.CmbCategoria.Size = New System.Drawing.Size(429, 25)
        Me.CmbCategoria.TabIndex = 4
        '
        'CmbNacInter
        '
        Me.CmbNacInter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbNacInter.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CmbNacInter.FormattingEnabled = True
        Me.CmbNacInter.Location = New System.Drawing.Point(354, 85)
        Me.CmbNacInter.Name = "CmbNacInter"
        Me.CmbNacInter.Size = New System.Drawing.Size(167, 25)
        Me.CmbNacInter.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(302, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 17)
        Me.Label6.TabIndex = 58
        Me.Label6.Text = "Ambito"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(29, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 17)
        Me.Label5.TabIndex = 56
        Me.Label5.Text = "Moneda"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label13.Location = New System.Drawing.Point(19, 88)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(67, 17)
        Me.Label13.TabIndex = 76
        Me.Label13.Text = "Aplicación"
        '
        'CmbMoneda
        '
        Me.CmbMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMoneda.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CmbMoneda.FormattingEnabled = True
        Me.CmbMoneda.Location = New System.Drawing.Point(92, 116)
        Me.CmbMoneda.Name = "CmbMoneda"
        Me.CmbMoneda.Size = New System.Drawing.Size(115, 25)
        Me.CmbMoneda.TabIndex = 7
        '
        'CmbInferencia
        '
        Me.CmbInferencia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbInferencia.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CmbInferencia.FormattingEnabled = True
        Me.CmbInferencia.Location = New System.Drawing.Point(92, 85)
        Me.CmbInferencia.Name = "CmbInferencia"
        Me.CmbInferencia.Size = New System.Drawing.Size(187, 25)
        Me.CmbInferencia.TabIndex = 5
        '
        'TxtNombre
        '
        Me.TxtNombre.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.TxtNombre.Location = New System.Drawing.Point(212, 24)
        Me.TxtNombre.MaxLength = 30
        Me.TxtNombre.Name = "TxtNombre"
        Me.TxtNombre.Size = New System.Drawing.Size(320, 25)
        Me.TxtNombre.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(63, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 17)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "Id "
        '
        'TxtIdCode
        '
        Me.TxtIdCode.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.TxtIdCode.Location = New System.Drawing.Point(92, 24)
        Me.TxtIdCode.MaxLength = 2
        Me.TxtIdCode.Name = "TxtIdCode"
        Me.TxtIdCode.Size = New System.Drawing.Size(51, 25)
        Me.TxtIdCode.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(150, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 17)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "Nombre"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripSeparator8, Me.TlSee, Me.ToolStripSeparator10, Me.TlSeePagos, Me.ToolStripSeparator9, Me.LblSelección, Me.ToolStripSeparator2, Me.ToolStripButton7})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(834, 39)
        Me.ToolStrip2.TabIndex = 224
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.Maroon
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(333, 36)
        Me.ToolStripLabel2.Text = "Listado y configuración de Medios de Cobro y Pagos"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'TlSee
        '
        Me.TlSee.Image = My.Resources.Resources.preview
        Me.TlSee.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlSee.Name = "TlSee"
        Me.TlSee.Size = New System.Drawing.Size(100, 36)
        Me.TlSee.Text = "Ver Cobros"
        Me.TlSee.ToolTipText = "Ver listado de medios de Cobro"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 39)
        '
        'TlSeePagos
        '
        Me.TlSeePagos.Image = My.Resources.Resources.preview
        Me.TlSeePagos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlSeePagos.Name = "TlSeePagos"
        Me.TlSeePagos.Size = New System.Drawing.Size(94, 36)
        Me.TlSeePagos.Text = "Ver Pagos"
        Me.TlSeePagos.ToolTipText = "Ver listado de medios de pago"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'LblSelección
        '
        Me.LblSelección.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblSelección.ForeColor = System.Drawing.Color.Navy
        Me.LblSelección.Name = "LblSelección"
        Me.LblSelección.Size = New System.Drawing.Size(202, 36)
        Me.LblSelección.Text = "Ningún medio de pago seleccionado"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = My.Resources.Resources.door_out
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton7.ToolTipText = "Salir de este módulo"
        '
        'chKAutoPago
        '
        Me.chKAutoPago.AutoSize = True
        Me.chKAutoPago.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.chKAutoPago.Location = New System.Drawing.Point(90, 51)
        Me.chKAutoPago.Name = "chKAutoPago"
        Me.chKAutoPago.Size = New System.Drawing.Size(84, 21)
        Me.chKAutoPago.TabIndex = 416
        Me.chKAutoPago.Text = "AutoPago"
        Me.chKAutoPago.UseVisualStyleBackColor = True
        '
        'ConfMediosPagos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 565)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ConfMediosPagos"
        Me.Text = "Editor de Medios de Pagos"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.gpApps.ResumeLayout(False)
        Me.gpApps.PerformLayout()
        Me.gpDocumentos.ResumeLayout(False)
        Me.gpDocumentos.PerformLayout()
        Me.gpParanetros.ResumeLayout(False)
        Me.gpParanetros.PerformLayout()
        CType(Me.pbpict, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nudecimales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nuposicion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpPasarela.ResumeLayout(False)
        Me.gpPasarela.PerformLayout()
        Me.gpBancarios.ResumeLayout(False)
        Me.gpBancarios.PerformLayout()
        Me.gpmain.ResumeLayout(False)
        Me.gpmain.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlnew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tledit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlkill As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents gpmain As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CmbRetsobre As System.Windows.Forms.ComboBox
    Friend WithEvents TxtPorcentRet As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CmbInferencia As System.Windows.Forms.ComboBox
    Friend WithEvents Nuposicion As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ChkOculto As System.Windows.Forms.CheckBox
    Friend WithEvents Nudecimales As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblnombrebanco As System.Windows.Forms.Label
    Friend WithEvents lblidbanco As System.Windows.Forms.Label
    Friend WithEvents CmbPasarelas As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ChkAfectaBanco As System.Windows.Forms.CheckBox
    Friend WithEvents chkIgtf As System.Windows.Forms.CheckBox
    Friend WithEvents TxtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtIdCode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents CmbNacInter As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CmbMoneda As System.Windows.Forms.ComboBox
    Friend WithEvents gpBancarios As System.Windows.Forms.GroupBox
    Friend WithEvents gpPasarela As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents gpParanetros As System.Windows.Forms.GroupBox
    Friend WithEvents gpDocumentos As System.Windows.Forms.GroupBox
    Friend WithEvents LblIdMedio As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents pbpict As System.Windows.Forms.PictureBox
    Friend WithEvents opl1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CmbFuncionesPasarella As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlSee As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents LblSelección As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlSeePagos As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents gpApps As System.Windows.Forms.GroupBox
    Friend WithEvents CmbValorMetApps As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chKAutoPago As System.Windows.Forms.CheckBox
End Class
