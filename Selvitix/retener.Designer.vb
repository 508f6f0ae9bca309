<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class retener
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(retener))
        Me.txtctrl = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.txtnum = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevaCompraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtserial = New System.Windows.Forms.TextBox()
        Me.cmboperacion = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblidprovee = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblctrl = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lbldoc = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbltipo = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblfecha = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtaplica = New System.Windows.Forms.DateTimePicker()
        Me.txtmonto = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnaplic = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btndel = New System.Windows.Forms.Button()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.lblserial = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.datefecha1 = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.gp4 = New System.Windows.Forms.Panel()
        Me.lblpedido = New System.Windows.Forms.Label()
        Me.lblretenidoislr = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblbase = New System.Windows.Forms.Label()
        Me.lblex = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblprovee = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lbliva = New System.Windows.Forms.Label()
        Me.lbltotal1 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.gp4.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtctrl
        '
        Me.txtctrl.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtctrl.Location = New System.Drawing.Point(146, 18)
        Me.txtctrl.MaxLength = 20
        Me.txtctrl.Name = "txtctrl"
        Me.txtctrl.Size = New System.Drawing.Size(132, 25)
        Me.txtctrl.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(6, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 18)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "Fecha"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'date1
        '
        Me.date1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date1.Location = New System.Drawing.Point(12, 18)
        Me.date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(111, 25)
        Me.date1.TabIndex = 3
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(322, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(107, 15)
        Me.Label17.TabIndex = 99
        Me.Label17.Text = "Total IVA a Retener"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label8.Location = New System.Drawing.Point(120, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(117, 15)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "Numero Documento"
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Image = My.Resources.Resources.buscar
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(550, 5)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(123, 41)
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "&Buscar"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txtnum
        '
        Me.txtnum.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnum.Location = New System.Drawing.Point(120, 21)
        Me.txtnum.MaxLength = 20
        Me.txtnum.Name = "txtnum"
        Me.txtnum.Size = New System.Drawing.Size(142, 25)
        Me.txtnum.TabIndex = 1
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(679, 24)
        Me.MenuStrip1.TabIndex = 5
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevaCompraToolStripMenuItem, Me.ToolStripSeparator2, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'NuevaCompraToolStripMenuItem
        '
        Me.NuevaCompraToolStripMenuItem.Name = "NuevaCompraToolStripMenuItem"
        Me.NuevaCompraToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.NuevaCompraToolStripMenuItem.Text = "&Nueva"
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
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label3.Location = New System.Drawing.Point(383, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(139, 15)
        Me.Label3.TabIndex = 43
        Me.Label3.Text = "Serial de Impresora Fiscal"
        '
        'txtserial
        '
        Me.txtserial.BackColor = System.Drawing.Color.White
        Me.txtserial.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtserial.Location = New System.Drawing.Point(385, 20)
        Me.txtserial.MaxLength = 20
        Me.txtserial.Name = "txtserial"
        Me.txtserial.Size = New System.Drawing.Size(156, 25)
        Me.txtserial.TabIndex = 42
        '
        'cmboperacion
        '
        Me.cmboperacion.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmboperacion.FormattingEnabled = True
        Me.cmboperacion.Location = New System.Drawing.Point(9, 20)
        Me.cmboperacion.MaxLength = 1
        Me.cmboperacion.Name = "cmboperacion"
        Me.cmboperacion.Size = New System.Drawing.Size(105, 25)
        Me.cmboperacion.TabIndex = 52
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(9, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 15)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "Tipo Documento"
        '
        'lblidprovee
        '
        Me.lblidprovee.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblidprovee.Location = New System.Drawing.Point(328, 24)
        Me.lblidprovee.Name = "lblidprovee"
        Me.lblidprovee.Size = New System.Drawing.Size(99, 18)
        Me.lblidprovee.TabIndex = 54
        Me.lblidprovee.Text = "Fecha de Operación"
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label28.ForeColor = System.Drawing.Color.DimGray
        Me.Label28.Location = New System.Drawing.Point(215, 23)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(109, 18)
        Me.Label28.TabIndex = 53
        Me.Label28.Text = "ID Provee."
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblctrl
        '
        Me.lblctrl.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblctrl.Location = New System.Drawing.Point(99, 24)
        Me.lblctrl.Name = "lblctrl"
        Me.lblctrl.Size = New System.Drawing.Size(107, 18)
        Me.lblctrl.TabIndex = 46
        Me.lblctrl.Text = "Fecha de Operación"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label14.ForeColor = System.Drawing.Color.DimGray
        Me.Label14.Location = New System.Drawing.Point(7, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(89, 18)
        Me.Label14.TabIndex = 45
        Me.Label14.Text = "N. de Control"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldoc
        '
        Me.lbldoc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbldoc.Location = New System.Drawing.Point(328, 0)
        Me.lbldoc.Name = "lbldoc"
        Me.lbldoc.Size = New System.Drawing.Size(124, 18)
        Me.lbldoc.TabIndex = 44
        Me.lbldoc.Text = "Fecha de Operación"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(215, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 18)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "N. Documento"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltipo
        '
        Me.lbltipo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbltipo.Location = New System.Drawing.Point(517, 0)
        Me.lbltipo.Name = "lbltipo"
        Me.lbltipo.Size = New System.Drawing.Size(135, 18)
        Me.lbltipo.TabIndex = 42
        Me.lbltipo.Text = "Fecha de Operación"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(469, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 18)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "Tipo"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblfecha
        '
        Me.lblfecha.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblfecha.Location = New System.Drawing.Point(99, 0)
        Me.lblfecha.Name = "lblfecha"
        Me.lblfecha.Size = New System.Drawing.Size(107, 18)
        Me.lblfecha.TabIndex = 40
        Me.lblfecha.Text = "Fecha de Operación"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.help
        Me.PictureBox1.Location = New System.Drawing.Point(491, 18)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 196
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(510, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(146, 15)
        Me.Label2.TabIndex = 101
        Me.Label2.Text = "Fecha de Registro en Libro"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtaplica
        '
        Me.txtaplica.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtaplica.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtaplica.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtaplica.Location = New System.Drawing.Point(513, 18)
        Me.txtaplica.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.txtaplica.Name = "txtaplica"
        Me.txtaplica.Size = New System.Drawing.Size(111, 25)
        Me.txtaplica.TabIndex = 100
        '
        'txtmonto
        '
        Me.txtmonto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmonto.Location = New System.Drawing.Point(325, 18)
        Me.txtmonto.MaxLength = 15
        Me.txtmonto.Name = "txtmonto"
        Me.txtmonto.Size = New System.Drawing.Size(113, 25)
        Me.txtmonto.TabIndex = 5
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label25.Location = New System.Drawing.Point(12, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(111, 15)
        Me.Label25.TabIndex = 51
        Me.Label25.Text = "Fecha de Comprob."
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label5.Location = New System.Drawing.Point(150, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 15)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "N. de Comprobante"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnaplic
        '
        Me.btnaplic.Enabled = False
        Me.btnaplic.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaplic.Image = My.Resources.Resources.accept
        Me.btnaplic.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnaplic.Location = New System.Drawing.Point(489, 321)
        Me.btnaplic.Name = "btnaplic"
        Me.btnaplic.Size = New System.Drawing.Size(184, 42)
        Me.btnaplic.TabIndex = 6
        Me.btnaplic.Text = "Aplicar Retención"
        Me.btnaplic.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnaplic.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = My.Resources.Resources.door_out
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(6, 321)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(152, 42)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Salir"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btndel
        '
        Me.btndel.Enabled = False
        Me.btndel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndel.Image = My.Resources.Resources.delete1
        Me.btndel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btndel.Location = New System.Drawing.Point(312, 321)
        Me.btndel.Name = "btndel"
        Me.btndel.Size = New System.Drawing.Size(168, 42)
        Me.btndel.TabIndex = 10
        Me.btndel.Text = "Anular Retención"
        Me.btndel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btndel.UseVisualStyleBackColor = True
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.SteelBlue
        Me.Label113.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label113.ForeColor = System.Drawing.Color.White
        Me.Label113.Location = New System.Drawing.Point(0, 24)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(685, 18)
        Me.Label113.TabIndex = 115
        Me.Label113.Text = "Selección de Documento a retener"
        '
        'lblserial
        '
        Me.lblserial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblserial.Location = New System.Drawing.Point(517, 24)
        Me.lblserial.Name = "lblserial"
        Me.lblserial.Size = New System.Drawing.Size(135, 18)
        Me.lblserial.TabIndex = 60
        Me.lblserial.Text = "Fecha de Operación"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label12.ForeColor = System.Drawing.Color.DimGray
        Me.Label12.Location = New System.Drawing.Point(440, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(74, 18)
        Me.Label12.TabIndex = 59
        Me.Label12.Text = "Serial M."
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.datefecha1)
        Me.Panel1.Controls.Add(Me.cmboperacion)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.txtserial)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtnum)
        Me.Panel1.Location = New System.Drawing.Point(0, 48)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(679, 52)
        Me.Panel1.TabIndex = 116
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label15.Location = New System.Drawing.Point(265, 6)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(104, 15)
        Me.Label15.TabIndex = 54
        Me.Label15.Text = "Fecha Documento"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datefecha1
        '
        Me.datefecha1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datefecha1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.datefecha1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.datefecha1.Location = New System.Drawing.Point(268, 21)
        Me.datefecha1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.datefecha1.Name = "datefecha1"
        Me.datefecha1.Size = New System.Drawing.Size(111, 25)
        Me.datefecha1.TabIndex = 53
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.DarkGray
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(0, 103)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(685, 18)
        Me.Label9.TabIndex = 117
        Me.Label9.Text = "Detalles del Documento"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lbltotal1)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.lbliva)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.lblprovee)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.lblex)
        Me.Panel2.Controls.Add(Me.lblbase)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.lblserial)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.lblfecha)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.lbltipo)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.lbldoc)
        Me.Panel2.Controls.Add(Me.lblidprovee)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.lblctrl)
        Me.Panel2.Location = New System.Drawing.Point(0, 127)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(679, 119)
        Me.Panel2.TabIndex = 118
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.SteelBlue
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(0, 249)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(685, 18)
        Me.Label13.TabIndex = 119
        Me.Label13.Text = "Aplicar Retención"
        '
        'gp4
        '
        Me.gp4.Controls.Add(Me.PictureBox1)
        Me.gp4.Controls.Add(Me.Label25)
        Me.gp4.Controls.Add(Me.Label2)
        Me.gp4.Controls.Add(Me.Label17)
        Me.gp4.Controls.Add(Me.txtaplica)
        Me.gp4.Controls.Add(Me.date1)
        Me.gp4.Controls.Add(Me.txtmonto)
        Me.gp4.Controls.Add(Me.Label5)
        Me.gp4.Controls.Add(Me.txtctrl)
        Me.gp4.Enabled = False
        Me.gp4.Location = New System.Drawing.Point(0, 275)
        Me.gp4.Name = "gp4"
        Me.gp4.Size = New System.Drawing.Size(671, 46)
        Me.gp4.TabIndex = 120
        '
        'lblpedido
        '
        Me.lblpedido.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpedido.Location = New System.Drawing.Point(626, 105)
        Me.lblpedido.Name = "lblpedido"
        Me.lblpedido.Size = New System.Drawing.Size(56, 18)
        Me.lblpedido.TabIndex = 62
        Me.lblpedido.Text = "0"
        Me.lblpedido.Visible = False
        '
        'lblretenidoislr
        '
        Me.lblretenidoislr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblretenidoislr.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblretenidoislr.Location = New System.Drawing.Point(180, 333)
        Me.lblretenidoislr.Name = "lblretenidoislr"
        Me.lblretenidoislr.Size = New System.Drawing.Size(110, 18)
        Me.lblretenidoislr.TabIndex = 121
        Me.lblretenidoislr.Text = "0"
        Me.lblretenidoislr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblretenidoislr.Visible = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Gray
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(7, 69)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(142, 25)
        Me.Label16.TabIndex = 117
        Me.Label16.Text = "Total Exento"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gray
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(7, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(142, 25)
        Me.Label4.TabIndex = 118
        Me.Label4.Text = "Base Imponible"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblbase
        '
        Me.lblbase.BackColor = System.Drawing.Color.LightGray
        Me.lblbase.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblbase.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblbase.Location = New System.Drawing.Point(149, 95)
        Me.lblbase.Name = "lblbase"
        Me.lblbase.Size = New System.Drawing.Size(151, 25)
        Me.lblbase.TabIndex = 195
        Me.lblbase.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblex
        '
        Me.lblex.BackColor = System.Drawing.Color.LightGray
        Me.lblex.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblex.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblex.Location = New System.Drawing.Point(149, 69)
        Me.lblex.Name = "lblex"
        Me.lblex.Size = New System.Drawing.Size(151, 25)
        Me.lblex.TabIndex = 196
        Me.lblex.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Gray
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(7, 43)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(142, 25)
        Me.Label26.TabIndex = 197
        Me.Label26.Text = "Agente de Retención"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblprovee
        '
        Me.lblprovee.BackColor = System.Drawing.Color.LightGray
        Me.lblprovee.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblprovee.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblprovee.Location = New System.Drawing.Point(149, 43)
        Me.lblprovee.Name = "lblprovee"
        Me.lblprovee.Size = New System.Drawing.Size(522, 25)
        Me.lblprovee.TabIndex = 198
        Me.lblprovee.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Gray
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(306, 69)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(185, 25)
        Me.Label24.TabIndex = 199
        Me.Label24.Text = "Total Impuesto"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbliva
        '
        Me.lbliva.BackColor = System.Drawing.Color.LightGray
        Me.lbliva.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lbliva.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lbliva.Location = New System.Drawing.Point(306, 95)
        Me.lbliva.Name = "lbliva"
        Me.lbliva.Size = New System.Drawing.Size(185, 25)
        Me.lbliva.TabIndex = 200
        Me.lbliva.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbltotal1
        '
        Me.lbltotal1.BackColor = System.Drawing.Color.LightGray
        Me.lbltotal1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lbltotal1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lbltotal1.Location = New System.Drawing.Point(497, 95)
        Me.lbltotal1.Name = "lbltotal1"
        Me.lbltotal1.Size = New System.Drawing.Size(174, 25)
        Me.lbltotal1.TabIndex = 202
        Me.lbltotal1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Gray
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(497, 69)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(174, 25)
        Me.Label20.TabIndex = 201
        Me.Label20.Text = "Total Documento"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'retener
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(679, 366)
        Me.Controls.Add(Me.lblretenidoislr)
        Me.Controls.Add(Me.lblpedido)
        Me.Controls.Add(Me.gp4)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label113)
        Me.Controls.Add(Me.btndel)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnaplic)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "retener"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Retención sobre documentos Emitidos"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.gp4.ResumeLayout(False)
        Me.gp4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtctrl As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtnum As System.Windows.Forms.TextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuevaCompraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtserial As System.Windows.Forms.TextBox
    Friend WithEvents lblctrl As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lbldoc As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbltipo As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblfecha As System.Windows.Forms.Label
    Friend WithEvents lblidprovee As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtmonto As System.Windows.Forms.TextBox
    Friend WithEvents btnaplic As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmboperacion As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtaplica As System.Windows.Forms.DateTimePicker
    Friend WithEvents btndel As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents lblserial As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents gp4 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents datefecha1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblpedido As System.Windows.Forms.Label
    Friend WithEvents lblretenidoislr As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblprovee As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblex As System.Windows.Forms.Label
    Friend WithEvents lblbase As System.Windows.Forms.Label
    Friend WithEvents lbliva As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lbltotal1 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
End Class
