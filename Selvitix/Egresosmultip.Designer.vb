Partial Class Egresosmultip
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Egresosmultip))
        Me.txt3 = New System.Windows.Forms.Label()
        Me.txtndoc = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LBLTIPO = New System.Windows.Forms.Label()
        Me.lblfila = New System.Windows.Forms.Label()
        Me.lbllocalid = New System.Windows.Forms.Label()
        Me.lblcodigoclass = New System.Windows.Forms.Label()
        Me.lblentraosale = New System.Windows.Forms.Label()
        Me.chkrecibo = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btncash = New System.Windows.Forms.Button()
        Me.cmborigenaldo = New System.Windows.Forms.ComboBox()
        Me.btncash2 = New System.Windows.Forms.Button()
        Me.btncash1 = New System.Windows.Forms.Button()
        Me.btncheque = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnadd = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblmonedaenCurso = New System.Windows.Forms.Label()
        Me.lblsaldoMain = New System.Windows.Forms.Label()
        Me.cmbdetallelist = New System.Windows.Forms.ComboBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblafavorB = New System.Windows.Forms.Label()
        Me.lblafavorC = New System.Windows.Forms.Label()
        Me.lblregistarenmoneda = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblambito = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblexplico = New System.Windows.Forms.Label()
        Me.lblotr0 = New System.Windows.Forms.Label()
        Me.txtfecha = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblotr1 = New System.Windows.Forms.Label()
        Me.lblotr2 = New System.Windows.Forms.Label()
        Me.txtdeudainicia = New System.Windows.Forms.Label()
        Me.lbldet_todos = New System.Windows.Forms.Label()
        Me.lblsaldoenbs = New System.Windows.Forms.Label()
        Me.lblafavorA = New System.Windows.Forms.Label()
        Me.lblmontoaplicado = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LBL1 = New System.Windows.Forms.Label()
        Me.lblfalta = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblpgo = New System.Windows.Forms.Label()
        Me.lblfinal = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblpagado = New System.Windows.Forms.Label()
        Me.lblmonx = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt3
        '
        Me.txt3.AutoSize = True
        Me.txt3.BackColor = System.Drawing.Color.Transparent
        Me.txt3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txt3.ForeColor = System.Drawing.Color.Black
        Me.txt3.Location = New System.Drawing.Point(124, 60)
        Me.txt3.Name = "txt3"
        Me.txt3.Size = New System.Drawing.Size(41, 15)
        Me.txt3.TabIndex = 102
        Me.txt3.Text = "Doc #."
        Me.txt3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtndoc
        '
        Me.txtndoc.AutoSize = True
        Me.txtndoc.BackColor = System.Drawing.Color.Transparent
        Me.txtndoc.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtndoc.ForeColor = System.Drawing.Color.Black
        Me.txtndoc.Location = New System.Drawing.Point(124, 41)
        Me.txtndoc.Name = "txtndoc"
        Me.txtndoc.Size = New System.Drawing.Size(41, 15)
        Me.txtndoc.TabIndex = 101
        Me.txtndoc.Text = "Doc #."
        Me.txtndoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(19, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 15)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Pagos Anteriores"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(19, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 15)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Doc #."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBLTIPO
        '
        Me.LBLTIPO.BackColor = System.Drawing.Color.Teal
        Me.LBLTIPO.Dock = System.Windows.Forms.DockStyle.Top
        Me.LBLTIPO.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LBLTIPO.ForeColor = System.Drawing.Color.White
        Me.LBLTIPO.Location = New System.Drawing.Point(0, 0)
        Me.LBLTIPO.Name = "LBLTIPO"
        Me.LBLTIPO.Size = New System.Drawing.Size(633, 22)
        Me.LBLTIPO.TabIndex = 546
        Me.LBLTIPO.Text = "Egresos"
        Me.LBLTIPO.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblfila
        '
        Me.lblfila.AutoSize = True
        Me.lblfila.BackColor = System.Drawing.Color.Gray
        Me.lblfila.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfila.ForeColor = System.Drawing.Color.Yellow
        Me.lblfila.Location = New System.Drawing.Point(279, 36)
        Me.lblfila.Name = "lblfila"
        Me.lblfila.Size = New System.Drawing.Size(21, 22)
        Me.lblfila.TabIndex = 354
        Me.lblfila.Text = "0"
        Me.lblfila.Visible = False
        '
        'lbllocalid
        '
        Me.lbllocalid.AutoSize = True
        Me.lbllocalid.BackColor = System.Drawing.Color.Transparent
        Me.lbllocalid.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllocalid.ForeColor = System.Drawing.Color.Yellow
        Me.lbllocalid.Location = New System.Drawing.Point(200, 22)
        Me.lbllocalid.Name = "lbllocalid"
        Me.lbllocalid.Size = New System.Drawing.Size(21, 22)
        Me.lbllocalid.TabIndex = 350
        Me.lbllocalid.Text = "0"
        Me.lbllocalid.Visible = False
        '
        'lblcodigoclass
        '
        Me.lblcodigoclass.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodigoclass.Location = New System.Drawing.Point(218, 36)
        Me.lblcodigoclass.Name = "lblcodigoclass"
        Me.lblcodigoclass.Size = New System.Drawing.Size(21, 25)
        Me.lblcodigoclass.TabIndex = 353
        Me.lblcodigoclass.Text = "0"
        Me.lblcodigoclass.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcodigoclass.Visible = False
        '
        'lblentraosale
        '
        Me.lblentraosale.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblentraosale.Location = New System.Drawing.Point(244, 41)
        Me.lblentraosale.Name = "lblentraosale"
        Me.lblentraosale.Size = New System.Drawing.Size(21, 25)
        Me.lblentraosale.TabIndex = 363
        Me.lblentraosale.Text = "0"
        Me.lblentraosale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblentraosale.Visible = False
        '
        'chkrecibo
        '
        Me.chkrecibo.AutoSize = True
        Me.chkrecibo.Checked = True
        Me.chkrecibo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkrecibo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkrecibo.Location = New System.Drawing.Point(118, 18)
        Me.chkrecibo.Name = "chkrecibo"
        Me.chkrecibo.Size = New System.Drawing.Size(111, 19)
        Me.chkrecibo.TabIndex = 505
        Me.chkrecibo.Text = "Imprimir Recibo"
        Me.chkrecibo.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button2.Image = My.Resources.Resources.door_out
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(7, 46)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(83, 50)
        Me.Button2.TabIndex = 507
        Me.Button2.Text = "Salir"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btncash
        '
        Me.btncash.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncash.ForeColor = System.Drawing.Color.DimGray
        Me.btncash.Image = My.Resources.Resources.cash
        Me.btncash.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncash.Location = New System.Drawing.Point(-74, 169)
        Me.btncash.Name = "btncash"
        Me.btncash.Size = New System.Drawing.Size(44, 39)
        Me.btncash.TabIndex = 494
        Me.btncash.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btncash, "Efectivo en Moneda Principal")
        Me.btncash.UseVisualStyleBackColor = True
        '
        'cmborigenaldo
        '
        Me.cmborigenaldo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmborigenaldo.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cmborigenaldo.FormattingEnabled = True
        Me.cmborigenaldo.Location = New System.Drawing.Point(6, 41)
        Me.cmborigenaldo.MaxLength = 40
        Me.cmborigenaldo.Name = "cmborigenaldo"
        Me.cmborigenaldo.Size = New System.Drawing.Size(275, 25)
        Me.cmborigenaldo.TabIndex = 383
        '
        'btncash2
        '
        Me.btncash2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncash2.ForeColor = System.Drawing.Color.DimGray
        Me.btncash2.Image = My.Resources.Resources.cash
        Me.btncash2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncash2.Location = New System.Drawing.Point(-74, 245)
        Me.btncash2.Name = "btncash2"
        Me.btncash2.Size = New System.Drawing.Size(44, 39)
        Me.btncash2.TabIndex = 534
        Me.btncash2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btncash2, "Efectivo en Moneda terciaria")
        Me.btncash2.UseVisualStyleBackColor = True
        '
        'btncash1
        '
        Me.btncash1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncash1.ForeColor = System.Drawing.Color.DimGray
        Me.btncash1.Image = My.Resources.Resources.cash
        Me.btncash1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncash1.Location = New System.Drawing.Point(-74, 207)
        Me.btncash1.Name = "btncash1"
        Me.btncash1.Size = New System.Drawing.Size(44, 39)
        Me.btncash1.TabIndex = 530
        Me.btncash1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btncash1, "Efectivo en Moneda secundaria")
        Me.btncash1.UseVisualStyleBackColor = True
        '
        'btncheque
        '
        Me.btncheque.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncheque.ForeColor = System.Drawing.Color.DimGray
        Me.btncheque.Image = My.Resources.Resources.check
        Me.btncheque.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncheque.Location = New System.Drawing.Point(-74, 336)
        Me.btncheque.Name = "btncheque"
        Me.btncheque.Size = New System.Drawing.Size(44, 39)
        Me.btncheque.TabIndex = 543
        Me.btncheque.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btncheque, "Cheque")
        Me.btncheque.UseVisualStyleBackColor = True
        '
        'btnadd
        '
        Me.btnadd.Enabled = False
        Me.btnadd.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.btnadd.ForeColor = System.Drawing.Color.DimGray
        Me.btnadd.Image = My.Resources.Resources.add
        Me.btnadd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnadd.Location = New System.Drawing.Point(110, 145)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(170, 47)
        Me.btnadd.TabIndex = 515
        Me.btnadd.Text = "Añadir monto valor"
        Me.btnadd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnadd, "Añadir al listado de pagos")
        Me.btnadd.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Button1.ForeColor = System.Drawing.Color.DimGray
        Me.Button1.Image = My.Resources.Resources.delete1
        Me.Button1.Location = New System.Drawing.Point(6, 145)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(45, 45)
        Me.Button1.TabIndex = 516
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Button1, "Quitar el Item seleccionado")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Button3.ForeColor = System.Drawing.Color.DimGray
        Me.Button3.Image = My.Resources.Resources.deleteii
        Me.Button3.Location = New System.Drawing.Point(56, 145)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(45, 45)
        Me.Button3.TabIndex = 517
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Button3, "Quitar todos los items")
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.db1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 22)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 206.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 119.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(633, 429)
        Me.TableLayoutPanel1.TabIndex = 580
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Location = New System.Drawing.Point(3, 209)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(627, 98)
        Me.db1.TabIndex = 6
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Descripcion"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 280
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(627, 200)
        Me.Panel1.TabIndex = 582
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.btnadd)
        Me.GroupBox1.Controls.Add(Me.lblmonedaenCurso)
        Me.GroupBox1.Controls.Add(Me.lblsaldoMain)
        Me.GroupBox1.Controls.Add(Me.cmbdetallelist)
        Me.GroupBox1.Controls.Add(Me.Label55)
        Me.GroupBox1.Controls.Add(Me.cmborigenaldo)
        Me.GroupBox1.Controls.Add(Me.Label54)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(293, 195)
        Me.GroupBox1.TabIndex = 340
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Origen de Fondos"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label12.ForeColor = System.Drawing.Color.DimGray
        Me.Label12.Location = New System.Drawing.Point(6, 115)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(104, 26)
        Me.Label12.TabIndex = 531
        Me.Label12.Text = "Saldo Disponible"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblmonedaenCurso
        '
        Me.lblmonedaenCurso.BackColor = System.Drawing.Color.Transparent
        Me.lblmonedaenCurso.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblmonedaenCurso.ForeColor = System.Drawing.Color.DimGray
        Me.lblmonedaenCurso.Location = New System.Drawing.Point(111, 115)
        Me.lblmonedaenCurso.Name = "lblmonedaenCurso"
        Me.lblmonedaenCurso.Size = New System.Drawing.Size(40, 26)
        Me.lblmonedaenCurso.TabIndex = 507
        Me.lblmonedaenCurso.Text = "Bs."
        Me.lblmonedaenCurso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblsaldoMain
        '
        Me.lblsaldoMain.BackColor = System.Drawing.Color.Transparent
        Me.lblsaldoMain.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblsaldoMain.ForeColor = System.Drawing.Color.Black
        Me.lblsaldoMain.Location = New System.Drawing.Point(143, 115)
        Me.lblsaldoMain.Name = "lblsaldoMain"
        Me.lblsaldoMain.Size = New System.Drawing.Size(136, 26)
        Me.lblsaldoMain.TabIndex = 506
        Me.lblsaldoMain.Text = "0"
        Me.lblsaldoMain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbdetallelist
        '
        Me.cmbdetallelist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdetallelist.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cmbdetallelist.FormattingEnabled = True
        Me.cmbdetallelist.Location = New System.Drawing.Point(6, 88)
        Me.cmbdetallelist.MaxLength = 40
        Me.cmbdetallelist.Name = "cmbdetallelist"
        Me.cmbdetallelist.Size = New System.Drawing.Size(275, 25)
        Me.cmbdetallelist.TabIndex = 391
        '
        'Label55
        '
        Me.Label55.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label55.ForeColor = System.Drawing.Color.Maroon
        Me.Label55.Location = New System.Drawing.Point(6, 69)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(200, 18)
        Me.Label55.TabIndex = 390
        Me.Label55.Text = "Discriminación de Saldos"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label54
        '
        Me.Label54.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label54.ForeColor = System.Drawing.Color.Maroon
        Me.Label54.Location = New System.Drawing.Point(6, 20)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(159, 18)
        Me.Label54.TabIndex = 389
        Me.Label54.Text = "Seleccionar Origen"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblafavorB)
        Me.GroupBox2.Controls.Add(Me.lblafavorC)
        Me.GroupBox2.Controls.Add(Me.lblregistarenmoneda)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.Controls.Add(Me.lblambito)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.lblexplico)
        Me.GroupBox2.Controls.Add(Me.lblotr0)
        Me.GroupBox2.Controls.Add(Me.txtfecha)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.lblotr1)
        Me.GroupBox2.Controls.Add(Me.lblotr2)
        Me.GroupBox2.Controls.Add(Me.txtdeudainicia)
        Me.GroupBox2.Controls.Add(Me.lbldet_todos)
        Me.GroupBox2.Controls.Add(Me.lblcodigoclass)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.lblsaldoenbs)
        Me.GroupBox2.Controls.Add(Me.lbllocalid)
        Me.GroupBox2.Controls.Add(Me.lblentraosale)
        Me.GroupBox2.Controls.Add(Me.lblafavorA)
        Me.GroupBox2.Controls.Add(Me.lblmontoaplicado)
        Me.GroupBox2.Controls.Add(Me.txtndoc)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txt3)
        Me.GroupBox2.Controls.Add(Me.lblfila)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(302, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(319, 195)
        Me.GroupBox2.TabIndex = 521
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Detalles de Documentos"
        '
        'lblafavorB
        '
        Me.lblafavorB.BackColor = System.Drawing.Color.Silver
        Me.lblafavorB.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblafavorB.ForeColor = System.Drawing.Color.White
        Me.lblafavorB.Location = New System.Drawing.Point(14, 172)
        Me.lblafavorB.Name = "lblafavorB"
        Me.lblafavorB.Size = New System.Drawing.Size(17, 18)
        Me.lblafavorB.TabIndex = 533
        Me.lblafavorB.Text = "0"
        Me.lblafavorB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblafavorB.Visible = False
        '
        'lblafavorC
        '
        Me.lblafavorC.BackColor = System.Drawing.Color.Silver
        Me.lblafavorC.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblafavorC.ForeColor = System.Drawing.Color.White
        Me.lblafavorC.Location = New System.Drawing.Point(29, 172)
        Me.lblafavorC.Name = "lblafavorC"
        Me.lblafavorC.Size = New System.Drawing.Size(17, 18)
        Me.lblafavorC.TabIndex = 532
        Me.lblafavorC.Text = "0"
        Me.lblafavorC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblafavorC.Visible = False
        '
        'lblregistarenmoneda
        '
        Me.lblregistarenmoneda.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblregistarenmoneda.Location = New System.Drawing.Point(280, 120)
        Me.lblregistarenmoneda.Name = "lblregistarenmoneda"
        Me.lblregistarenmoneda.Size = New System.Drawing.Size(21, 25)
        Me.lblregistarenmoneda.TabIndex = 531
        Me.lblregistarenmoneda.Text = "0"
        Me.lblregistarenmoneda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblregistarenmoneda.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources._error
        Me.PictureBox2.Location = New System.Drawing.Point(125, 145)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(43, 41)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 387
        Me.PictureBox2.TabStop = False
        '
        'lblambito
        '
        Me.lblambito.AutoSize = True
        Me.lblambito.BackColor = System.Drawing.Color.Transparent
        Me.lblambito.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblambito.ForeColor = System.Drawing.Color.Black
        Me.lblambito.Location = New System.Drawing.Point(122, 117)
        Me.lblambito.Name = "lblambito"
        Me.lblambito.Size = New System.Drawing.Size(41, 15)
        Me.lblambito.TabIndex = 111
        Me.lblambito.Text = "Doc #."
        Me.lblambito.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(17, 79)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 15)
        Me.Label6.TabIndex = 106
        Me.Label6.Text = "Fecha"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label11.ForeColor = System.Drawing.Color.DimGray
        Me.Label11.Location = New System.Drawing.Point(17, 117)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(103, 15)
        Me.Label11.TabIndex = 108
        Me.Label11.Text = "Ambito"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblexplico
        '
        Me.lblexplico.AutoSize = True
        Me.lblexplico.BackColor = System.Drawing.Color.Transparent
        Me.lblexplico.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblexplico.ForeColor = System.Drawing.Color.DimGray
        Me.lblexplico.Location = New System.Drawing.Point(6, 19)
        Me.lblexplico.Name = "lblexplico"
        Me.lblexplico.Size = New System.Drawing.Size(156, 12)
        Me.lblexplico.TabIndex = 514
        Me.lblexplico.Text = "Detalles de selección de Origenes"
        Me.lblexplico.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblotr0
        '
        Me.lblotr0.BackColor = System.Drawing.Color.Gainsboro
        Me.lblotr0.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblotr0.ForeColor = System.Drawing.Color.Gray
        Me.lblotr0.Location = New System.Drawing.Point(274, 110)
        Me.lblotr0.Name = "lblotr0"
        Me.lblotr0.Size = New System.Drawing.Size(24, 10)
        Me.lblotr0.TabIndex = 530
        Me.lblotr0.Text = "0"
        Me.lblotr0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblotr0.Visible = False
        '
        'txtfecha
        '
        Me.txtfecha.AutoSize = True
        Me.txtfecha.BackColor = System.Drawing.Color.Transparent
        Me.txtfecha.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtfecha.ForeColor = System.Drawing.Color.Black
        Me.txtfecha.Location = New System.Drawing.Point(122, 79)
        Me.txtfecha.Name = "txtfecha"
        Me.txtfecha.Size = New System.Drawing.Size(41, 15)
        Me.txtfecha.TabIndex = 109
        Me.txtfecha.Text = "Doc #."
        Me.txtfecha.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label14.ForeColor = System.Drawing.Color.DimGray
        Me.Label14.Location = New System.Drawing.Point(17, 98)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(103, 15)
        Me.Label14.TabIndex = 107
        Me.Label14.Text = "Deuda Inicial"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblotr1
        '
        Me.lblotr1.BackColor = System.Drawing.Color.Gainsboro
        Me.lblotr1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblotr1.ForeColor = System.Drawing.Color.Gray
        Me.lblotr1.Location = New System.Drawing.Point(274, 98)
        Me.lblotr1.Name = "lblotr1"
        Me.lblotr1.Size = New System.Drawing.Size(24, 10)
        Me.lblotr1.TabIndex = 528
        Me.lblotr1.Text = "0"
        Me.lblotr1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblotr1.Visible = False
        '
        'lblotr2
        '
        Me.lblotr2.BackColor = System.Drawing.Color.Gainsboro
        Me.lblotr2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblotr2.ForeColor = System.Drawing.Color.Gray
        Me.lblotr2.Location = New System.Drawing.Point(274, 85)
        Me.lblotr2.Name = "lblotr2"
        Me.lblotr2.Size = New System.Drawing.Size(24, 10)
        Me.lblotr2.TabIndex = 529
        Me.lblotr2.Text = "0"
        Me.lblotr2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblotr2.Visible = False
        '
        'txtdeudainicia
        '
        Me.txtdeudainicia.AutoSize = True
        Me.txtdeudainicia.BackColor = System.Drawing.Color.Transparent
        Me.txtdeudainicia.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtdeudainicia.ForeColor = System.Drawing.Color.Black
        Me.txtdeudainicia.Location = New System.Drawing.Point(122, 98)
        Me.txtdeudainicia.Name = "txtdeudainicia"
        Me.txtdeudainicia.Size = New System.Drawing.Size(41, 15)
        Me.txtdeudainicia.TabIndex = 110
        Me.txtdeudainicia.Text = "Doc #."
        Me.txtdeudainicia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbldet_todos
        '
        Me.lbldet_todos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldet_todos.ForeColor = System.Drawing.Color.Red
        Me.lbldet_todos.Location = New System.Drawing.Point(225, 15)
        Me.lbldet_todos.Name = "lbldet_todos"
        Me.lbldet_todos.Size = New System.Drawing.Size(23, 18)
        Me.lbldet_todos.TabIndex = 527
        Me.lbldet_todos.Text = "vincular"
        Me.lbldet_todos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbldet_todos.Visible = False
        '
        'lblsaldoenbs
        '
        Me.lblsaldoenbs.AutoSize = True
        Me.lblsaldoenbs.BackColor = System.Drawing.Color.Gray
        Me.lblsaldoenbs.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsaldoenbs.ForeColor = System.Drawing.Color.Yellow
        Me.lblsaldoenbs.Location = New System.Drawing.Point(254, 15)
        Me.lblsaldoenbs.Name = "lblsaldoenbs"
        Me.lblsaldoenbs.Size = New System.Drawing.Size(21, 22)
        Me.lblsaldoenbs.TabIndex = 526
        Me.lblsaldoenbs.Text = "0"
        Me.lblsaldoenbs.Visible = False
        '
        'lblafavorA
        '
        Me.lblafavorA.BackColor = System.Drawing.Color.Silver
        Me.lblafavorA.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblafavorA.ForeColor = System.Drawing.Color.White
        Me.lblafavorA.Location = New System.Drawing.Point(47, 172)
        Me.lblafavorA.Name = "lblafavorA"
        Me.lblafavorA.Size = New System.Drawing.Size(17, 18)
        Me.lblafavorA.TabIndex = 524
        Me.lblafavorA.Text = "0"
        Me.lblafavorA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblafavorA.Visible = False
        '
        'lblmontoaplicado
        '
        Me.lblmontoaplicado.AutoSize = True
        Me.lblmontoaplicado.BackColor = System.Drawing.Color.Gray
        Me.lblmontoaplicado.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmontoaplicado.ForeColor = System.Drawing.Color.Yellow
        Me.lblmontoaplicado.Location = New System.Drawing.Point(279, 15)
        Me.lblmontoaplicado.Name = "lblmontoaplicado"
        Me.lblmontoaplicado.Size = New System.Drawing.Size(21, 22)
        Me.lblmontoaplicado.TabIndex = 525
        Me.lblmontoaplicado.Text = "0"
        Me.lblmontoaplicado.Visible = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 376.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 275.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox4, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox3, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 313)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(627, 113)
        Me.TableLayoutPanel2.TabIndex = 581
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LBL1)
        Me.GroupBox4.Controls.Add(Me.lblfalta)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.lbl2)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.lblpgo)
        Me.GroupBox4.Controls.Add(Me.lblfinal)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.lblpagado)
        Me.GroupBox4.Controls.Add(Me.lblmonx)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(2, 2)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox4.Size = New System.Drawing.Size(372, 109)
        Me.GroupBox4.TabIndex = 512
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Detalles de Deuda y Pago"
        '
        'LBL1
        '
        Me.LBL1.BackColor = System.Drawing.Color.Transparent
        Me.LBL1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LBL1.ForeColor = System.Drawing.Color.DimGray
        Me.LBL1.Location = New System.Drawing.Point(4, 20)
        Me.LBL1.Name = "LBL1"
        Me.LBL1.Size = New System.Drawing.Size(124, 18)
        Me.LBL1.TabIndex = 374
        Me.LBL1.Text = "Total Deuda Inicial"
        Me.LBL1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblfalta
        '
        Me.lblfalta.BackColor = System.Drawing.Color.Transparent
        Me.lblfalta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblfalta.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblfalta.ForeColor = System.Drawing.Color.Black
        Me.lblfalta.Location = New System.Drawing.Point(188, 92)
        Me.lblfalta.Name = "lblfalta"
        Me.lblfalta.Size = New System.Drawing.Size(176, 17)
        Me.lblfalta.TabIndex = 510
        Me.lblfalta.Text = "0"
        Me.lblfalta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(134, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 24)
        Me.Label1.TabIndex = 380
        Me.Label1.Text = "Bs"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(134, 91)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 17)
        Me.Label15.TabIndex = 511
        Me.Label15.Text = "Bs"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl2
        '
        Me.lbl2.BackColor = System.Drawing.Color.DimGray
        Me.lbl2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lbl2.ForeColor = System.Drawing.Color.White
        Me.lbl2.Location = New System.Drawing.Point(2, 56)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(132, 19)
        Me.lbl2.TabIndex = 376
        Me.lbl2.Text = "Total Pagado"
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(2, 91)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(132, 17)
        Me.Label9.TabIndex = 509
        Me.Label9.Text = "Falta para completar"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpgo
        '
        Me.lblpgo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblpgo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblpgo.ForeColor = System.Drawing.Color.Yellow
        Me.lblpgo.Location = New System.Drawing.Point(2, 75)
        Me.lblpgo.Name = "lblpgo"
        Me.lblpgo.Size = New System.Drawing.Size(189, 15)
        Me.lblpgo.TabIndex = 508
        Me.lblpgo.Text = "Ningun Pago"
        Me.lblpgo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblfinal
        '
        Me.lblfinal.BackColor = System.Drawing.Color.Transparent
        Me.lblfinal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblfinal.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblfinal.Location = New System.Drawing.Point(177, 12)
        Me.lblfinal.Name = "lblfinal"
        Me.lblfinal.Size = New System.Drawing.Size(190, 24)
        Me.lblfinal.TabIndex = 375
        Me.lblfinal.Text = "0"
        Me.lblfinal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.DimGray
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(191, 73)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(176, 17)
        Me.Label10.TabIndex = 378
        Me.Label10.Text = "10.29"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpagado
        '
        Me.lblpagado.BackColor = System.Drawing.Color.DimGray
        Me.lblpagado.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblpagado.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblpagado.ForeColor = System.Drawing.Color.White
        Me.lblpagado.Location = New System.Drawing.Point(177, 56)
        Me.lblpagado.Name = "lblpagado"
        Me.lblpagado.Size = New System.Drawing.Size(190, 19)
        Me.lblpagado.TabIndex = 375
        Me.lblpagado.Text = "0"
        Me.lblpagado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblmonx
        '
        Me.lblmonx.BackColor = System.Drawing.Color.DimGray
        Me.lblmonx.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblmonx.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblmonx.ForeColor = System.Drawing.Color.White
        Me.lblmonx.Location = New System.Drawing.Point(134, 56)
        Me.lblmonx.Name = "lblmonx"
        Me.lblmonx.Size = New System.Drawing.Size(44, 19)
        Me.lblmonx.TabIndex = 381
        Me.lblmonx.Text = "Bs."
        Me.lblmonx.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gainsboro
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Location = New System.Drawing.Point(191, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(176, 18)
        Me.Label4.TabIndex = 377
        Me.Label4.Text = "10.29"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BtnOK)
        Me.GroupBox3.Controls.Add(Me.chkrecibo)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Location = New System.Drawing.Point(378, 2)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Size = New System.Drawing.Size(243, 107)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Aplicación"
        '
        'BtnOK
        '
        Me.BtnOK.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BtnOK.Image = My.Resources.Resources.accept
        Me.BtnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnOK.Location = New System.Drawing.Point(96, 46)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(140, 50)
        Me.BtnOK.TabIndex = 508
        Me.BtnOK.Text = "Aplicar Pago"
        Me.BtnOK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'Egresosmultip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(633, 451)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.LBLTIPO)
        Me.Controls.Add(Me.btncash)
        Me.Controls.Add(Me.btncash2)
        Me.Controls.Add(Me.btncash1)
        Me.Controls.Add(Me.btncheque)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Egresosmultip"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Multiples Egresos"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
