<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class tpay_others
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmbcuenta1 = New System.Windows.Forms.ComboBox()
        Me.lblbanco1 = New System.Windows.Forms.Label()
        Me.lblidbanco1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblins4 = New System.Windows.Forms.Label()
        Me.lblins3 = New System.Windows.Forms.Label()
        Me.lblins2 = New System.Windows.Forms.Label()
        Me.lblins1 = New System.Windows.Forms.Label()
        Me.lblmonedacuenta = New System.Windows.Forms.Label()
        Me.lblcta1 = New System.Windows.Forms.Label()
        Me.txtc1 = New System.Windows.Forms.TextBox()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.cmbmedio = New System.Windows.Forms.ComboBox()
        Me.txtref1 = New System.Windows.Forms.TextBox()
        Me.txttasacambio = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblFull0 = New System.Windows.Forms.Label()
        Me.lblFull2 = New System.Windows.Forms.Label()
        Me.lblFull1 = New System.Windows.Forms.Label()
        Me.lblinfr = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbltotalmonto = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbmoneda = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbltotalotros = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnedit = New System.Windows.Forms.ToolStripButton()
        Me.btnremove = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnagree = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlMerch = New System.Windows.Forms.ToolStripButton()
        Me.LblMerchant = New System.Windows.Forms.ToolStripLabel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuadd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuisok = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblsubaplica1 = New System.Windows.Forms.Label()
        Me.GroupBox3.SuspendLayout()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Button1.Image = Global.Selvitix.My.Resources.Resources.accept
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(0, 355)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(435, 40)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Aceptar y Salir (F8)"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmbcuenta1
        '
        Me.cmbcuenta1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcuenta1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbcuenta1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbcuenta1.FormattingEnabled = True
        Me.cmbcuenta1.Location = New System.Drawing.Point(9, 86)
        Me.cmbcuenta1.Name = "cmbcuenta1"
        Me.cmbcuenta1.Size = New System.Drawing.Size(416, 23)
        Me.cmbcuenta1.TabIndex = 1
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblins4)
        Me.GroupBox3.Controls.Add(Me.lblins3)
        Me.GroupBox3.Controls.Add(Me.lblins2)
        Me.GroupBox3.Controls.Add(Me.lblins1)
        Me.GroupBox3.Controls.Add(Me.lblmonedacuenta)
        Me.GroupBox3.Controls.Add(Me.lblcta1)
        Me.GroupBox3.Controls.Add(Me.lblidbanco1)
        Me.GroupBox3.Controls.Add(Me.lblbanco1)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(270, 217)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(96, 101)
        Me.GroupBox3.TabIndex = 128
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Hide"
        Me.GroupBox3.Visible = False
        '
        'lblins4
        '
        Me.lblins4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblins4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblins4.Location = New System.Drawing.Point(69, 84)
        Me.lblins4.Name = "lblins4"
        Me.lblins4.Size = New System.Drawing.Size(21, 14)
        Me.lblins4.TabIndex = 133
        Me.lblins4.Text = "0"
        Me.lblins4.Visible = False
        '
        'lblins3
        '
        Me.lblins3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblins3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblins3.Location = New System.Drawing.Point(49, 84)
        Me.lblins3.Name = "lblins3"
        Me.lblins3.Size = New System.Drawing.Size(21, 14)
        Me.lblins3.TabIndex = 132
        Me.lblins3.Text = "0"
        Me.lblins3.Visible = False
        '
        'lblins2
        '
        Me.lblins2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblins2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblins2.Location = New System.Drawing.Point(33, 84)
        Me.lblins2.Name = "lblins2"
        Me.lblins2.Size = New System.Drawing.Size(21, 14)
        Me.lblins2.TabIndex = 131
        Me.lblins2.Text = "0"
        Me.lblins2.Visible = False
        '
        'lblins1
        '
        Me.lblins1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblins1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblins1.Location = New System.Drawing.Point(16, 84)
        Me.lblins1.Name = "lblins1"
        Me.lblins1.Size = New System.Drawing.Size(21, 14)
        Me.lblins1.TabIndex = 130
        Me.lblins1.Text = "0"
        Me.lblins1.Visible = False
        '
        'lblmonedacuenta
        '
        Me.lblmonedacuenta.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmonedacuenta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblmonedacuenta.Location = New System.Drawing.Point(16, 63)
        Me.lblmonedacuenta.Name = "lblmonedacuenta"
        Me.lblmonedacuenta.Size = New System.Drawing.Size(38, 14)
        Me.lblmonedacuenta.TabIndex = 129
        Me.lblmonedacuenta.Text = "0000-00-0000-0000000"
        Me.lblmonedacuenta.Visible = False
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
        'txtc1
        '
        Me.txtc1.BackColor = System.Drawing.SystemColors.Window
        Me.txtc1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtc1.Location = New System.Drawing.Point(119, 111)
        Me.txtc1.MaxLength = 20
        Me.txtc1.Name = "txtc1"
        Me.txtc1.Size = New System.Drawing.Size(121, 25)
        Me.txtc1.TabIndex = 3
        Me.txtc1.Text = "0"
        Me.txtc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'date1
        '
        Me.date1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date1.Location = New System.Drawing.Point(326, 139)
        Me.date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(100, 25)
        Me.date1.TabIndex = 6
        '
        'cmbmedio
        '
        Me.cmbmedio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmedio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbmedio.FormattingEnabled = True
        Me.cmbmedio.Location = New System.Drawing.Point(90, 138)
        Me.cmbmedio.MaxLength = 30
        Me.cmbmedio.Name = "cmbmedio"
        Me.cmbmedio.Size = New System.Drawing.Size(171, 25)
        Me.cmbmedio.TabIndex = 5
        '
        'txtref1
        '
        Me.txtref1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtref1.Location = New System.Drawing.Point(113, 166)
        Me.txtref1.MaxLength = 20
        Me.txtref1.Name = "txtref1"
        Me.txtref1.Size = New System.Drawing.Size(119, 23)
        Me.txtref1.TabIndex = 7
        '
        'txttasacambio
        '
        Me.txttasacambio.BackColor = System.Drawing.SystemColors.Window
        Me.txttasacambio.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txttasacambio.Location = New System.Drawing.Point(333, 111)
        Me.txttasacambio.MaxLength = 20
        Me.txttasacambio.Name = "txttasacambio"
        Me.txttasacambio.ReadOnly = True
        Me.txttasacambio.Size = New System.Drawing.Size(93, 25)
        Me.txttasacambio.TabIndex = 4
        Me.txttasacambio.Text = "0"
        Me.txttasacambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Maroon
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(242, 111)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 25)
        Me.Label8.TabIndex = 165
        Me.Label8.Text = "Tasa de Cambio"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFull0
        '
        Me.lblFull0.BackColor = System.Drawing.Color.Maroon
        Me.lblFull0.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFull0.ForeColor = System.Drawing.Color.White
        Me.lblFull0.Location = New System.Drawing.Point(74, 326)
        Me.lblFull0.Name = "lblFull0"
        Me.lblFull0.Size = New System.Drawing.Size(28, 25)
        Me.lblFull0.TabIndex = 164
        Me.lblFull0.Text = "0,00"
        Me.lblFull0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFull0.Visible = False
        '
        'lblFull2
        '
        Me.lblFull2.BackColor = System.Drawing.Color.Maroon
        Me.lblFull2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFull2.ForeColor = System.Drawing.Color.White
        Me.lblFull2.Location = New System.Drawing.Point(40, 326)
        Me.lblFull2.Name = "lblFull2"
        Me.lblFull2.Size = New System.Drawing.Size(28, 25)
        Me.lblFull2.TabIndex = 163
        Me.lblFull2.Text = "0,00"
        Me.lblFull2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFull2.Visible = False
        '
        'lblFull1
        '
        Me.lblFull1.BackColor = System.Drawing.Color.Maroon
        Me.lblFull1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFull1.ForeColor = System.Drawing.Color.White
        Me.lblFull1.Location = New System.Drawing.Point(6, 326)
        Me.lblFull1.Name = "lblFull1"
        Me.lblFull1.Size = New System.Drawing.Size(28, 25)
        Me.lblFull1.TabIndex = 162
        Me.lblFull1.Text = "0,00"
        Me.lblFull1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFull1.Visible = False
        '
        'lblinfr
        '
        Me.lblinfr.BackColor = System.Drawing.Color.DimGray
        Me.lblinfr.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblinfr.ForeColor = System.Drawing.Color.White
        Me.lblinfr.Location = New System.Drawing.Point(9, 192)
        Me.lblinfr.Name = "lblinfr"
        Me.lblinfr.Size = New System.Drawing.Size(417, 22)
        Me.lblinfr.TabIndex = 161
        Me.lblinfr.Text = "Info"
        Me.lblinfr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.DarkGray
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(9, 138)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 25)
        Me.Label6.TabIndex = 160
        Me.Label6.Text = "Instrumento"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.DarkGray
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(9, 111)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 25)
        Me.Label3.TabIndex = 159
        Me.Label3.Text = "Moneda"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.DimGray
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(239, 166)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(47, 24)
        Me.Label35.TabIndex = 158
        Me.Label35.Text = "USD $"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(9, 214)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(417, 18)
        Me.Label1.TabIndex = 156
        Me.Label1.Text = "Para agregar en la relación de pagos pulse ""Agregar o F3"""
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbltotalmonto
        '
        Me.lbltotalmonto.BackColor = System.Drawing.Color.DimGray
        Me.lbltotalmonto.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalmonto.ForeColor = System.Drawing.Color.Yellow
        Me.lbltotalmonto.Location = New System.Drawing.Point(292, 166)
        Me.lbltotalmonto.Name = "lbltotalmonto"
        Me.lbltotalmonto.Size = New System.Drawing.Size(134, 24)
        Me.lbltotalmonto.TabIndex = 157
        Me.lbltotalmonto.Text = "0"
        Me.lbltotalmonto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.DarkGray
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(266, 139)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 23)
        Me.Label4.TabIndex = 154
        Me.Label4.Text = "Fecha"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbmoneda
        '
        Me.cmbmoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmoneda.Enabled = False
        Me.cmbmoneda.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbmoneda.FormattingEnabled = True
        Me.cmbmoneda.Location = New System.Drawing.Point(66, 111)
        Me.cmbmoneda.MaxLength = 30
        Me.cmbmoneda.Name = "cmbmoneda"
        Me.cmbmoneda.Size = New System.Drawing.Size(51, 25)
        Me.cmbmoneda.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.DarkGray
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(9, 166)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(102, 23)
        Me.Label7.TabIndex = 149
        Me.Label7.Text = "# Referencia"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(6, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 13)
        Me.Label5.TabIndex = 143
        Me.Label5.Text = "Cuenta Vinculada"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotalotros
        '
        Me.lbltotalotros.BackColor = System.Drawing.Color.Gray
        Me.lbltotalotros.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalotros.ForeColor = System.Drawing.Color.White
        Me.lbltotalotros.Location = New System.Drawing.Point(237, 321)
        Me.lbltotalotros.Name = "lbltotalotros"
        Me.lbltotalotros.Size = New System.Drawing.Size(188, 29)
        Me.lbltotalotros.TabIndex = 139
        Me.lbltotalotros.Text = "0"
        Me.lbltotalotros.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gray
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(8, 321)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(229, 29)
        Me.Label2.TabIndex = 137
        Me.Label2.Text = "Total Transferencias"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Db1
        '
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.AllowUserToDeleteRows = False
        Me.Db1.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.Db1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.Db1.Location = New System.Drawing.Point(9, 235)
        Me.Db1.MultiSelect = False
        Me.Db1.Name = "Db1"
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.Size = New System.Drawing.Size(416, 83)
        Me.Db1.TabIndex = 9
        '
        'Column6
        '
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'btnedit
        '
        Me.btnedit.Enabled = False
        Me.btnedit.Image = Global.Selvitix.My.Resources.Resources.style_edit
        Me.btnedit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnedit.Name = "btnedit"
        Me.btnedit.Size = New System.Drawing.Size(73, 36)
        Me.btnedit.Text = "Editar"
        Me.btnedit.ToolTipText = "Modificar"
        '
        'btnremove
        '
        Me.btnremove.Enabled = False
        Me.btnremove.Image = Global.Selvitix.My.Resources.Resources.delete1
        Me.btnremove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnremove.Name = "btnremove"
        Me.btnremove.Size = New System.Drawing.Size(87, 36)
        Me.btnremove.Text = "Remover"
        Me.btnremove.ToolTipText = "Eliminar"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btnagree
        '
        Me.btnagree.Enabled = False
        Me.btnagree.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnagree.Image = Global.Selvitix.My.Resources.Resources.add
        Me.btnagree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnagree.Name = "btnagree"
        Me.btnagree.Size = New System.Drawing.Size(112, 36)
        Me.btnagree.Text = "Agregar (F3)"
        Me.btnagree.ToolTipText = "Agregar a listado"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me.TlMerch, Me.LblMerchant, Me.btnedit, Me.ToolStripSeparator2, Me.btnremove, Me.ToolStripSeparator6, Me.ToolStripSeparator1, Me.btnagree})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 29)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(435, 39)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 8
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'TlMerch
        '
        Me.TlMerch.Enabled = False
        Me.TlMerch.Image = Global.Selvitix.My.Resources.Resources.control_equalizer_blue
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
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Olive
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(0, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(435, 5)
        Me.Label17.TabIndex = 220
        Me.Label17.Text = "Medios Bancarios / Otros"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(435, 24)
        Me.MenuStrip1.TabIndex = 223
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
        'lblsubaplica1
        '
        Me.lblsubaplica1.BackColor = System.Drawing.Color.Maroon
        Me.lblsubaplica1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblsubaplica1.ForeColor = System.Drawing.Color.White
        Me.lblsubaplica1.Location = New System.Drawing.Point(239, 326)
        Me.lblsubaplica1.Name = "lblsubaplica1"
        Me.lblsubaplica1.Size = New System.Drawing.Size(28, 25)
        Me.lblsubaplica1.TabIndex = 224
        Me.lblsubaplica1.Text = "0,00"
        Me.lblsubaplica1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblsubaplica1.Visible = False
        '
        'tpay_others
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 395)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblsubaplica1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblFull1)
        Me.Controls.Add(Me.lblFull0)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.lblFull2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lbltotalotros)
        Me.Controls.Add(Me.cmbmoneda)
        Me.Controls.Add(Me.txttasacambio)
        Me.Controls.Add(Me.txtc1)
        Me.Controls.Add(Me.Db1)
        Me.Controls.Add(Me.cmbcuenta1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbmedio)
        Me.Controls.Add(Me.lbltotalmonto)
        Me.Controls.Add(Me.txtref1)
        Me.Controls.Add(Me.date1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblinfr)
        Me.Controls.Add(Me.Label35)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "tpay_others"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transferencias, Depositos, Etc."
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbmedio As System.Windows.Forms.ComboBox
    Friend WithEvents cmbcuenta1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblbanco1 As System.Windows.Forms.Label
    Friend WithEvents lblidbanco1 As System.Windows.Forms.Label
    Friend WithEvents txtref1 As System.Windows.Forms.TextBox
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lbltotalotros As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtc1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbmoneda As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblmonedacuenta As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbltotalmonto As System.Windows.Forms.Label
    Friend WithEvents lblcta1 As System.Windows.Forms.Label
    Friend WithEvents lblins4 As System.Windows.Forms.Label
    Friend WithEvents lblins3 As System.Windows.Forms.Label
    Friend WithEvents lblins2 As System.Windows.Forms.Label
    Friend WithEvents lblins1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblinfr As System.Windows.Forms.Label
    Friend WithEvents lblFull2 As System.Windows.Forms.Label
    Friend WithEvents lblFull1 As System.Windows.Forms.Label
    Friend WithEvents lblFull0 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txttasacambio As System.Windows.Forms.TextBox
    Friend WithEvents btnedit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnremove As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnagree As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuadd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuisok As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblsubaplica1 As System.Windows.Forms.Label
    Friend WithEvents TlMerch As System.Windows.Forms.ToolStripButton
    Friend WithEvents LblMerchant As System.Windows.Forms.ToolStripLabel
End Class
