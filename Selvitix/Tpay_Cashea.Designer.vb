<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tpay_Cashea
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Tpay_Cashea))
        Me.mnuisok = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblCliente = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolHead = New System.Windows.Forms.ToolStrip()
        Me.tlmodif = New System.Windows.Forms.ToolStripButton()
        Me.LblMonedaDiv = New System.Windows.Forms.Label()
        Me.LblTituloMOnto = New System.Windows.Forms.Label()
        Me.LblMoneda = New System.Windows.Forms.Label()
        Me.LblTotuloRefrencia = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LblMontoCompra = New System.Windows.Forms.Label()
        Me.LblMontoCompraDiv = New System.Windows.Forms.Label()
        Me.LblOrdenId = New System.Windows.Forms.Label()
        Me.LblInicialDiv = New System.Windows.Forms.Label()
        Me.LblInicial = New System.Windows.Forms.Label()
        Me.LblMOneda2Div = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblMOneda2 = New System.Windows.Forms.Label()
        Me.LblaFinanciarDiv = New System.Windows.Forms.Label()
        Me.LblaFinanciar = New System.Windows.Forms.Label()
        Me.LblMOnedaFinciaDiv = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LblMOnedaFincia = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CmbInstrumentoPay = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbAcciones = New System.Windows.Forms.ComboBox()
        Me.ChkOkSi = New System.Windows.Forms.CheckBox()
        Me.LblIdCliente = New System.Windows.Forms.Label()
        Me.LblCedulaCliente = New System.Windows.Forms.Label()
        Me.LblNombreCliente = New System.Windows.Forms.Label()
        Me.LblSEqOrden = New System.Windows.Forms.Label()
        Me.LblPedido = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolHead.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuisok
        '
        Me.mnuisok.Name = "mnuisok"
        Me.mnuisok.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnuisok.Size = New System.Drawing.Size(146, 22)
        Me.mnuisok.Text = "Aceptar y Salir"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(368, 24)
        Me.MenuStrip1.TabIndex = 318
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuisok})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'LblCliente
        '
        Me.LblCliente.ForeColor = System.Drawing.Color.White
        Me.LblCliente.Name = "LblCliente"
        Me.LblCliente.Size = New System.Drawing.Size(175, 36)
        Me.LblCliente.Text = "Procesando parametros"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolHead
        '
        Me.ToolHead.BackColor = System.Drawing.Color.SlateGray
        Me.ToolHead.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolHead.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolHead.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolHead.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlmodif, Me.ToolStripSeparator2, Me.LblCliente})
        Me.ToolHead.Location = New System.Drawing.Point(0, 24)
        Me.ToolHead.Name = "ToolHead"
        Me.ToolHead.Size = New System.Drawing.Size(368, 39)
        Me.ToolHead.TabIndex = 319
        '
        'tlmodif
        '
        Me.tlmodif.Enabled = False
        Me.tlmodif.Image = My.Resources.Resources.style_edit
        Me.tlmodif.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlmodif.Name = "tlmodif"
        Me.tlmodif.Size = New System.Drawing.Size(36, 36)
        Me.tlmodif.ToolTipText = "Modificar Tasa de Cambio"
        '
        'LblMonedaDiv
        '
        Me.LblMonedaDiv.BackColor = System.Drawing.Color.Gray
        Me.LblMonedaDiv.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblMonedaDiv.ForeColor = System.Drawing.Color.White
        Me.LblMonedaDiv.Location = New System.Drawing.Point(12, 137)
        Me.LblMonedaDiv.Name = "LblMonedaDiv"
        Me.LblMonedaDiv.Size = New System.Drawing.Size(122, 21)
        Me.LblMonedaDiv.TabIndex = 317
        Me.LblMonedaDiv.Text = "Bs."
        Me.LblMonedaDiv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTituloMOnto
        '
        Me.LblTituloMOnto.BackColor = System.Drawing.Color.Transparent
        Me.LblTituloMOnto.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTituloMOnto.Location = New System.Drawing.Point(12, 72)
        Me.LblTituloMOnto.Name = "LblTituloMOnto"
        Me.LblTituloMOnto.Size = New System.Drawing.Size(338, 29)
        Me.LblTituloMOnto.TabIndex = 311
        Me.LblTituloMOnto.Text = "Total Monto de Compra"
        Me.LblTituloMOnto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblMoneda
        '
        Me.LblMoneda.BackColor = System.Drawing.Color.DimGray
        Me.LblMoneda.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMoneda.ForeColor = System.Drawing.Color.White
        Me.LblMoneda.Location = New System.Drawing.Point(12, 104)
        Me.LblMoneda.Name = "LblMoneda"
        Me.LblMoneda.Size = New System.Drawing.Size(122, 32)
        Me.LblMoneda.TabIndex = 313
        Me.LblMoneda.Text = "Bs."
        Me.LblMoneda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotuloRefrencia
        '
        Me.LblTotuloRefrencia.BackColor = System.Drawing.Color.Transparent
        Me.LblTotuloRefrencia.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.LblTotuloRefrencia.Location = New System.Drawing.Point(12, 169)
        Me.LblTotuloRefrencia.Name = "LblTotuloRefrencia"
        Me.LblTotuloRefrencia.Size = New System.Drawing.Size(154, 29)
        Me.LblTotuloRefrencia.TabIndex = 312
        Me.LblTotuloRefrencia.Text = "Id de Orden"
        Me.LblTotuloRefrencia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button1.Enabled = False
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.Image = My.Resources.Resources.accept
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(0, 501)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(368, 52)
        Me.Button1.TabIndex = 309
        Me.Button1.Text = "&Aceptar"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'LblMontoCompra
        '
        Me.LblMontoCompra.BackColor = System.Drawing.Color.Gray
        Me.LblMontoCompra.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMontoCompra.ForeColor = System.Drawing.Color.White
        Me.LblMontoCompra.Location = New System.Drawing.Point(135, 104)
        Me.LblMontoCompra.Name = "LblMontoCompra"
        Me.LblMontoCompra.Size = New System.Drawing.Size(215, 32)
        Me.LblMontoCompra.TabIndex = 320
        Me.LblMontoCompra.Text = "0"
        Me.LblMontoCompra.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblMontoCompraDiv
        '
        Me.LblMontoCompraDiv.BackColor = System.Drawing.Color.Gray
        Me.LblMontoCompraDiv.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblMontoCompraDiv.ForeColor = System.Drawing.Color.White
        Me.LblMontoCompraDiv.Location = New System.Drawing.Point(135, 137)
        Me.LblMontoCompraDiv.Name = "LblMontoCompraDiv"
        Me.LblMontoCompraDiv.Size = New System.Drawing.Size(215, 21)
        Me.LblMontoCompraDiv.TabIndex = 321
        Me.LblMontoCompraDiv.Text = "0"
        Me.LblMontoCompraDiv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblOrdenId
        '
        Me.LblOrdenId.BackColor = System.Drawing.Color.Transparent
        Me.LblOrdenId.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.LblOrdenId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblOrdenId.Location = New System.Drawing.Point(152, 169)
        Me.LblOrdenId.Name = "LblOrdenId"
        Me.LblOrdenId.Size = New System.Drawing.Size(198, 29)
        Me.LblOrdenId.TabIndex = 322
        Me.LblOrdenId.Text = "0"
        Me.LblOrdenId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblInicialDiv
        '
        Me.LblInicialDiv.BackColor = System.Drawing.Color.Gray
        Me.LblInicialDiv.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblInicialDiv.ForeColor = System.Drawing.Color.White
        Me.LblInicialDiv.Location = New System.Drawing.Point(135, 273)
        Me.LblInicialDiv.Name = "LblInicialDiv"
        Me.LblInicialDiv.Size = New System.Drawing.Size(215, 21)
        Me.LblInicialDiv.TabIndex = 327
        Me.LblInicialDiv.Text = "0"
        Me.LblInicialDiv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblInicial
        '
        Me.LblInicial.BackColor = System.Drawing.Color.Gray
        Me.LblInicial.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInicial.ForeColor = System.Drawing.Color.White
        Me.LblInicial.Location = New System.Drawing.Point(135, 240)
        Me.LblInicial.Name = "LblInicial"
        Me.LblInicial.Size = New System.Drawing.Size(215, 32)
        Me.LblInicial.TabIndex = 326
        Me.LblInicial.Text = "0"
        Me.LblInicial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblMOneda2Div
        '
        Me.LblMOneda2Div.BackColor = System.Drawing.Color.Gray
        Me.LblMOneda2Div.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblMOneda2Div.ForeColor = System.Drawing.Color.White
        Me.LblMOneda2Div.Location = New System.Drawing.Point(12, 273)
        Me.LblMOneda2Div.Name = "LblMOneda2Div"
        Me.LblMOneda2Div.Size = New System.Drawing.Size(122, 21)
        Me.LblMOneda2Div.TabIndex = 325
        Me.LblMOneda2Div.Text = "Bs."
        Me.LblMOneda2Div.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 208)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(338, 29)
        Me.Label7.TabIndex = 323
        Me.Label7.Text = "Total Monto Inicial a Pagar"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblMOneda2
        '
        Me.LblMOneda2.BackColor = System.Drawing.Color.DimGray
        Me.LblMOneda2.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMOneda2.ForeColor = System.Drawing.Color.White
        Me.LblMOneda2.Location = New System.Drawing.Point(12, 240)
        Me.LblMOneda2.Name = "LblMOneda2"
        Me.LblMOneda2.Size = New System.Drawing.Size(122, 32)
        Me.LblMOneda2.TabIndex = 324
        Me.LblMOneda2.Text = "Bs."
        Me.LblMOneda2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblaFinanciarDiv
        '
        Me.LblaFinanciarDiv.BackColor = System.Drawing.Color.Gray
        Me.LblaFinanciarDiv.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblaFinanciarDiv.ForeColor = System.Drawing.Color.White
        Me.LblaFinanciarDiv.Location = New System.Drawing.Point(134, 369)
        Me.LblaFinanciarDiv.Name = "LblaFinanciarDiv"
        Me.LblaFinanciarDiv.Size = New System.Drawing.Size(215, 21)
        Me.LblaFinanciarDiv.TabIndex = 332
        Me.LblaFinanciarDiv.Text = "0"
        Me.LblaFinanciarDiv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblaFinanciar
        '
        Me.LblaFinanciar.BackColor = System.Drawing.Color.Gray
        Me.LblaFinanciar.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblaFinanciar.ForeColor = System.Drawing.Color.White
        Me.LblaFinanciar.Location = New System.Drawing.Point(134, 336)
        Me.LblaFinanciar.Name = "LblaFinanciar"
        Me.LblaFinanciar.Size = New System.Drawing.Size(215, 32)
        Me.LblaFinanciar.TabIndex = 331
        Me.LblaFinanciar.Text = "0"
        Me.LblaFinanciar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblMOnedaFinciaDiv
        '
        Me.LblMOnedaFinciaDiv.BackColor = System.Drawing.Color.Gray
        Me.LblMOnedaFinciaDiv.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblMOnedaFinciaDiv.ForeColor = System.Drawing.Color.White
        Me.LblMOnedaFinciaDiv.Location = New System.Drawing.Point(11, 369)
        Me.LblMOnedaFinciaDiv.Name = "LblMOnedaFinciaDiv"
        Me.LblMOnedaFinciaDiv.Size = New System.Drawing.Size(122, 21)
        Me.LblMOnedaFinciaDiv.TabIndex = 330
        Me.LblMOnedaFinciaDiv.Text = "Bs."
        Me.LblMOnedaFinciaDiv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(11, 304)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(338, 29)
        Me.Label12.TabIndex = 328
        Me.Label12.Text = "Total Monto a financiar"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblMOnedaFincia
        '
        Me.LblMOnedaFincia.BackColor = System.Drawing.Color.DimGray
        Me.LblMOnedaFincia.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMOnedaFincia.ForeColor = System.Drawing.Color.White
        Me.LblMOnedaFincia.Location = New System.Drawing.Point(11, 336)
        Me.LblMOnedaFincia.Name = "LblMOnedaFincia"
        Me.LblMOnedaFincia.Size = New System.Drawing.Size(122, 32)
        Me.LblMOnedaFincia.TabIndex = 329
        Me.LblMOnedaFincia.Text = "Bs."
        Me.LblMOnedaFincia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.Location = New System.Drawing.Point(12, 434)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(143, 29)
        Me.Label15.TabIndex = 335
        Me.Label15.Text = "Metodo de Pago"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbInstrumentoPay
        '
        Me.CmbInstrumentoPay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbInstrumentoPay.Enabled = False
        Me.CmbInstrumentoPay.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbInstrumentoPay.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbInstrumentoPay.FormattingEnabled = True
        Me.CmbInstrumentoPay.Location = New System.Drawing.Point(161, 435)
        Me.CmbInstrumentoPay.Name = "CmbInstrumentoPay"
        Me.CmbInstrumentoPay.Size = New System.Drawing.Size(188, 29)
        Me.CmbInstrumentoPay.TabIndex = 334
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label14.Location = New System.Drawing.Point(12, 400)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(143, 29)
        Me.Label14.TabIndex = 337
        Me.Label14.Text = "Acciones"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbAcciones
        '
        Me.cmbAcciones.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAcciones.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAcciones.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbAcciones.FormattingEnabled = True
        Me.cmbAcciones.Location = New System.Drawing.Point(162, 401)
        Me.cmbAcciones.Name = "cmbAcciones"
        Me.cmbAcciones.Size = New System.Drawing.Size(188, 29)
        Me.cmbAcciones.TabIndex = 336
        '
        'ChkOkSi
        '
        Me.ChkOkSi.AutoSize = True
        Me.ChkOkSi.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkOkSi.ForeColor = System.Drawing.Color.Navy
        Me.ChkOkSi.Location = New System.Drawing.Point(68, 471)
        Me.ChkOkSi.Name = "ChkOkSi"
        Me.ChkOkSi.Size = New System.Drawing.Size(207, 25)
        Me.ChkOkSi.TabIndex = 338
        Me.ChkOkSi.Text = "Totalmente de Acuerdo"
        Me.ChkOkSi.UseVisualStyleBackColor = True
        '
        'LblIdCliente
        '
        Me.LblIdCliente.BackColor = System.Drawing.Color.Transparent
        Me.LblIdCliente.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.LblIdCliente.Location = New System.Drawing.Point(329, 63)
        Me.LblIdCliente.Name = "LblIdCliente"
        Me.LblIdCliente.Size = New System.Drawing.Size(27, 29)
        Me.LblIdCliente.TabIndex = 339
        Me.LblIdCliente.Text = "0"
        Me.LblIdCliente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblIdCliente.Visible = False
        '
        'LblCedulaCliente
        '
        Me.LblCedulaCliente.BackColor = System.Drawing.Color.Transparent
        Me.LblCedulaCliente.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.LblCedulaCliente.Location = New System.Drawing.Point(306, 63)
        Me.LblCedulaCliente.Name = "LblCedulaCliente"
        Me.LblCedulaCliente.Size = New System.Drawing.Size(27, 29)
        Me.LblCedulaCliente.TabIndex = 340
        Me.LblCedulaCliente.Text = "0"
        Me.LblCedulaCliente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblCedulaCliente.Visible = False
        '
        'LblNombreCliente
        '
        Me.LblNombreCliente.BackColor = System.Drawing.Color.Transparent
        Me.LblNombreCliente.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.LblNombreCliente.Location = New System.Drawing.Point(282, 63)
        Me.LblNombreCliente.Name = "LblNombreCliente"
        Me.LblNombreCliente.Size = New System.Drawing.Size(27, 29)
        Me.LblNombreCliente.TabIndex = 341
        Me.LblNombreCliente.Text = "0"
        Me.LblNombreCliente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblNombreCliente.Visible = False
        '
        'LblSEqOrden
        '
        Me.LblSEqOrden.BackColor = System.Drawing.Color.Transparent
        Me.LblSEqOrden.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.LblSEqOrden.Location = New System.Drawing.Point(263, 169)
        Me.LblSEqOrden.Name = "LblSEqOrden"
        Me.LblSEqOrden.Size = New System.Drawing.Size(27, 29)
        Me.LblSEqOrden.TabIndex = 342
        Me.LblSEqOrden.Text = "0"
        Me.LblSEqOrden.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblSEqOrden.Visible = False
        '
        'LblPedido
        '
        Me.LblPedido.BackColor = System.Drawing.Color.Transparent
        Me.LblPedido.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.LblPedido.Location = New System.Drawing.Point(249, 63)
        Me.LblPedido.Name = "LblPedido"
        Me.LblPedido.Size = New System.Drawing.Size(27, 29)
        Me.LblPedido.TabIndex = 343
        Me.LblPedido.Text = "0"
        Me.LblPedido.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblPedido.Visible = False
        '
        'Tpay_Cashea
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(368, 553)
        Me.ControlBox = False
        Me.Controls.Add(Me.LblPedido)
        Me.Controls.Add(Me.LblSEqOrden)
        Me.Controls.Add(Me.LblNombreCliente)
        Me.Controls.Add(Me.LblCedulaCliente)
        Me.Controls.Add(Me.LblIdCliente)
        Me.Controls.Add(Me.ChkOkSi)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.cmbAcciones)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.CmbInstrumentoPay)
        Me.Controls.Add(Me.LblaFinanciarDiv)
        Me.Controls.Add(Me.LblaFinanciar)
        Me.Controls.Add(Me.LblMOnedaFinciaDiv)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.LblMOnedaFincia)
        Me.Controls.Add(Me.LblInicialDiv)
        Me.Controls.Add(Me.LblInicial)
        Me.Controls.Add(Me.LblMOneda2Div)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LblMOneda2)
        Me.Controls.Add(Me.LblOrdenId)
        Me.Controls.Add(Me.LblMontoCompraDiv)
        Me.Controls.Add(Me.LblMontoCompra)
        Me.Controls.Add(Me.ToolHead)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.LblMonedaDiv)
        Me.Controls.Add(Me.LblTituloMOnto)
        Me.Controls.Add(Me.LblMoneda)
        Me.Controls.Add(Me.LblTotuloRefrencia)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Tpay_Cashea"
        Me.Text = "Cashea"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolHead.ResumeLayout(False)
        Me.ToolHead.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuisok As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblCliente As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolHead As System.Windows.Forms.ToolStrip
    Friend WithEvents LblMonedaDiv As System.Windows.Forms.Label
    Friend WithEvents LblTituloMOnto As System.Windows.Forms.Label
    Friend WithEvents LblMoneda As System.Windows.Forms.Label
    Friend WithEvents LblTotuloRefrencia As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents tlmodif As System.Windows.Forms.ToolStripButton
    Friend WithEvents LblMontoCompra As System.Windows.Forms.Label
    Friend WithEvents LblMontoCompraDiv As System.Windows.Forms.Label
    Friend WithEvents LblInicialDiv As System.Windows.Forms.Label
    Friend WithEvents LblInicial As System.Windows.Forms.Label
    Friend WithEvents LblMOneda2Div As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LblMOneda2 As System.Windows.Forms.Label
    Friend WithEvents LblaFinanciarDiv As System.Windows.Forms.Label
    Friend WithEvents LblaFinanciar As System.Windows.Forms.Label
    Friend WithEvents LblMOnedaFinciaDiv As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LblMOnedaFincia As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CmbInstrumentoPay As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbAcciones As System.Windows.Forms.ComboBox
    Friend WithEvents ChkOkSi As System.Windows.Forms.CheckBox
    Friend WithEvents LblIdCliente As System.Windows.Forms.Label
    Friend WithEvents LblCedulaCliente As System.Windows.Forms.Label
    Friend WithEvents LblNombreCliente As System.Windows.Forms.Label
    Friend WithEvents LblOrdenId As Label
    Friend WithEvents LblSEqOrden As Label
    Friend WithEvents LblPedido As Label
End Class
