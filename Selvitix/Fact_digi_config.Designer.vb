<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fact_digi_config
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.Lblmodel = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tledit = New System.Windows.Forms.ToolStripButton()
        Me.tldsave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.VerificarComuicaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValidarNumeraciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlexit = New System.Windows.Forms.ToolStripButton()
        Me.Lbldet1 = New System.Windows.Forms.Label()
        Me.CmbM1 = New System.Windows.Forms.ComboBox()
        Me.TxtTokenEmpresa = New System.Windows.Forms.TextBox()
        Me.TxtRefer1 = New System.Windows.Forms.TextBox()
        Me.Lbldet2 = New System.Windows.Forms.Label()
        Me.Lbldet4 = New System.Windows.Forms.Label()
        Me.Txtprofile = New System.Windows.Forms.TextBox()
        Me.Lbldet3 = New System.Windows.Forms.Label()
        Me.Lbldet5 = New System.Windows.Forms.Label()
        Me.CmbM2 = New System.Windows.Forms.ComboBox()
        Me.Lbldet6 = New System.Windows.Forms.Label()
        Me.CmbM3 = New System.Windows.Forms.ComboBox()
        Me.Lbldet7 = New System.Windows.Forms.Label()
        Me.CmbM4 = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Lbldet3Ext = New System.Windows.Forms.Label()
        Me.TxtProfileExt = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtExtraNonUse = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtprefixFCT2 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtRangoHasta2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtRangoDesde2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtprefixNAJ = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtprefixNDB = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtprefixNCD = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtprefixFCT1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtRangoHasta1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtRangoDesde1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtResolution = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Lbldet4Ext = New System.Windows.Forms.Label()
        Me.txtUrldelServicio = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.Lblmodel, Me.ToolStripLabel1, Me.ToolStripSeparator1, Me.tledit, Me.tldsave, Me.ToolStripSeparator2, Me.ToolStripButton1, Me.tlexit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(584, 39)
        Me.ToolStrip1.TabIndex = 32
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(74, 36)
        Me.ToolStripLabel3.Text = "Plataforma:"
        '
        'Lblmodel
        '
        Me.Lblmodel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblmodel.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Lblmodel.Name = "Lblmodel"
        Me.Lblmodel.Size = New System.Drawing.Size(61, 36)
        Me.Lblmodel.Text = "Dfacture"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(0, 36)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'tledit
        '
        Me.tledit.Image = My.Resources.Resources.style_edit
        Me.tledit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tledit.Name = "tledit"
        Me.tledit.Size = New System.Drawing.Size(100, 36)
        Me.tledit.Text = "Modificar"
        Me.tledit.ToolTipText = "Modificar Plantilla"
        '
        'tldsave
        '
        Me.tldsave.Enabled = False
        Me.tldsave.Image = My.Resources.Resources.disk
        Me.tldsave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tldsave.Name = "tldsave"
        Me.tldsave.Size = New System.Drawing.Size(105, 36)
        Me.tldsave.Text = "Almacenar"
        Me.tldsave.ToolTipText = "Guardar Plantilla"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerificarComuicaciónToolStripMenuItem, Me.ValidarNumeraciónToolStripMenuItem})
        Me.ToolStripButton1.Image = My.Resources.Resources.otro
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(45, 36)
        '
        'VerificarComuicaciónToolStripMenuItem
        '
        Me.VerificarComuicaciónToolStripMenuItem.Name = "VerificarComuicaciónToolStripMenuItem"
        Me.VerificarComuicaciónToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.VerificarComuicaciónToolStripMenuItem.Text = "Verificar comunicación"
        '
        'ValidarNumeraciónToolStripMenuItem
        '
        Me.ValidarNumeraciónToolStripMenuItem.Name = "ValidarNumeraciónToolStripMenuItem"
        Me.ValidarNumeraciónToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ValidarNumeraciónToolStripMenuItem.Text = "Validar Numeración"
        '
        'tlexit
        '
        Me.tlexit.Image = My.Resources.Resources.door_out
        Me.tlexit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlexit.Name = "tlexit"
        Me.tlexit.Size = New System.Drawing.Size(36, 36)
        Me.tlexit.ToolTipText = "Salir sin Guardar los cambios"
        '
        'Lbldet1
        '
        Me.Lbldet1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbldet1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbldet1.Location = New System.Drawing.Point(9, 23)
        Me.Lbldet1.Name = "Lbldet1"
        Me.Lbldet1.Size = New System.Drawing.Size(148, 24)
        Me.Lbldet1.TabIndex = 371
        Me.Lbldet1.Text = "Tokem Empresa"
        Me.Lbldet1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbM1
        '
        Me.CmbM1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbM1.Enabled = False
        Me.CmbM1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbM1.FormattingEnabled = True
        Me.CmbM1.Location = New System.Drawing.Point(225, 24)
        Me.CmbM1.Name = "CmbM1"
        Me.CmbM1.Size = New System.Drawing.Size(320, 25)
        Me.CmbM1.TabIndex = 370
        '
        'TxtTokenEmpresa
        '
        Me.TxtTokenEmpresa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTokenEmpresa.Location = New System.Drawing.Point(160, 24)
        Me.TxtTokenEmpresa.MaxLength = 1000
        Me.TxtTokenEmpresa.Name = "TxtTokenEmpresa"
        Me.TxtTokenEmpresa.ReadOnly = True
        Me.TxtTokenEmpresa.Size = New System.Drawing.Size(385, 23)
        Me.TxtTokenEmpresa.TabIndex = 372
        '
        'TxtRefer1
        '
        Me.TxtRefer1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRefer1.Location = New System.Drawing.Point(160, 53)
        Me.TxtRefer1.MaxLength = 250
        Me.TxtRefer1.Name = "TxtRefer1"
        Me.TxtRefer1.ReadOnly = True
        Me.TxtRefer1.Size = New System.Drawing.Size(385, 23)
        Me.TxtRefer1.TabIndex = 374
        '
        'Lbldet2
        '
        Me.Lbldet2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbldet2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbldet2.Location = New System.Drawing.Point(9, 52)
        Me.Lbldet2.Name = "Lbldet2"
        Me.Lbldet2.Size = New System.Drawing.Size(148, 24)
        Me.Lbldet2.TabIndex = 373
        Me.Lbldet2.Text = "Host Server"
        Me.Lbldet2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbldet4
        '
        Me.Lbldet4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbldet4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbldet4.Location = New System.Drawing.Point(26, 24)
        Me.Lbldet4.Name = "Lbldet4"
        Me.Lbldet4.Size = New System.Drawing.Size(193, 24)
        Me.Lbldet4.TabIndex = 399
        Me.Lbldet4.Text = "Modalidad"
        Me.Lbldet4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txtprofile
        '
        Me.Txtprofile.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtprofile.Location = New System.Drawing.Point(160, 82)
        Me.Txtprofile.MaxLength = 250
        Me.Txtprofile.Name = "Txtprofile"
        Me.Txtprofile.ReadOnly = True
        Me.Txtprofile.Size = New System.Drawing.Size(385, 23)
        Me.Txtprofile.TabIndex = 409
        '
        'Lbldet3
        '
        Me.Lbldet3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbldet3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbldet3.Location = New System.Drawing.Point(9, 81)
        Me.Lbldet3.Name = "Lbldet3"
        Me.Lbldet3.Size = New System.Drawing.Size(148, 24)
        Me.Lbldet3.TabIndex = 408
        Me.Lbldet3.Text = "Descripción Profile"
        Me.Lbldet3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbldet5
        '
        Me.Lbldet5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbldet5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbldet5.Location = New System.Drawing.Point(26, 55)
        Me.Lbldet5.Name = "Lbldet5"
        Me.Lbldet5.Size = New System.Drawing.Size(193, 24)
        Me.Lbldet5.TabIndex = 411
        Me.Lbldet5.Text = "Modalidad"
        Me.Lbldet5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbM2
        '
        Me.CmbM2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbM2.Enabled = False
        Me.CmbM2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbM2.FormattingEnabled = True
        Me.CmbM2.Location = New System.Drawing.Point(225, 55)
        Me.CmbM2.Name = "CmbM2"
        Me.CmbM2.Size = New System.Drawing.Size(320, 25)
        Me.CmbM2.TabIndex = 410
        '
        'Lbldet6
        '
        Me.Lbldet6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbldet6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbldet6.Location = New System.Drawing.Point(26, 86)
        Me.Lbldet6.Name = "Lbldet6"
        Me.Lbldet6.Size = New System.Drawing.Size(193, 24)
        Me.Lbldet6.TabIndex = 413
        Me.Lbldet6.Text = "Modalidad"
        Me.Lbldet6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbM3
        '
        Me.CmbM3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbM3.Enabled = False
        Me.CmbM3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbM3.FormattingEnabled = True
        Me.CmbM3.Location = New System.Drawing.Point(225, 86)
        Me.CmbM3.Name = "CmbM3"
        Me.CmbM3.Size = New System.Drawing.Size(320, 25)
        Me.CmbM3.TabIndex = 412
        '
        'Lbldet7
        '
        Me.Lbldet7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbldet7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbldet7.Location = New System.Drawing.Point(26, 117)
        Me.Lbldet7.Name = "Lbldet7"
        Me.Lbldet7.Size = New System.Drawing.Size(193, 24)
        Me.Lbldet7.TabIndex = 415
        Me.Lbldet7.Text = "Modalidad"
        Me.Lbldet7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbM4
        '
        Me.CmbM4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbM4.Enabled = False
        Me.CmbM4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbM4.FormattingEnabled = True
        Me.CmbM4.Location = New System.Drawing.Point(225, 117)
        Me.CmbM4.Name = "CmbM4"
        Me.CmbM4.Size = New System.Drawing.Size(320, 25)
        Me.CmbM4.TabIndex = 414
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Lbldet4Ext)
        Me.GroupBox1.Controls.Add(Me.txtUrldelServicio)
        Me.GroupBox1.Controls.Add(Me.Lbldet3Ext)
        Me.GroupBox1.Controls.Add(Me.TxtProfileExt)
        Me.GroupBox1.Controls.Add(Me.TxtTokenEmpresa)
        Me.GroupBox1.Controls.Add(Me.Lbldet1)
        Me.GroupBox1.Controls.Add(Me.Lbldet2)
        Me.GroupBox1.Controls.Add(Me.TxtRefer1)
        Me.GroupBox1.Controls.Add(Me.Lbldet3)
        Me.GroupBox1.Controls.Add(Me.Txtprofile)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.DimGray
        Me.GroupBox1.Location = New System.Drawing.Point(12, 42)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(563, 178)
        Me.GroupBox1.TabIndex = 420
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Entorno"
        '
        'Lbldet3Ext
        '
        Me.Lbldet3Ext.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbldet3Ext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbldet3Ext.Location = New System.Drawing.Point(6, 110)
        Me.Lbldet3Ext.Name = "Lbldet3Ext"
        Me.Lbldet3Ext.Size = New System.Drawing.Size(151, 24)
        Me.Lbldet3Ext.TabIndex = 410
        Me.Lbldet3Ext.Text = "No Determinado"
        Me.Lbldet3Ext.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtProfileExt
        '
        Me.TxtProfileExt.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtProfileExt.Location = New System.Drawing.Point(160, 111)
        Me.TxtProfileExt.MaxLength = 500
        Me.TxtProfileExt.Name = "TxtProfileExt"
        Me.TxtProfileExt.ReadOnly = True
        Me.TxtProfileExt.Size = New System.Drawing.Size(385, 23)
        Me.TxtProfileExt.TabIndex = 411
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.TxtExtraNonUse)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.TxtprefixFCT2)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.TxtRangoHasta2)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.TxtRangoDesde2)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.TxtprefixNAJ)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.TxtprefixNDB)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.TxtprefixNCD)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.TxtprefixFCT1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.TxtRangoHasta1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.TxtRangoDesde1)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.TxtResolution)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.DimGray
        Me.GroupBox2.Location = New System.Drawing.Point(12, 382)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(563, 208)
        Me.GroupBox2.TabIndex = 421
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Parametros"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(284, 173)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(122, 24)
        Me.Label11.TabIndex = 430
        Me.Label11.Text = "Prefijo N. Complent"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtExtraNonUse
        '
        Me.TxtExtraNonUse.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtExtraNonUse.Location = New System.Drawing.Point(409, 174)
        Me.TxtExtraNonUse.MaxLength = 6
        Me.TxtExtraNonUse.Name = "TxtExtraNonUse"
        Me.TxtExtraNonUse.ReadOnly = True
        Me.TxtExtraNonUse.Size = New System.Drawing.Size(73, 23)
        Me.TxtExtraNonUse.TabIndex = 431
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(255, 118)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(151, 24)
        Me.Label10.TabIndex = 428
        Me.Label10.Text = "Prefijo Factura 2"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtprefixFCT2
        '
        Me.TxtprefixFCT2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtprefixFCT2.Location = New System.Drawing.Point(409, 119)
        Me.TxtprefixFCT2.MaxLength = 6
        Me.TxtprefixFCT2.Name = "TxtprefixFCT2"
        Me.TxtprefixFCT2.ReadOnly = True
        Me.TxtprefixFCT2.Size = New System.Drawing.Size(73, 23)
        Me.TxtprefixFCT2.TabIndex = 429
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(296, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 24)
        Me.Label8.TabIndex = 427
        Me.Label8.Text = "Hasta"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRangoHasta2
        '
        Me.TxtRangoHasta2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRangoHasta2.Location = New System.Drawing.Point(354, 81)
        Me.TxtRangoHasta2.MaxLength = 20
        Me.TxtRangoHasta2.Name = "TxtRangoHasta2"
        Me.TxtRangoHasta2.ReadOnly = True
        Me.TxtRangoHasta2.Size = New System.Drawing.Size(130, 23)
        Me.TxtRangoHasta2.TabIndex = 426
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(6, 81)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(151, 24)
        Me.Label9.TabIndex = 424
        Me.Label9.Text = "Rango Númerico 2 - Desde"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRangoDesde2
        '
        Me.TxtRangoDesde2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRangoDesde2.Location = New System.Drawing.Point(160, 82)
        Me.TxtRangoDesde2.MaxLength = 20
        Me.TxtRangoDesde2.Name = "TxtRangoDesde2"
        Me.TxtRangoDesde2.ReadOnly = True
        Me.TxtRangoDesde2.Size = New System.Drawing.Size(130, 23)
        Me.TxtRangoDesde2.TabIndex = 425
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(281, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 24)
        Me.Label6.TabIndex = 422
        Me.Label6.Text = "Prefijo N. Ajuste"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtprefixNAJ
        '
        Me.TxtprefixNAJ.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtprefixNAJ.Location = New System.Drawing.Point(409, 145)
        Me.TxtprefixNAJ.MaxLength = 6
        Me.TxtprefixNAJ.Name = "TxtprefixNAJ"
        Me.TxtprefixNAJ.ReadOnly = True
        Me.TxtprefixNAJ.Size = New System.Drawing.Size(73, 23)
        Me.TxtprefixNAJ.TabIndex = 423
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(33, 173)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(122, 24)
        Me.Label7.TabIndex = 420
        Me.Label7.Text = "Prefijo N. Débito"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtprefixNDB
        '
        Me.TxtprefixNDB.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtprefixNDB.Location = New System.Drawing.Point(158, 174)
        Me.TxtprefixNDB.MaxLength = 6
        Me.TxtprefixNDB.Name = "TxtprefixNDB"
        Me.TxtprefixNDB.ReadOnly = True
        Me.TxtprefixNDB.Size = New System.Drawing.Size(73, 23)
        Me.TxtprefixNDB.TabIndex = 421
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(4, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(151, 24)
        Me.Label5.TabIndex = 418
        Me.Label5.Text = "Prefijo N. Crédito"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtprefixNCD
        '
        Me.TxtprefixNCD.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtprefixNCD.Location = New System.Drawing.Point(158, 146)
        Me.TxtprefixNCD.MaxLength = 6
        Me.TxtprefixNCD.Name = "TxtprefixNCD"
        Me.TxtprefixNCD.ReadOnly = True
        Me.TxtprefixNCD.Size = New System.Drawing.Size(73, 23)
        Me.TxtprefixNCD.TabIndex = 419
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(4, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(151, 24)
        Me.Label4.TabIndex = 416
        Me.Label4.Text = "Prefijo Factura 1"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtprefixFCT1
        '
        Me.TxtprefixFCT1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtprefixFCT1.Location = New System.Drawing.Point(158, 117)
        Me.TxtprefixFCT1.MaxLength = 6
        Me.TxtprefixFCT1.Name = "TxtprefixFCT1"
        Me.TxtprefixFCT1.ReadOnly = True
        Me.TxtprefixFCT1.Size = New System.Drawing.Size(73, 23)
        Me.TxtprefixFCT1.TabIndex = 417
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(296, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 24)
        Me.Label3.TabIndex = 415
        Me.Label3.Text = "Hasta"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRangoHasta1
        '
        Me.TxtRangoHasta1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRangoHasta1.Location = New System.Drawing.Point(354, 52)
        Me.TxtRangoHasta1.MaxLength = 20
        Me.TxtRangoHasta1.Name = "TxtRangoHasta1"
        Me.TxtRangoHasta1.ReadOnly = True
        Me.TxtRangoHasta1.Size = New System.Drawing.Size(130, 23)
        Me.TxtRangoHasta1.TabIndex = 414
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(151, 24)
        Me.Label2.TabIndex = 412
        Me.Label2.Text = "Rango Númerico 1 - Desde"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRangoDesde1
        '
        Me.TxtRangoDesde1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRangoDesde1.Location = New System.Drawing.Point(160, 53)
        Me.TxtRangoDesde1.MaxLength = 20
        Me.TxtRangoDesde1.Name = "TxtRangoDesde1"
        Me.TxtRangoDesde1.ReadOnly = True
        Me.TxtRangoDesde1.Size = New System.Drawing.Size(130, 23)
        Me.TxtRangoDesde1.TabIndex = 413
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(26, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 24)
        Me.Label1.TabIndex = 410
        Me.Label1.Text = "Resolución Nro."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtResolution
        '
        Me.TxtResolution.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtResolution.Location = New System.Drawing.Point(160, 24)
        Me.TxtResolution.MaxLength = 30
        Me.TxtResolution.Name = "TxtResolution"
        Me.TxtResolution.ReadOnly = True
        Me.TxtResolution.Size = New System.Drawing.Size(174, 23)
        Me.TxtResolution.TabIndex = 411
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CmbM1)
        Me.GroupBox3.Controls.Add(Me.Lbldet4)
        Me.GroupBox3.Controls.Add(Me.CmbM2)
        Me.GroupBox3.Controls.Add(Me.Lbldet7)
        Me.GroupBox3.Controls.Add(Me.Lbldet5)
        Me.GroupBox3.Controls.Add(Me.CmbM4)
        Me.GroupBox3.Controls.Add(Me.CmbM3)
        Me.GroupBox3.Controls.Add(Me.Lbldet6)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.DimGray
        Me.GroupBox3.Location = New System.Drawing.Point(12, 226)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(563, 150)
        Me.GroupBox3.TabIndex = 422
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Opciones"
        '
        'Lbldet4Ext
        '
        Me.Lbldet4Ext.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbldet4Ext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbldet4Ext.Location = New System.Drawing.Point(6, 139)
        Me.Lbldet4Ext.Name = "Lbldet4Ext"
        Me.Lbldet4Ext.Size = New System.Drawing.Size(151, 24)
        Me.Lbldet4Ext.TabIndex = 412
        Me.Lbldet4Ext.Text = "No Determinado"
        Me.Lbldet4Ext.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUrldelServicio
        '
        Me.txtUrldelServicio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUrldelServicio.Location = New System.Drawing.Point(160, 140)
        Me.txtUrldelServicio.MaxLength = 500
        Me.txtUrldelServicio.Name = "txtUrldelServicio"
        Me.txtUrldelServicio.ReadOnly = True
        Me.txtUrldelServicio.Size = New System.Drawing.Size(385, 23)
        Me.txtUrldelServicio.TabIndex = 413
        '
        'Fact_digi_config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 595)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Fact_digi_config"
        Me.Text = "Configuración de Facturación Digital"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents tldsave As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents ToolStripLabel3 As ToolStripLabel
    Friend WithEvents Lblmodel As ToolStripLabel
    Friend WithEvents tlexit As ToolStripButton
    Friend WithEvents Lbldet1 As Label
    Friend WithEvents CmbM1 As ComboBox
    Friend WithEvents TxtTokenEmpresa As TextBox
    Friend WithEvents TxtRefer1 As TextBox
    Friend WithEvents Lbldet2 As Label
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents Lbldet4 As Label
    Friend WithEvents ToolStripButton1 As ToolStripDropDownButton
    Friend WithEvents tledit As ToolStripButton
    Friend WithEvents VerificarComuicaciónToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Txtprofile As TextBox
    Friend WithEvents Lbldet3 As Label
    Friend WithEvents Lbldet5 As Label
    Friend WithEvents CmbM2 As ComboBox
    Friend WithEvents Lbldet6 As Label
    Friend WithEvents CmbM3 As ComboBox
    Friend WithEvents Lbldet7 As Label
    Friend WithEvents CmbM4 As ComboBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtRangoHasta1 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtRangoDesde1 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtResolution As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtprefixNAJ As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TxtprefixNDB As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TxtprefixNCD As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TxtprefixFCT1 As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents TxtExtraNonUse As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents TxtprefixFCT2 As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents TxtRangoHasta2 As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents TxtRangoDesde2 As TextBox
    Friend WithEvents Lbldet3Ext As Label
    Friend WithEvents TxtProfileExt As TextBox
    Friend WithEvents ValidarNumeraciónToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Lbldet4Ext As Label
    Friend WithEvents txtUrldelServicio As TextBox
End Class
