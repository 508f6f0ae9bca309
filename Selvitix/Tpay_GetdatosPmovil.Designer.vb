<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Tpay_GetdatosPmovil
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Tpay_GetdatosPmovil))
        Me.cmdaccept = New System.Windows.Forms.Button()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cmbBancoEmisor = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtmonto = New System.Windows.Forms.TextBox()
        Me.TxtcedulaPM = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblshow = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CmbBankReceive = New System.Windows.Forms.ComboBox()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbmoneda = New System.Windows.Forms.ComboBox()
        Me.txtcel = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbprecel = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbpersona = New System.Windows.Forms.ComboBox()
        Me.txtceldestino = New System.Windows.Forms.TextBox()
        Me.txtref = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.PanelTipoCedula = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelCedula = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelMonto = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelBancoEmisor = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelTelef = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelReferencia = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelFechaOp = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelMoneda = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelTelefonoDestino = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelBancoReceptor = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolHead = New System.Windows.Forms.ToolStrip()
        Me.TlQr = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.LblMensajelo = New System.Windows.Forms.ToolStripLabel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelTipoCedula.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PanelCedula.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.PanelMonto.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.PanelBancoEmisor.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.PanelTelef.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.PanelReferencia.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.PanelFechaOp.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.PanelMoneda.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.PanelTelefonoDestino.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.PanelBancoReceptor.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.ToolHead.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdaccept
        '
        Me.cmdaccept.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.cmdaccept.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.cmdaccept.Image = My.Resources.Resources.accept
        Me.cmdaccept.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdaccept.Location = New System.Drawing.Point(0, 418)
        Me.cmdaccept.Name = "cmdaccept"
        Me.cmdaccept.Size = New System.Drawing.Size(612, 48)
        Me.cmdaccept.TabIndex = 10
        Me.cmdaccept.Text = "Aceptar"
        Me.cmdaccept.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdaccept.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.DimGray
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Gold
        Me.Label35.Location = New System.Drawing.Point(3, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(137, 31)
        Me.Label35.TabIndex = 130
        Me.Label35.Text = "Cédula"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbBancoEmisor
        '
        Me.cmbBancoEmisor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbBancoEmisor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBancoEmisor.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBancoEmisor.FormattingEnabled = True
        Me.cmbBancoEmisor.Location = New System.Drawing.Point(146, 3)
        Me.cmbBancoEmisor.MaxLength = 30
        Me.cmbBancoEmisor.Name = "cmbBancoEmisor"
        Me.cmbBancoEmisor.Size = New System.Drawing.Size(148, 25)
        Me.cmbBancoEmisor.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.DimGray
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gold
        Me.Label4.Location = New System.Drawing.Point(3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(137, 31)
        Me.Label4.TabIndex = 137
        Me.Label4.Text = " Bs."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmonto
        '
        Me.txtmonto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtmonto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmonto.Location = New System.Drawing.Point(146, 3)
        Me.txtmonto.MaxLength = 12
        Me.txtmonto.Name = "txtmonto"
        Me.txtmonto.Size = New System.Drawing.Size(148, 25)
        Me.txtmonto.TabIndex = 3
        Me.txtmonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtcedulaPM
        '
        Me.TxtcedulaPM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtcedulaPM.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtcedulaPM.Location = New System.Drawing.Point(146, 3)
        Me.TxtcedulaPM.MaxLength = 12
        Me.TxtcedulaPM.Name = "TxtcedulaPM"
        Me.TxtcedulaPM.Size = New System.Drawing.Size(148, 25)
        Me.TxtcedulaPM.TabIndex = 2
        Me.TxtcedulaPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 71)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(297, 222)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 131
        Me.PictureBox1.TabStop = False
        '
        'lblshow
        '
        Me.lblshow.BackColor = System.Drawing.Color.DimGray
        Me.lblshow.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblshow.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblshow.ForeColor = System.Drawing.Color.Orange
        Me.lblshow.Location = New System.Drawing.Point(0, 0)
        Me.lblshow.Name = "lblshow"
        Me.lblshow.Size = New System.Drawing.Size(297, 71)
        Me.lblshow.TabIndex = 130
        Me.lblshow.Text = "Resultado"
        Me.lblshow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Controls.Add(Me.lblshow)
        Me.Panel2.Location = New System.Drawing.Point(315, 42)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(297, 293)
        Me.Panel2.TabIndex = 145
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.DimGray
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Gold
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(137, 31)
        Me.Label9.TabIndex = 154
        Me.Label9.Text = "Banco Receptor"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbBankReceive
        '
        Me.CmbBankReceive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmbBankReceive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBankReceive.Enabled = False
        Me.CmbBankReceive.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbBankReceive.FormattingEnabled = True
        Me.CmbBankReceive.Location = New System.Drawing.Point(146, 3)
        Me.CmbBankReceive.MaxLength = 30
        Me.CmbBankReceive.Name = "CmbBankReceive"
        Me.CmbBankReceive.Size = New System.Drawing.Size(148, 25)
        Me.CmbBankReceive.TabIndex = 153
        '
        'date1
        '
        Me.date1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.date1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date1.Location = New System.Drawing.Point(146, 3)
        Me.date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(148, 25)
        Me.date1.TabIndex = 152
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.DimGray
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Gold
        Me.Label8.Location = New System.Drawing.Point(3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(137, 31)
        Me.Label8.TabIndex = 151
        Me.Label8.Text = "Fecha"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.DimGray
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Gold
        Me.Label7.Location = New System.Drawing.Point(3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(137, 31)
        Me.Label7.TabIndex = 150
        Me.Label7.Text = "Moneda"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbmoneda
        '
        Me.cmbmoneda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbmoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmoneda.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbmoneda.FormattingEnabled = True
        Me.cmbmoneda.Location = New System.Drawing.Point(146, 3)
        Me.cmbmoneda.MaxLength = 30
        Me.cmbmoneda.Name = "cmbmoneda"
        Me.cmbmoneda.Size = New System.Drawing.Size(148, 25)
        Me.cmbmoneda.TabIndex = 8
        '
        'txtcel
        '
        Me.txtcel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcel.Location = New System.Drawing.Point(176, 3)
        Me.txtcel.MaxLength = 7
        Me.txtcel.Name = "txtcel"
        Me.txtcel.Size = New System.Drawing.Size(118, 25)
        Me.txtcel.TabIndex = 6
        Me.txtcel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.DimGray
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gold
        Me.Label6.Location = New System.Drawing.Point(3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 31)
        Me.Label6.TabIndex = 147
        Me.Label6.Text = "Teléfono"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbprecel
        '
        Me.cmbprecel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbprecel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbprecel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbprecel.FormattingEnabled = True
        Me.cmbprecel.Location = New System.Drawing.Point(106, 3)
        Me.cmbprecel.MaxLength = 30
        Me.cmbprecel.Name = "cmbprecel"
        Me.cmbprecel.Size = New System.Drawing.Size(64, 25)
        Me.cmbprecel.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.DimGray
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gold
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(137, 31)
        Me.Label5.TabIndex = 145
        Me.Label5.Text = "Banco Emisor"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DimGray
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Gold
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(181, 31)
        Me.Label1.TabIndex = 144
        Me.Label1.Text = "Tipo Identificación"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.DimGray
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gold
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 31)
        Me.Label2.TabIndex = 142
        Me.Label2.Text = "Referencia"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.DimGray
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gold
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(168, 31)
        Me.Label3.TabIndex = 143
        Me.Label3.Text = "Teléfono Destino"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbpersona
        '
        Me.cmbpersona.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbpersona.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpersona.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbpersona.FormattingEnabled = True
        Me.cmbpersona.Location = New System.Drawing.Point(190, 3)
        Me.cmbpersona.MaxLength = 30
        Me.cmbpersona.Name = "cmbpersona"
        Me.cmbpersona.Size = New System.Drawing.Size(104, 25)
        Me.cmbpersona.TabIndex = 1
        '
        'txtceldestino
        '
        Me.txtceldestino.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtceldestino.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtceldestino.Location = New System.Drawing.Point(177, 3)
        Me.txtceldestino.MaxLength = 12
        Me.txtceldestino.Name = "txtceldestino"
        Me.txtceldestino.ReadOnly = True
        Me.txtceldestino.Size = New System.Drawing.Size(117, 25)
        Me.txtceldestino.TabIndex = 9
        Me.txtceldestino.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtref
        '
        Me.txtref.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtref.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtref.Location = New System.Drawing.Point(146, 3)
        Me.txtref.MaxLength = 20
        Me.txtref.Name = "txtref"
        Me.txtref.Size = New System.Drawing.Size(148, 25)
        Me.txtref.TabIndex = 7
        Me.txtref.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PanelTipoCedula)
        Me.Panel1.Controls.Add(Me.PanelCedula)
        Me.Panel1.Controls.Add(Me.PanelMonto)
        Me.Panel1.Controls.Add(Me.PanelBancoEmisor)
        Me.Panel1.Controls.Add(Me.PanelTelef)
        Me.Panel1.Controls.Add(Me.PanelReferencia)
        Me.Panel1.Controls.Add(Me.PanelFechaOp)
        Me.Panel1.Controls.Add(Me.PanelMoneda)
        Me.Panel1.Controls.Add(Me.PanelTelefonoDestino)
        Me.Panel1.Controls.Add(Me.PanelBancoReceptor)
        Me.Panel1.Location = New System.Drawing.Point(3, 42)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(306, 372)
        Me.Panel1.TabIndex = 146
        '
        'PanelTipoCedula
        '
        Me.PanelTipoCedula.Controls.Add(Me.TableLayoutPanel1)
        Me.PanelTipoCedula.Location = New System.Drawing.Point(3, 3)
        Me.PanelTipoCedula.Name = "PanelTipoCedula"
        Me.PanelTipoCedula.Size = New System.Drawing.Size(297, 31)
        Me.PanelTipoCedula.TabIndex = 147
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 63.29966!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.70034!))
        Me.TableLayoutPanel1.Controls.Add(Me.cmbpersona, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(297, 31)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'PanelCedula
        '
        Me.PanelCedula.Controls.Add(Me.TableLayoutPanel2)
        Me.PanelCedula.Location = New System.Drawing.Point(3, 40)
        Me.PanelCedula.Name = "PanelCedula"
        Me.PanelCedula.Size = New System.Drawing.Size(297, 31)
        Me.PanelCedula.TabIndex = 148
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.14815!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.85185!))
        Me.TableLayoutPanel2.Controls.Add(Me.TxtcedulaPM, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label35, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(297, 31)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'PanelMonto
        '
        Me.PanelMonto.Controls.Add(Me.TableLayoutPanel3)
        Me.PanelMonto.Location = New System.Drawing.Point(3, 77)
        Me.PanelMonto.Name = "PanelMonto"
        Me.PanelMonto.Size = New System.Drawing.Size(297, 31)
        Me.PanelMonto.TabIndex = 148
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.14815!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.85185!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtmonto, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(297, 31)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'PanelBancoEmisor
        '
        Me.PanelBancoEmisor.Controls.Add(Me.TableLayoutPanel4)
        Me.PanelBancoEmisor.Location = New System.Drawing.Point(3, 114)
        Me.PanelBancoEmisor.Name = "PanelBancoEmisor"
        Me.PanelBancoEmisor.Size = New System.Drawing.Size(297, 31)
        Me.PanelBancoEmisor.TabIndex = 148
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.14815!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.85185!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbBancoEmisor, 1, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(297, 31)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'PanelTelef
        '
        Me.PanelTelef.Controls.Add(Me.TableLayoutPanel5)
        Me.PanelTelef.Location = New System.Drawing.Point(3, 151)
        Me.PanelTelef.Name = "PanelTelef"
        Me.PanelTelef.Size = New System.Drawing.Size(297, 31)
        Me.PanelTelef.TabIndex = 149
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 59.47368!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.52632!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 123.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.cmbprecel, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtcel, 2, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(297, 31)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'PanelReferencia
        '
        Me.PanelReferencia.Controls.Add(Me.TableLayoutPanel6)
        Me.PanelReferencia.Location = New System.Drawing.Point(3, 188)
        Me.PanelReferencia.Name = "PanelReferencia"
        Me.PanelReferencia.Size = New System.Drawing.Size(297, 31)
        Me.PanelReferencia.TabIndex = 150
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.14815!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.85185!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.txtref, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(297, 31)
        Me.TableLayoutPanel6.TabIndex = 0
        '
        'PanelFechaOp
        '
        Me.PanelFechaOp.Controls.Add(Me.TableLayoutPanel7)
        Me.PanelFechaOp.Location = New System.Drawing.Point(3, 225)
        Me.PanelFechaOp.Name = "PanelFechaOp"
        Me.PanelFechaOp.Size = New System.Drawing.Size(297, 31)
        Me.PanelFechaOp.TabIndex = 151
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.14815!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.85185!))
        Me.TableLayoutPanel7.Controls.Add(Me.date1, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(297, 31)
        Me.TableLayoutPanel7.TabIndex = 0
        '
        'PanelMoneda
        '
        Me.PanelMoneda.Controls.Add(Me.TableLayoutPanel8)
        Me.PanelMoneda.Location = New System.Drawing.Point(3, 262)
        Me.PanelMoneda.Name = "PanelMoneda"
        Me.PanelMoneda.Size = New System.Drawing.Size(297, 31)
        Me.PanelMoneda.TabIndex = 152
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.14815!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.85185!))
        Me.TableLayoutPanel8.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.cmbmoneda, 1, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(297, 31)
        Me.TableLayoutPanel8.TabIndex = 0
        '
        'PanelTelefonoDestino
        '
        Me.PanelTelefonoDestino.Controls.Add(Me.TableLayoutPanel9)
        Me.PanelTelefonoDestino.Location = New System.Drawing.Point(3, 299)
        Me.PanelTelefonoDestino.Name = "PanelTelefonoDestino"
        Me.PanelTelefonoDestino.Size = New System.Drawing.Size(297, 31)
        Me.PanelTelefonoDestino.TabIndex = 153
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 58.58586!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 41.41414!))
        Me.TableLayoutPanel9.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.txtceldestino, 1, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(297, 31)
        Me.TableLayoutPanel9.TabIndex = 0
        '
        'PanelBancoReceptor
        '
        Me.PanelBancoReceptor.Controls.Add(Me.TableLayoutPanel10)
        Me.PanelBancoReceptor.Location = New System.Drawing.Point(3, 336)
        Me.PanelBancoReceptor.Name = "PanelBancoReceptor"
        Me.PanelBancoReceptor.Size = New System.Drawing.Size(297, 31)
        Me.PanelBancoReceptor.TabIndex = 149
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 2
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.14815!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.85185!))
        Me.TableLayoutPanel10.Controls.Add(Me.CmbBankReceive, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(297, 31)
        Me.TableLayoutPanel10.TabIndex = 0
        '
        'ToolHead
        '
        Me.ToolHead.BackColor = System.Drawing.Color.SlateGray
        Me.ToolHead.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolHead.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolHead.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolHead.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlQr, Me.ToolStripButton1, Me.ToolStripSeparator2, Me.LblMensajelo})
        Me.ToolHead.Location = New System.Drawing.Point(0, 0)
        Me.ToolHead.Name = "ToolHead"
        Me.ToolHead.Size = New System.Drawing.Size(612, 39)
        Me.ToolHead.TabIndex = 286
        '
        'TlQr
        '
        Me.TlQr.Enabled = False
        Me.TlQr.Image = My.Resources.Resources.qrbalx
        Me.TlQr.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlQr.Name = "TlQr"
        Me.TlQr.Size = New System.Drawing.Size(36, 36)
        Me.TlQr.ToolTipText = "Mostrar el Código QR"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.keyboard
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Teclado en Pantalla"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'LblMensajelo
        '
        Me.LblMensajelo.ForeColor = System.Drawing.Color.White
        Me.LblMensajelo.Name = "LblMensajelo"
        Me.LblMensajelo.Size = New System.Drawing.Size(207, 36)
        Me.LblMensajelo.Text = "Ingrese los datos requeridos"
        '
        'Tpay_GetdatosPmovil
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(612, 466)
        Me.Controls.Add(Me.ToolHead)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdaccept)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Tpay_GetdatosPmovil"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Validación de Datos"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelTipoCedula.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.PanelCedula.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.PanelMonto.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.PanelBancoEmisor.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.PanelTelef.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.PanelReferencia.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.PanelFechaOp.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.PanelMoneda.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.PanelTelefonoDestino.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.PanelBancoReceptor.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.ToolHead.ResumeLayout(False)
        Me.ToolHead.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdaccept As Button
    Friend WithEvents Label35 As Label
    Friend WithEvents cmbBancoEmisor As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtmonto As TextBox
    Friend WithEvents TxtcedulaPM As TextBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents lblshow As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents cmbpersona As ComboBox
    Friend WithEvents txtceldestino As TextBox
    Friend WithEvents txtref As TextBox
    Friend WithEvents txtcel As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents cmbprecel As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents cmbmoneda As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents date1 As DateTimePicker
    Friend WithEvents Label9 As Label
    Friend WithEvents CmbBankReceive As ComboBox
    Friend WithEvents Panel1 As FlowLayoutPanel
    Friend WithEvents PanelTipoCedula As Panel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents PanelCedula As Panel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents PanelMonto As Panel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents PanelBancoEmisor As Panel
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents PanelTelef As Panel
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents PanelReferencia As Panel
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents PanelFechaOp As Panel
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents PanelMoneda As Panel
    Friend WithEvents TableLayoutPanel8 As TableLayoutPanel
    Friend WithEvents PanelTelefonoDestino As Panel
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents PanelBancoReceptor As Panel
    Friend WithEvents TableLayoutPanel10 As TableLayoutPanel
    Friend WithEvents ToolHead As ToolStrip
    Friend WithEvents TlQr As ToolStripButton
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents LblMensajelo As ToolStripLabel
End Class
