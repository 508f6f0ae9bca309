<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tpay_pmovil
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TlMerch = New System.Windows.Forms.ToolStripButton()
        Me.LblMerchant = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tledit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlremove = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnagree = New System.Windows.Forms.ToolStripButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuadd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuisok = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblcta1 = New System.Windows.Forms.Label()
        Me.lblidbanco1 = New System.Windows.Forms.Label()
        Me.lblbanco1 = New System.Windows.Forms.Label()
        Me.cmbbcoemite = New System.Windows.Forms.ComboBox()
        Me.lblFull0 = New System.Windows.Forms.Label()
        Me.lblFull2 = New System.Windows.Forms.Label()
        Me.lblFull1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblelmontobs = New System.Windows.Forms.Label()
        Me.DbOne = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblaprueba = New System.Windows.Forms.Label()
        Me.lbltotalPagoMovil = New System.Windows.Forms.Label()
        Me.txtc1 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cmbmoneda = New System.Windows.Forms.ComboBox()
        Me.txtref = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtphonenumber = New System.Windows.Forms.TextBox()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbbcorecibe = New System.Windows.Forms.ComboBox()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DbOne, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlMerch, Me.LblMerchant, Me.ToolStripSeparator2, Me.tledit, Me.ToolStripSeparator1, Me.tlremove, Me.ToolStripSeparator6, Me.ToolStripSeparator3, Me.btnagree})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 29)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(429, 39)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 232
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TlMerch
        '
        Me.TlMerch.Enabled = False
        Me.TlMerch.Image = My.Resources.Resources.control_equalizer_blue
        Me.TlMerch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlMerch.Name = "TlMerch"
        Me.TlMerch.Size = New System.Drawing.Size(36, 36)
        Me.TlMerch.ToolTipText = "Desactivar enlace directo al servicio Vpos"
        '
        'LblMerchant
        '
        Me.LblMerchant.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMerchant.Name = "LblMerchant"
        Me.LblMerchant.Size = New System.Drawing.Size(56, 36)
        Me.LblMerchant.Text = "Merchant"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'tledit
        '
        Me.tledit.Enabled = False
        Me.tledit.Image = My.Resources.Resources.style_edit
        Me.tledit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tledit.Name = "tledit"
        Me.tledit.Size = New System.Drawing.Size(73, 36)
        Me.tledit.Text = "Editar"
        Me.tledit.ToolTipText = "Editar Registro"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'tlremove
        '
        Me.tlremove.Enabled = False
        Me.tlremove.Image = My.Resources.Resources.delete1
        Me.tlremove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlremove.Name = "tlremove"
        Me.tlremove.Size = New System.Drawing.Size(87, 36)
        Me.tlremove.Text = "Remover"
        Me.tlremove.ToolTipText = "Remover registro"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'btnagree
        '
        Me.btnagree.Enabled = False
        Me.btnagree.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnagree.Image = My.Resources.Resources.add
        Me.btnagree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnagree.Name = "btnagree"
        Me.btnagree.Size = New System.Drawing.Size(121, 36)
        Me.btnagree.Text = "Agregar (F3)"
        Me.btnagree.ToolTipText = "Agrega a listado"
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Button1.Image = My.Resources.Resources.accept
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(0, 415)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(429, 40)
        Me.Button1.TabIndex = 247
        Me.Button1.Text = "Aceptar y vincular (F8)"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Olive
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(0, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(429, 5)
        Me.Label17.TabIndex = 248
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(429, 24)
        Me.MenuStrip1.TabIndex = 249
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuadd, Me.mnuisok})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'mnuadd
        '
        Me.mnuadd.Enabled = False
        Me.mnuadd.Name = "mnuadd"
        Me.mnuadd.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuadd.Size = New System.Drawing.Size(146, 22)
        Me.mnuadd.Text = "Agregar"
        '
        'mnuisok
        '
        Me.mnuisok.Name = "mnuisok"
        Me.mnuisok.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnuisok.Size = New System.Drawing.Size(146, 22)
        Me.mnuisok.Text = "Aceptar y Salir"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblcta1)
        Me.GroupBox3.Controls.Add(Me.lblidbanco1)
        Me.GroupBox3.Controls.Add(Me.lblbanco1)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(164, 236)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(74, 70)
        Me.GroupBox3.TabIndex = 252
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Hide"
        Me.GroupBox3.Visible = False
        '
        'lblcta1
        '
        Me.lblcta1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcta1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblcta1.Location = New System.Drawing.Point(16, 49)
        Me.lblcta1.Name = "lblcta1"
        Me.lblcta1.Size = New System.Drawing.Size(38, 14)
        Me.lblcta1.TabIndex = 128
        Me.lblcta1.Text = "0000-00-0000-0000000"
        Me.lblcta1.Visible = False
        '
        'lblidbanco1
        '
        Me.lblidbanco1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidbanco1.ForeColor = System.Drawing.Color.Blue
        Me.lblidbanco1.Location = New System.Drawing.Point(16, 21)
        Me.lblidbanco1.Name = "lblidbanco1"
        Me.lblidbanco1.Size = New System.Drawing.Size(38, 14)
        Me.lblidbanco1.TabIndex = 124
        Me.lblidbanco1.Text = "Banco"
        Me.lblidbanco1.Visible = False
        '
        'lblbanco1
        '
        Me.lblbanco1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbanco1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblbanco1.Location = New System.Drawing.Point(16, 35)
        Me.lblbanco1.Name = "lblbanco1"
        Me.lblbanco1.Size = New System.Drawing.Size(38, 14)
        Me.lblbanco1.TabIndex = 125
        Me.lblbanco1.Text = "0000-00-0000-0000000"
        Me.lblbanco1.Visible = False
        '
        'cmbbcoemite
        '
        Me.cmbbcoemite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbbcoemite.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbbcoemite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbbcoemite.FormattingEnabled = True
        Me.cmbbcoemite.Location = New System.Drawing.Point(116, 106)
        Me.cmbbcoemite.Name = "cmbbcoemite"
        Me.cmbbcoemite.Size = New System.Drawing.Size(303, 23)
        Me.cmbbcoemite.TabIndex = 250
        '
        'lblFull0
        '
        Me.lblFull0.BackColor = System.Drawing.Color.Maroon
        Me.lblFull0.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFull0.ForeColor = System.Drawing.Color.White
        Me.lblFull0.Location = New System.Drawing.Point(100, 384)
        Me.lblFull0.Name = "lblFull0"
        Me.lblFull0.Size = New System.Drawing.Size(28, 25)
        Me.lblFull0.TabIndex = 246
        Me.lblFull0.Text = "0,00"
        Me.lblFull0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFull0.Visible = False
        '
        'lblFull2
        '
        Me.lblFull2.BackColor = System.Drawing.Color.Maroon
        Me.lblFull2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFull2.ForeColor = System.Drawing.Color.White
        Me.lblFull2.Location = New System.Drawing.Point(67, 384)
        Me.lblFull2.Name = "lblFull2"
        Me.lblFull2.Size = New System.Drawing.Size(28, 25)
        Me.lblFull2.TabIndex = 245
        Me.lblFull2.Text = "0,00"
        Me.lblFull2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFull2.Visible = False
        '
        'lblFull1
        '
        Me.lblFull1.BackColor = System.Drawing.Color.Maroon
        Me.lblFull1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFull1.ForeColor = System.Drawing.Color.White
        Me.lblFull1.Location = New System.Drawing.Point(32, 384)
        Me.lblFull1.Name = "lblFull1"
        Me.lblFull1.Size = New System.Drawing.Size(28, 25)
        Me.lblFull1.TabIndex = 244
        Me.lblFull1.Text = "0,00"
        Me.lblFull1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFull1.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.DimGray
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(12, 211)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(175, 22)
        Me.Label5.TabIndex = 243
        Me.Label5.Text = "Status de Aprobación"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.DimGray
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(235, 181)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 25)
        Me.Label7.TabIndex = 242
        Me.Label7.Text = "Bs."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblelmontobs
        '
        Me.lblelmontobs.BackColor = System.Drawing.Color.DimGray
        Me.lblelmontobs.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblelmontobs.ForeColor = System.Drawing.Color.Gold
        Me.lblelmontobs.Location = New System.Drawing.Point(299, 181)
        Me.lblelmontobs.Name = "lblelmontobs"
        Me.lblelmontobs.Size = New System.Drawing.Size(120, 25)
        Me.lblelmontobs.TabIndex = 241
        Me.lblelmontobs.Text = "0"
        Me.lblelmontobs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DbOne
        '
        Me.DbOne.AllowUserToAddRows = False
        Me.DbOne.AllowUserToDeleteRows = False
        Me.DbOne.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.DbOne.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DbOne.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbOne.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.DbOne.Location = New System.Drawing.Point(10, 236)
        Me.DbOne.MultiSelect = False
        Me.DbOne.Name = "DbOne"
        Me.DbOne.ReadOnly = True
        Me.DbOne.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbOne.Size = New System.Drawing.Size(409, 141)
        Me.DbOne.TabIndex = 231
        '
        'Column6
        '
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gray
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(10, 380)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(228, 29)
        Me.Label2.TabIndex = 234
        Me.Label2.Text = "Total xxx"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblaprueba
        '
        Me.lblaprueba.BackColor = System.Drawing.Color.DimGray
        Me.lblaprueba.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblaprueba.ForeColor = System.Drawing.Color.Gold
        Me.lblaprueba.Location = New System.Drawing.Point(183, 211)
        Me.lblaprueba.Name = "lblaprueba"
        Me.lblaprueba.Size = New System.Drawing.Size(236, 22)
        Me.lblaprueba.TabIndex = 235
        Me.lblaprueba.Text = "#Aprobación"
        Me.lblaprueba.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotalPagoMovil
        '
        Me.lbltotalPagoMovil.BackColor = System.Drawing.Color.Gray
        Me.lbltotalPagoMovil.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalPagoMovil.ForeColor = System.Drawing.Color.White
        Me.lbltotalPagoMovil.Location = New System.Drawing.Point(235, 380)
        Me.lbltotalPagoMovil.Name = "lbltotalPagoMovil"
        Me.lbltotalPagoMovil.Size = New System.Drawing.Size(184, 29)
        Me.lbltotalPagoMovil.TabIndex = 237
        Me.lbltotalPagoMovil.Text = "0"
        Me.lbltotalPagoMovil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtc1
        '
        Me.txtc1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtc1.Location = New System.Drawing.Point(240, 79)
        Me.txtc1.MaxLength = 20
        Me.txtc1.Name = "txtc1"
        Me.txtc1.Size = New System.Drawing.Size(180, 25)
        Me.txtc1.TabIndex = 230
        Me.txtc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.DarkGray
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(11, 182)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(102, 23)
        Me.Label35.TabIndex = 233
        Me.Label35.Text = "# Referencia"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbmoneda
        '
        Me.cmbmoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmoneda.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbmoneda.FormattingEnabled = True
        Me.cmbmoneda.Location = New System.Drawing.Point(68, 79)
        Me.cmbmoneda.MaxLength = 30
        Me.cmbmoneda.Name = "cmbmoneda"
        Me.cmbmoneda.Size = New System.Drawing.Size(83, 25)
        Me.cmbmoneda.TabIndex = 236
        '
        'txtref
        '
        Me.txtref.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtref.Location = New System.Drawing.Point(116, 182)
        Me.txtref.MaxLength = 12
        Me.txtref.Name = "txtref"
        Me.txtref.Size = New System.Drawing.Size(114, 25)
        Me.txtref.TabIndex = 229
        Me.txtref.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.DimGray
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(154, 79)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 25)
        Me.Label9.TabIndex = 262
        Me.Label9.Text = "Monto Valor"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.DarkGray
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(11, 79)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 25)
        Me.Label10.TabIndex = 261
        Me.Label10.Text = "Moneda"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DarkGray
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(11, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 23)
        Me.Label1.TabIndex = 266
        Me.Label1.Text = "Banco Destino"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.DarkGray
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(11, 156)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 23)
        Me.Label3.TabIndex = 267
        Me.Label3.Text = "Nro. Teléfono"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtphonenumber
        '
        Me.txtphonenumber.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtphonenumber.Location = New System.Drawing.Point(116, 155)
        Me.txtphonenumber.MaxLength = 11
        Me.txtphonenumber.Name = "txtphonenumber"
        Me.txtphonenumber.Size = New System.Drawing.Size(114, 25)
        Me.txtphonenumber.TabIndex = 268
        Me.txtphonenumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'date1
        '
        Me.date1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date1.Location = New System.Drawing.Point(299, 154)
        Me.date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(120, 25)
        Me.date1.TabIndex = 269
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.DarkGray
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(235, 154)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 23)
        Me.Label4.TabIndex = 270
        Me.Label4.Text = "Fecha"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.DarkGray
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(11, 130)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 24)
        Me.Label6.TabIndex = 272
        Me.Label6.Text = "Banco Emisor"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbbcorecibe
        '
        Me.cmbbcorecibe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbbcorecibe.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbbcorecibe.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbbcorecibe.FormattingEnabled = True
        Me.cmbbcorecibe.Location = New System.Drawing.Point(116, 130)
        Me.cmbbcorecibe.Name = "cmbbcorecibe"
        Me.cmbbcorecibe.Size = New System.Drawing.Size(303, 23)
        Me.cmbbcorecibe.TabIndex = 271
        '
        'Tpay_pmovil
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(429, 455)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbbcorecibe)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.date1)
        Me.Controls.Add(Me.txtphonenumber)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.cmbbcoemite)
        Me.Controls.Add(Me.lblFull0)
        Me.Controls.Add(Me.lblFull2)
        Me.Controls.Add(Me.lblFull1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblelmontobs)
        Me.Controls.Add(Me.DbOne)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblaprueba)
        Me.Controls.Add(Me.lbltotalPagoMovil)
        Me.Controls.Add(Me.txtc1)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.cmbmoneda)
        Me.Controls.Add(Me.txtref)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Tpay_pmovil"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pago Movil"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.DbOne, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tledit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlremove As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnagree As System.Windows.Forms.ToolStripButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuadd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuisok As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblcta1 As System.Windows.Forms.Label
    Friend WithEvents lblidbanco1 As System.Windows.Forms.Label
    Friend WithEvents lblbanco1 As System.Windows.Forms.Label
    Friend WithEvents cmbbcoemite As System.Windows.Forms.ComboBox
    Friend WithEvents lblFull0 As System.Windows.Forms.Label
    Friend WithEvents lblFull2 As System.Windows.Forms.Label
    Friend WithEvents lblFull1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblelmontobs As System.Windows.Forms.Label
    Friend WithEvents DbOne As System.Windows.Forms.DataGridView
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblaprueba As System.Windows.Forms.Label
    Friend WithEvents lbltotalPagoMovil As System.Windows.Forms.Label
    Friend WithEvents txtc1 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents cmbmoneda As System.Windows.Forms.ComboBox
    Friend WithEvents txtref As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtphonenumber As System.Windows.Forms.TextBox
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbbcorecibe As System.Windows.Forms.ComboBox
    Friend WithEvents LblMerchant As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlMerch As System.Windows.Forms.ToolStripButton
End Class
