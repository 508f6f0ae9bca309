<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MoneyAllsType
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MoneyAllsType))
        Me.cmbtipo2 = New System.Windows.Forms.ComboBox()
        Me.txttasa2 = New System.Windows.Forms.TextBox()
        Me.cmb2 = New System.Windows.Forms.ComboBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txttasa3 = New System.Windows.Forms.TextBox()
        Me.cmb3 = New System.Windows.Forms.ComboBox()
        Me.cmbtipo3 = New System.Windows.Forms.ComboBox()
        Me.txttasa4 = New System.Windows.Forms.TextBox()
        Me.cmb4 = New System.Windows.Forms.ComboBox()
        Me.cmbtipo4 = New System.Windows.Forms.ComboBox()
        Me.txttasa5 = New System.Windows.Forms.TextBox()
        Me.cmb5 = New System.Windows.Forms.ComboBox()
        Me.cmbtipo5 = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tledit = New System.Windows.Forms.ToolStripButton()
        Me.TlBcv = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlaplicar = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuinmediatly = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuaplicanowlocal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuaplicanowall = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnulater = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuaplicalaterlocal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuaplicalaterall = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txttasa1 = New System.Windows.Forms.TextBox()
        Me.cmb1 = New System.Windows.Forms.ComboBox()
        Me.cmbtipo1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txttasab1 = New System.Windows.Forms.TextBox()
        Me.txttasab5 = New System.Windows.Forms.TextBox()
        Me.txttasab4 = New System.Windows.Forms.TextBox()
        Me.txttasab3 = New System.Windows.Forms.TextBox()
        Me.txttasab2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.DbCambio = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.DbCambio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbtipo2
        '
        Me.cmbtipo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipo2.Enabled = False
        Me.cmbtipo2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtipo2.FormattingEnabled = True
        Me.cmbtipo2.Items.AddRange(New Object() {"Moneda", "Criptomoneda"})
        Me.cmbtipo2.Location = New System.Drawing.Point(124, 61)
        Me.cmbtipo2.MaxLength = 70
        Me.cmbtipo2.Name = "cmbtipo2"
        Me.cmbtipo2.Size = New System.Drawing.Size(120, 25)
        Me.cmbtipo2.TabIndex = 12
        Me.cmbtipo2.Tag = "0"
        '
        'txttasa2
        '
        Me.txttasa2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txttasa2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttasa2.Location = New System.Drawing.Point(250, 61)
        Me.txttasa2.MaxLength = 22
        Me.txttasa2.Name = "txttasa2"
        Me.txttasa2.Size = New System.Drawing.Size(125, 25)
        Me.txttasa2.TabIndex = 2
        Me.txttasa2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb2
        '
        Me.cmb2.Enabled = False
        Me.cmb2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb2.FormattingEnabled = True
        Me.cmb2.Location = New System.Drawing.Point(42, 61)
        Me.cmb2.MaxLength = 8
        Me.cmb2.Name = "cmb2"
        Me.cmb2.Size = New System.Drawing.Size(76, 25)
        Me.cmb2.TabIndex = 7
        Me.cmb2.Tag = "0"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(559, 24)
        Me.MenuStrip1.TabIndex = 141
        Me.MenuStrip1.Text = "&Archivo"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Maroon
        Me.Label7.Location = New System.Drawing.Point(120, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(22, 17)
        Me.Label7.TabIndex = 196
        Me.Label7.Text = "Bs"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txttasa3
        '
        Me.txttasa3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txttasa3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttasa3.Location = New System.Drawing.Point(250, 92)
        Me.txttasa3.MaxLength = 22
        Me.txttasa3.Name = "txttasa3"
        Me.txttasa3.Size = New System.Drawing.Size(125, 25)
        Me.txttasa3.TabIndex = 3
        Me.txttasa3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb3
        '
        Me.cmb3.Enabled = False
        Me.cmb3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb3.FormattingEnabled = True
        Me.cmb3.Location = New System.Drawing.Point(42, 92)
        Me.cmb3.MaxLength = 8
        Me.cmb3.Name = "cmb3"
        Me.cmb3.Size = New System.Drawing.Size(76, 25)
        Me.cmb3.TabIndex = 8
        Me.cmb3.Tag = "0"
        '
        'cmbtipo3
        '
        Me.cmbtipo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipo3.Enabled = False
        Me.cmbtipo3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtipo3.FormattingEnabled = True
        Me.cmbtipo3.Items.AddRange(New Object() {"Moneda", "Criptomoneda"})
        Me.cmbtipo3.Location = New System.Drawing.Point(124, 92)
        Me.cmbtipo3.MaxLength = 70
        Me.cmbtipo3.Name = "cmbtipo3"
        Me.cmbtipo3.Size = New System.Drawing.Size(120, 25)
        Me.cmbtipo3.TabIndex = 13
        Me.cmbtipo3.Tag = "0"
        '
        'txttasa4
        '
        Me.txttasa4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txttasa4.Enabled = False
        Me.txttasa4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttasa4.Location = New System.Drawing.Point(250, 123)
        Me.txttasa4.MaxLength = 22
        Me.txttasa4.Name = "txttasa4"
        Me.txttasa4.Size = New System.Drawing.Size(125, 25)
        Me.txttasa4.TabIndex = 4
        Me.txttasa4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb4
        '
        Me.cmb4.Enabled = False
        Me.cmb4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb4.FormattingEnabled = True
        Me.cmb4.Location = New System.Drawing.Point(42, 123)
        Me.cmb4.MaxLength = 8
        Me.cmb4.Name = "cmb4"
        Me.cmb4.Size = New System.Drawing.Size(76, 25)
        Me.cmb4.TabIndex = 9
        Me.cmb4.Tag = "0"
        '
        'cmbtipo4
        '
        Me.cmbtipo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipo4.Enabled = False
        Me.cmbtipo4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtipo4.FormattingEnabled = True
        Me.cmbtipo4.Items.AddRange(New Object() {"Moneda", "Criptomoneda"})
        Me.cmbtipo4.Location = New System.Drawing.Point(124, 123)
        Me.cmbtipo4.MaxLength = 70
        Me.cmbtipo4.Name = "cmbtipo4"
        Me.cmbtipo4.Size = New System.Drawing.Size(120, 25)
        Me.cmbtipo4.TabIndex = 14
        Me.cmbtipo4.Tag = "0"
        '
        'txttasa5
        '
        Me.txttasa5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txttasa5.Enabled = False
        Me.txttasa5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttasa5.Location = New System.Drawing.Point(250, 154)
        Me.txttasa5.MaxLength = 22
        Me.txttasa5.Name = "txttasa5"
        Me.txttasa5.Size = New System.Drawing.Size(125, 25)
        Me.txttasa5.TabIndex = 5
        Me.txttasa5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb5
        '
        Me.cmb5.Enabled = False
        Me.cmb5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb5.FormattingEnabled = True
        Me.cmb5.Location = New System.Drawing.Point(42, 154)
        Me.cmb5.MaxLength = 8
        Me.cmb5.Name = "cmb5"
        Me.cmb5.Size = New System.Drawing.Size(76, 25)
        Me.cmb5.TabIndex = 10
        Me.cmb5.Tag = "0"
        '
        'cmbtipo5
        '
        Me.cmbtipo5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipo5.Enabled = False
        Me.cmbtipo5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtipo5.FormattingEnabled = True
        Me.cmbtipo5.Items.AddRange(New Object() {"Moneda", "Criptomoneda"})
        Me.cmbtipo5.Location = New System.Drawing.Point(124, 154)
        Me.cmbtipo5.MaxLength = 70
        Me.cmbtipo5.Name = "cmbtipo5"
        Me.cmbtipo5.Size = New System.Drawing.Size(120, 25)
        Me.cmbtipo5.TabIndex = 15
        Me.cmbtipo5.Tag = "0"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(12, 67)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(102, 15)
        Me.Label28.TabIndex = 225
        Me.Label28.Text = "Moneda Principal"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator6, Me.tledit, Me.TlBcv, Me.ToolStripSeparator1, Me.tlaplicar, Me.ToolStripSeparator2, Me.ToolStripButton12})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(559, 39)
        Me.ToolStrip2.Stretch = True
        Me.ToolStrip2.TabIndex = 22
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'tledit
        '
        Me.tledit.Enabled = False
        Me.tledit.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tledit.Image = My.Resources.Resources.style_edit
        Me.tledit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tledit.Name = "tledit"
        Me.tledit.Size = New System.Drawing.Size(137, 36)
        Me.tledit.Text = "Editar Monedas"
        Me.tledit.ToolTipText = "Editar Monedas y Tasas"
        '
        'TlBcv
        '
        Me.TlBcv.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlBcv.Enabled = False
        Me.TlBcv.Image = My.Resources.Resources.arrow_down
        Me.TlBcv.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlBcv.Name = "TlBcv"
        Me.TlBcv.Size = New System.Drawing.Size(36, 36)
        Me.TlBcv.Text = "Obtener desde el Banco Central"
        Me.TlBcv.ToolTipText = "Traer desde el Banco"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'tlaplicar
        '
        Me.tlaplicar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuinmediatly, Me.mnulater})
        Me.tlaplicar.Image = CType(resources.GetObject("tlaplicar.Image"), System.Drawing.Image)
        Me.tlaplicar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlaplicar.Name = "tlaplicar"
        Me.tlaplicar.Size = New System.Drawing.Size(134, 36)
        Me.tlaplicar.Text = "Aplicar Cambios"
        Me.tlaplicar.ToolTipText = "Aplicar cambio de tasa de monedas"
        '
        'mnuinmediatly
        '
        Me.mnuinmediatly.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuaplicanowlocal, Me.mnuaplicanowall})
        Me.mnuinmediatly.Name = "mnuinmediatly"
        Me.mnuinmediatly.Size = New System.Drawing.Size(196, 22)
        Me.mnuinmediatly.Text = "Aplicar de Inmediato"
        '
        'mnuaplicanowlocal
        '
        Me.mnuaplicanowlocal.Name = "mnuaplicanowlocal"
        Me.mnuaplicanowlocal.Size = New System.Drawing.Size(368, 22)
        Me.mnuaplicanowlocal.Text = "Afectar solo las tasas de Cambio"
        '
        'mnuaplicanowall
        '
        Me.mnuaplicanowall.Name = "mnuaplicanowall"
        Me.mnuaplicanowall.Size = New System.Drawing.Size(368, 22)
        Me.mnuaplicanowall.Text = "Afectar tasas de cambio y todos los productos vinculados"
        '
        'mnulater
        '
        Me.mnulater.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuaplicalaterlocal, Me.mnuaplicalaterall})
        Me.mnulater.Name = "mnulater"
        Me.mnulater.Size = New System.Drawing.Size(196, 22)
        Me.mnulater.Text = "Aplicar al finalizar el día"
        '
        'mnuaplicalaterlocal
        '
        Me.mnuaplicalaterlocal.Name = "mnuaplicalaterlocal"
        Me.mnuaplicalaterlocal.Size = New System.Drawing.Size(368, 22)
        Me.mnuaplicalaterlocal.Text = "Afectar solo las tasas de Cambio"
        '
        'mnuaplicalaterall
        '
        Me.mnuaplicalaterall.Name = "mnuaplicalaterall"
        Me.mnuaplicalaterall.Size = New System.Drawing.Size(368, 22)
        Me.mnuaplicalaterall.Text = "Afectar tasas de cambio y todos los productos vinculados"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Image = My.Resources.Resources.door_out
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(135, 36)
        Me.ToolStripButton12.Text = "Salir sin Modificar"
        Me.ToolStripButton12.ToolTipText = "Cerrar esta Ventana"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(247, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 15)
        Me.Label1.TabIndex = 235
        Me.Label1.Text = "Tasa Cambio Principal"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(121, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 15)
        Me.Label4.TabIndex = 232
        Me.Label4.Text = "Tipo de Moneda"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 15)
        Me.Label5.TabIndex = 228
        Me.Label5.Text = "Moneda"
        '
        'txttasa1
        '
        Me.txttasa1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txttasa1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttasa1.Location = New System.Drawing.Point(250, 30)
        Me.txttasa1.MaxLength = 22
        Me.txttasa1.Name = "txttasa1"
        Me.txttasa1.Size = New System.Drawing.Size(125, 25)
        Me.txttasa1.TabIndex = 1
        Me.txttasa1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb1
        '
        Me.cmb1.Enabled = False
        Me.cmb1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb1.FormattingEnabled = True
        Me.cmb1.Location = New System.Drawing.Point(42, 30)
        Me.cmb1.MaxLength = 8
        Me.cmb1.Name = "cmb1"
        Me.cmb1.Size = New System.Drawing.Size(76, 25)
        Me.cmb1.TabIndex = 6
        Me.cmb1.Tag = "0"
        '
        'cmbtipo1
        '
        Me.cmbtipo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipo1.Enabled = False
        Me.cmbtipo1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtipo1.FormattingEnabled = True
        Me.cmbtipo1.Items.AddRange(New Object() {"Moneda", "Criptomoneda"})
        Me.cmbtipo1.Location = New System.Drawing.Point(124, 30)
        Me.cmbtipo1.MaxLength = 70
        Me.cmbtipo1.Name = "cmbtipo1"
        Me.cmbtipo1.Size = New System.Drawing.Size(120, 25)
        Me.cmbtipo1.TabIndex = 11
        Me.cmbtipo1.Tag = "0"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Gainsboro
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Maroon
        Me.Label3.Location = New System.Drawing.Point(16, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 25)
        Me.Label3.TabIndex = 250
        Me.Label3.Text = "A"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Gainsboro
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Maroon
        Me.Label8.Location = New System.Drawing.Point(16, 61)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 25)
        Me.Label8.TabIndex = 251
        Me.Label8.Text = "B"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Gainsboro
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Maroon
        Me.Label10.Location = New System.Drawing.Point(16, 91)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(20, 25)
        Me.Label10.TabIndex = 252
        Me.Label10.Text = "C"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Maroon
        Me.Label11.Location = New System.Drawing.Point(16, 122)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(20, 25)
        Me.Label11.TabIndex = 253
        Me.Label11.Text = "D"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Maroon
        Me.Label12.Location = New System.Drawing.Point(16, 153)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(20, 25)
        Me.Label12.TabIndex = 254
        Me.Label12.Text = "E"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(378, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(138, 15)
        Me.Label2.TabIndex = 260
        Me.Label2.Text = "Tasa Cambio Secundaría"
        '
        'txttasab1
        '
        Me.txttasab1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txttasab1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttasab1.Location = New System.Drawing.Point(381, 29)
        Me.txttasab1.MaxLength = 22
        Me.txttasab1.Name = "txttasab1"
        Me.txttasab1.Size = New System.Drawing.Size(125, 25)
        Me.txttasab1.TabIndex = 255
        Me.txttasab1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txttasab5
        '
        Me.txttasab5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txttasab5.Enabled = False
        Me.txttasab5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttasab5.Location = New System.Drawing.Point(381, 153)
        Me.txttasab5.MaxLength = 22
        Me.txttasab5.Name = "txttasab5"
        Me.txttasab5.Size = New System.Drawing.Size(125, 25)
        Me.txttasab5.TabIndex = 259
        Me.txttasab5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txttasab4
        '
        Me.txttasab4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txttasab4.Enabled = False
        Me.txttasab4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttasab4.Location = New System.Drawing.Point(381, 122)
        Me.txttasab4.MaxLength = 22
        Me.txttasab4.Name = "txttasab4"
        Me.txttasab4.Size = New System.Drawing.Size(125, 25)
        Me.txttasab4.TabIndex = 258
        Me.txttasab4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txttasab3
        '
        Me.txttasab3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txttasab3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttasab3.Location = New System.Drawing.Point(381, 91)
        Me.txttasab3.MaxLength = 22
        Me.txttasab3.Name = "txttasab3"
        Me.txttasab3.Size = New System.Drawing.Size(125, 25)
        Me.txttasab3.TabIndex = 257
        Me.txttasab3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txttasab2
        '
        Me.txttasab2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txttasab2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttasab2.Location = New System.Drawing.Point(381, 60)
        Me.txttasab2.MaxLength = 22
        Me.txttasab2.Name = "txttasab2"
        Me.txttasab2.Size = New System.Drawing.Size(125, 25)
        Me.txttasab2.TabIndex = 256
        Me.txttasab2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(199, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(209, 15)
        Me.Label6.TabIndex = 262
        Me.Label6.Text = "Moneda Secundaria Predeterminada"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Maroon
        Me.Label9.Location = New System.Drawing.Point(414, 65)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(22, 17)
        Me.Label9.TabIndex = 261
        Me.Label9.Text = "Bs"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.ForeColor = System.Drawing.Color.Maroon
        Me.Label13.Location = New System.Drawing.Point(0, 339)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(559, 22)
        Me.Label13.TabIndex = 263
        Me.Label13.Text = "Moneda Secundaria Predeterminada"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(12, 91)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(535, 247)
        Me.TabControl1.TabIndex = 264
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.cmbtipo2)
        Me.TabPage1.Controls.Add(Me.cmb5)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.cmb2)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.cmbtipo5)
        Me.TabPage1.Controls.Add(Me.txttasa2)
        Me.TabPage1.Controls.Add(Me.txttasa5)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.txttasa4)
        Me.TabPage1.Controls.Add(Me.cmbtipo3)
        Me.TabPage1.Controls.Add(Me.cmbtipo1)
        Me.TabPage1.Controls.Add(Me.txttasab2)
        Me.TabPage1.Controls.Add(Me.txttasab1)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.cmb4)
        Me.TabPage1.Controls.Add(Me.cmb3)
        Me.TabPage1.Controls.Add(Me.cmb1)
        Me.TabPage1.Controls.Add(Me.txttasab3)
        Me.TabPage1.Controls.Add(Me.txttasab5)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.cmbtipo4)
        Me.TabPage1.Controls.Add(Me.txttasa3)
        Me.TabPage1.Controls.Add(Me.txttasa1)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.txttasab4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(527, 195)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Monedas"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(527, 214)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Estadísticas de Cambio"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DbCambio, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label14, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 88.88889!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(521, 208)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'DbCambio
        '
        Me.DbCambio.AllowUserToAddRows = False
        Me.DbCambio.AllowUserToDeleteRows = False
        Me.DbCambio.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.DbCambio.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbCambio.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.DbCambio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbCambio.Location = New System.Drawing.Point(3, 26)
        Me.DbCambio.MultiSelect = False
        Me.DbCambio.Name = "DbCambio"
        Me.DbCambio.ReadOnly = True
        Me.DbCambio.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbCambio.Size = New System.Drawing.Size(515, 179)
        Me.DbCambio.TabIndex = 8
        '
        'Column6
        '
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label14.ForeColor = System.Drawing.Color.Maroon
        Me.Label14.Location = New System.Drawing.Point(3, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(515, 23)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Estadisticas del Mes actual"
        '
        'MoneyAllsType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 361)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MoneyAllsType"
        Me.Text = "Tasas de Cambio / Monedas"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.DbCambio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txttasa2 As System.Windows.Forms.TextBox
    Friend WithEvents cmb2 As System.Windows.Forms.ComboBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbtipo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txttasa3 As System.Windows.Forms.TextBox
    Friend WithEvents cmb3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbtipo3 As System.Windows.Forms.ComboBox
    Friend WithEvents txttasa4 As System.Windows.Forms.TextBox
    Friend WithEvents cmb4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbtipo4 As System.Windows.Forms.ComboBox
    Friend WithEvents txttasa5 As System.Windows.Forms.TextBox
    Friend WithEvents cmb5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbtipo5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tledit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txttasa1 As System.Windows.Forms.TextBox
    Friend WithEvents cmb1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbtipo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txttasab1 As System.Windows.Forms.TextBox
    Friend WithEvents txttasab5 As System.Windows.Forms.TextBox
    Friend WithEvents txttasab4 As System.Windows.Forms.TextBox
    Friend WithEvents txttasab3 As System.Windows.Forms.TextBox
    Friend WithEvents txttasab2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tlaplicar As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents mnuinmediatly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuaplicanowlocal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuaplicanowall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnulater As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuaplicalaterlocal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuaplicalaterall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlBcv As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DbCambio As System.Windows.Forms.DataGridView
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Label14 As Label
End Class
