<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmiteRecibos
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmiteRecibos))
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.tlseepayway = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlpdf = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.Lblmetodo = New System.Windows.Forms.ToolStripLabel()
        Me.Lbltiporecibo = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.LblMoneda = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ImpresionNormalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EquipoFiscalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.lblPedidoInterno = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblPagosInt = New System.Windows.Forms.ToolStripLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbldetallespag = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LblRifCliente = New System.Windows.Forms.Label()
        Me.LblIdCliente = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblFechaEmite = New System.Windows.Forms.Label()
        Me.LblHora = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblconcepto = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.LblNClientes = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.LblNroDoc = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LblEquipo = New System.Windows.Forms.Label()
        Me.LblUsuario = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.LbldeudaInicial = New System.Windows.Forms.Label()
        Me.lblDeudaFinal = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.LblTotalRecibo = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LblTasaCambio = New System.Windows.Forms.Label()
        Me.Dbcaja = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblPagosPrevios = New System.Windows.Forms.Label()
        Me.ImpresiónMinimaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.Dbcaja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.door_out
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(65, 36)
        Me.ToolStripButton2.Text = "Salir"
        Me.ToolStripButton2.ToolTipText = "Cerrar esta Ventana"
        '
        'tlseepayway
        '
        Me.tlseepayway.Image = My.Resources.Resources.preview
        Me.tlseepayway.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlseepayway.Name = "tlseepayway"
        Me.tlseepayway.Size = New System.Drawing.Size(52, 36)
        Me.tlseepayway.Text = "..."
        Me.tlseepayway.ToolTipText = "Ver los detalles del Pago en el reporte financiero"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'tlpdf
        '
        Me.tlpdf.Image = My.Resources.Resources.pdficon
        Me.tlpdf.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlpdf.Name = "tlpdf"
        Me.tlpdf.Size = New System.Drawing.Size(36, 36)
        Me.tlpdf.ToolTipText = "Exportar en PDF"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.Lblmetodo, Me.Lbltiporecibo, Me.ToolStripSeparator7, Me.ToolStripLabel2, Me.LblMoneda, Me.ToolStripSeparator8, Me.ToolStripDropDownButton1, Me.tlpdf, Me.ToolStripSeparator5, Me.tlseepayway, Me.ToolStripSeparator1, Me.ToolStripLabel3, Me.lblPedidoInterno, Me.ToolStripSeparator2, Me.ToolStripButton2, Me.lblPagosInt})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(791, 39)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 218
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(84, 36)
        Me.ToolStripLabel1.Text = "Tipo de Recibo"
        '
        'Lblmetodo
        '
        Me.Lblmetodo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblmetodo.ForeColor = System.Drawing.Color.Navy
        Me.Lblmetodo.Name = "Lblmetodo"
        Me.Lblmetodo.Size = New System.Drawing.Size(69, 36)
        Me.Lblmetodo.Text = "INGRESO"
        '
        'Lbltiporecibo
        '
        Me.Lbltiporecibo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbltiporecibo.Name = "Lbltiporecibo"
        Me.Lbltiporecibo.Size = New System.Drawing.Size(38, 36)
        Me.Lbltiporecibo.Text = "COB"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(50, 36)
        Me.ToolStripLabel2.Text = "Moneda"
        '
        'LblMoneda
        '
        Me.LblMoneda.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMoneda.Name = "LblMoneda"
        Me.LblMoneda.Size = New System.Drawing.Size(38, 36)
        Me.LblMoneda.Text = "COB"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImpresionNormalToolStripMenuItem, Me.ImpresiónMinimaToolStripMenuItem, Me.ToolStripMenuItem1, Me.EquipoFiscalToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.printer_empty
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(45, 36)
        Me.ToolStripDropDownButton1.ToolTipText = "Metodo de Impresión"
        '
        'ImpresionNormalToolStripMenuItem
        '
        Me.ImpresionNormalToolStripMenuItem.Name = "ImpresionNormalToolStripMenuItem"
        Me.ImpresionNormalToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ImpresionNormalToolStripMenuItem.Text = "Impresion Normal"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(184, 22)
        Me.ToolStripMenuItem1.Text = "Impresión Ticket Mini"
        '
        'EquipoFiscalToolStripMenuItem
        '
        Me.EquipoFiscalToolStripMenuItem.Enabled = False
        Me.EquipoFiscalToolStripMenuItem.Name = "EquipoFiscalToolStripMenuItem"
        Me.EquipoFiscalToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.EquipoFiscalToolStripMenuItem.Text = "Equipo Fiscal"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(18, 36)
        Me.ToolStripLabel3.Text = "ID"
        '
        'lblPedidoInterno
        '
        Me.lblPedidoInterno.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPedidoInterno.Name = "lblPedidoInterno"
        Me.lblPedidoInterno.Size = New System.Drawing.Size(38, 36)
        Me.lblPedidoInterno.Text = "COB"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'lblPagosInt
        '
        Me.lblPagosInt.Name = "lblPagosInt"
        Me.lblPagosInt.Size = New System.Drawing.Size(13, 36)
        Me.lblPagosInt.Text = "0"
        Me.lblPagosInt.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(791, 24)
        Me.MenuStrip1.TabIndex = 215
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Dbcaja, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 63)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 278.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(791, 448)
        Me.TableLayoutPanel1.TabIndex = 220
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 169.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel6, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbldetallespag, 1, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel4, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblconcepto, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label41, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LblNClientes, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label40, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label17, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label42, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.LblNroDoc, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel5, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label32, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.lblDeudaFinal, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.Label25, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.LblTotalRecibo, 1, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 0, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.LblTasaCambio, 1, 8)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 11
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(785, 272)
        Me.TableLayoutPanel2.TabIndex = 394
        '
        'Lbldetallespag
        '
        Me.Lbldetallespag.BackColor = System.Drawing.Color.Transparent
        Me.Lbldetallespag.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbldetallespag.ForeColor = System.Drawing.Color.Maroon
        Me.Lbldetallespag.Location = New System.Drawing.Point(172, 240)
        Me.Lbldetallespag.Name = "Lbldetallespag"
        Me.Lbldetallespag.Size = New System.Drawing.Size(610, 28)
        Me.Lbldetallespag.TabIndex = 384
        Me.Lbldetallespag.Text = "0"
        Me.Lbldetallespag.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(3, 240)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(163, 32)
        Me.Label5.TabIndex = 400
        Me.Label5.Text = "Forma de Pago"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(3, 192)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(163, 24)
        Me.Label4.TabIndex = 395
        Me.Label4.Text = "Tasa Cambio"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label6, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.LblRifCliente, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.LblIdCliente, 2, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(172, 51)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(610, 18)
        Me.TableLayoutPanel4.TabIndex = 396
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(287, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 18)
        Me.Label6.TabIndex = 397
        Me.Label6.Text = "ID"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblRifCliente
        '
        Me.LblRifCliente.BackColor = System.Drawing.Color.Transparent
        Me.LblRifCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblRifCliente.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRifCliente.ForeColor = System.Drawing.Color.Maroon
        Me.LblRifCliente.Location = New System.Drawing.Point(3, 0)
        Me.LblRifCliente.Name = "LblRifCliente"
        Me.LblRifCliente.Size = New System.Drawing.Size(278, 18)
        Me.LblRifCliente.TabIndex = 374
        Me.LblRifCliente.Text = "12345"
        Me.LblRifCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblIdCliente
        '
        Me.LblIdCliente.BackColor = System.Drawing.Color.Transparent
        Me.LblIdCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblIdCliente.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblIdCliente.ForeColor = System.Drawing.Color.Maroon
        Me.LblIdCliente.Location = New System.Drawing.Point(328, 0)
        Me.LblIdCliente.Name = "LblIdCliente"
        Me.LblIdCliente.Size = New System.Drawing.Size(279, 18)
        Me.LblIdCliente.TabIndex = 375
        Me.LblIdCliente.Text = "0"
        Me.LblIdCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.LblFechaEmite, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.LblHora, 2, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(172, 75)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(610, 18)
        Me.TableLayoutPanel3.TabIndex = 395
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(255, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 18)
        Me.Label3.TabIndex = 395
        Me.Label3.Text = "Hora Emisión"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFechaEmite
        '
        Me.LblFechaEmite.BackColor = System.Drawing.Color.Transparent
        Me.LblFechaEmite.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblFechaEmite.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFechaEmite.ForeColor = System.Drawing.Color.DimGray
        Me.LblFechaEmite.Location = New System.Drawing.Point(3, 0)
        Me.LblFechaEmite.Name = "LblFechaEmite"
        Me.LblFechaEmite.Size = New System.Drawing.Size(246, 18)
        Me.LblFechaEmite.TabIndex = 370
        Me.LblFechaEmite.Text = "04/05/2022"
        Me.LblFechaEmite.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblHora
        '
        Me.LblHora.BackColor = System.Drawing.Color.Transparent
        Me.LblHora.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblHora.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHora.ForeColor = System.Drawing.Color.DimGray
        Me.LblHora.Location = New System.Drawing.Point(361, 0)
        Me.LblHora.Name = "LblHora"
        Me.LblHora.Size = New System.Drawing.Size(246, 18)
        Me.LblHora.TabIndex = 372
        Me.LblHora.Text = "08:00:00"
        Me.LblHora.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(3, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(163, 24)
        Me.Label14.TabIndex = 315
        Me.Label14.Text = "Concepto"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblconcepto
        '
        Me.lblconcepto.BackColor = System.Drawing.Color.Transparent
        Me.lblconcepto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblconcepto.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblconcepto.ForeColor = System.Drawing.Color.Maroon
        Me.lblconcepto.Location = New System.Drawing.Point(172, 0)
        Me.lblconcepto.Name = "lblconcepto"
        Me.lblconcepto.Size = New System.Drawing.Size(610, 24)
        Me.lblconcepto.TabIndex = 359
        Me.lblconcepto.Text = "12345"
        Me.lblconcepto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label41.Location = New System.Drawing.Point(3, 24)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(163, 24)
        Me.Label41.TabIndex = 323
        Me.Label41.Text = "Nombre de Cliente"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblNClientes
        '
        Me.LblNClientes.BackColor = System.Drawing.Color.Transparent
        Me.LblNClientes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblNClientes.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNClientes.ForeColor = System.Drawing.Color.Maroon
        Me.LblNClientes.Location = New System.Drawing.Point(172, 24)
        Me.LblNClientes.Name = "LblNClientes"
        Me.LblNClientes.Size = New System.Drawing.Size(610, 24)
        Me.LblNClientes.TabIndex = 373
        Me.LblNClientes.Text = "12345"
        Me.LblNClientes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(3, 48)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(163, 24)
        Me.Label40.TabIndex = 317
        Me.Label40.Text = "Rif Cliente"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(3, 72)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(163, 24)
        Me.Label17.TabIndex = 332
        Me.Label17.Text = "Fecha Emisión"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label42.Location = New System.Drawing.Point(3, 96)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(163, 24)
        Me.Label42.TabIndex = 318
        Me.Label42.Text = "Nro. Documento"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblNroDoc
        '
        Me.LblNroDoc.BackColor = System.Drawing.Color.Transparent
        Me.LblNroDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblNroDoc.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNroDoc.ForeColor = System.Drawing.Color.Maroon
        Me.LblNroDoc.Location = New System.Drawing.Point(172, 96)
        Me.LblNroDoc.Name = "LblNroDoc"
        Me.LblNroDoc.Size = New System.Drawing.Size(610, 24)
        Me.LblNroDoc.TabIndex = 376
        Me.LblNroDoc.Text = "0"
        Me.LblNroDoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(3, 120)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(163, 24)
        Me.Label13.TabIndex = 398
        Me.Label13.Text = "Estación"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Label11, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.LblEquipo, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.LblUsuario, 2, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(172, 123)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(610, 18)
        Me.TableLayoutPanel5.TabIndex = 396
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(255, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 18)
        Me.Label11.TabIndex = 395
        Me.Label11.Text = "Usuario"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblEquipo
        '
        Me.LblEquipo.BackColor = System.Drawing.Color.Transparent
        Me.LblEquipo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblEquipo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEquipo.ForeColor = System.Drawing.Color.DimGray
        Me.LblEquipo.Location = New System.Drawing.Point(3, 0)
        Me.LblEquipo.Name = "LblEquipo"
        Me.LblEquipo.Size = New System.Drawing.Size(246, 18)
        Me.LblEquipo.TabIndex = 386
        Me.LblEquipo.Text = "0"
        Me.LblEquipo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblUsuario
        '
        Me.LblUsuario.BackColor = System.Drawing.Color.Transparent
        Me.LblUsuario.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblUsuario.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUsuario.ForeColor = System.Drawing.Color.DimGray
        Me.LblUsuario.Location = New System.Drawing.Point(361, 0)
        Me.LblUsuario.Name = "LblUsuario"
        Me.LblUsuario.Size = New System.Drawing.Size(246, 18)
        Me.LblUsuario.TabIndex = 387
        Me.LblUsuario.Text = "0"
        Me.LblUsuario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(3, 144)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(163, 24)
        Me.Label32.TabIndex = 326
        Me.Label32.Text = "Deuda Inicial"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbldeudaInicial
        '
        Me.LbldeudaInicial.BackColor = System.Drawing.Color.Transparent
        Me.LbldeudaInicial.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbldeudaInicial.ForeColor = System.Drawing.Color.Maroon
        Me.LbldeudaInicial.Location = New System.Drawing.Point(3, 0)
        Me.LbldeudaInicial.Name = "LbldeudaInicial"
        Me.LbldeudaInicial.Size = New System.Drawing.Size(237, 18)
        Me.LbldeudaInicial.TabIndex = 378
        Me.LbldeudaInicial.Text = "0"
        Me.LbldeudaInicial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDeudaFinal
        '
        Me.lblDeudaFinal.BackColor = System.Drawing.Color.Transparent
        Me.lblDeudaFinal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDeudaFinal.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeudaFinal.ForeColor = System.Drawing.Color.Maroon
        Me.lblDeudaFinal.Location = New System.Drawing.Point(172, 168)
        Me.lblDeudaFinal.Name = "lblDeudaFinal"
        Me.lblDeudaFinal.Size = New System.Drawing.Size(610, 24)
        Me.lblDeudaFinal.TabIndex = 379
        Me.lblDeudaFinal.Text = "0"
        Me.lblDeudaFinal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(3, 168)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(163, 24)
        Me.Label25.TabIndex = 328
        Me.Label25.Text = "Total deuda"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotalRecibo
        '
        Me.LblTotalRecibo.BackColor = System.Drawing.Color.Transparent
        Me.LblTotalRecibo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblTotalRecibo.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.LblTotalRecibo.ForeColor = System.Drawing.Color.Maroon
        Me.LblTotalRecibo.Location = New System.Drawing.Point(172, 216)
        Me.LblTotalRecibo.Name = "LblTotalRecibo"
        Me.LblTotalRecibo.Size = New System.Drawing.Size(610, 24)
        Me.LblTotalRecibo.TabIndex = 383
        Me.LblTotalRecibo.Text = "0"
        Me.LblTotalRecibo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(3, 216)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(163, 24)
        Me.Label12.TabIndex = 382
        Me.Label12.Text = "Total Recibo"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTasaCambio
        '
        Me.LblTasaCambio.BackColor = System.Drawing.Color.Transparent
        Me.LblTasaCambio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblTasaCambio.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTasaCambio.ForeColor = System.Drawing.Color.Maroon
        Me.LblTasaCambio.Location = New System.Drawing.Point(172, 192)
        Me.LblTasaCambio.Name = "LblTasaCambio"
        Me.LblTasaCambio.Size = New System.Drawing.Size(610, 24)
        Me.LblTasaCambio.TabIndex = 399
        Me.LblTasaCambio.Text = "0"
        Me.LblTasaCambio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Dbcaja
        '
        Me.Dbcaja.AllowUserToAddRows = False
        Me.Dbcaja.AllowUserToDeleteRows = False
        Me.Dbcaja.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.Dbcaja.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dbcaja.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.Dbcaja.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dbcaja.Location = New System.Drawing.Point(3, 312)
        Me.Dbcaja.MultiSelect = False
        Me.Dbcaja.Name = "Dbcaja"
        Me.Dbcaja.ReadOnly = True
        Me.Dbcaja.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dbcaja.Size = New System.Drawing.Size(785, 111)
        Me.Dbcaja.TabIndex = 220
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(3, 278)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(785, 31)
        Me.Label1.TabIndex = 383
        Me.Label1.Text = "Medios de Pago / Cobro vinculados"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 3
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 124.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.LbldeudaInicial, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label2, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.LblPagosPrevios, 2, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(172, 147)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(610, 18)
        Me.TableLayoutPanel6.TabIndex = 397
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(246, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 18)
        Me.Label2.TabIndex = 395
        Me.Label2.Text = "Pagos previos"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPagosPrevios
        '
        Me.LblPagosPrevios.BackColor = System.Drawing.Color.Transparent
        Me.LblPagosPrevios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblPagosPrevios.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPagosPrevios.ForeColor = System.Drawing.Color.DimGray
        Me.LblPagosPrevios.Location = New System.Drawing.Point(370, 0)
        Me.LblPagosPrevios.Name = "LblPagosPrevios"
        Me.LblPagosPrevios.Size = New System.Drawing.Size(237, 18)
        Me.LblPagosPrevios.TabIndex = 387
        Me.LblPagosPrevios.Text = "0"
        Me.LblPagosPrevios.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImpresiónMinimaToolStripMenuItem
        '
        Me.ImpresiónMinimaToolStripMenuItem.Name = "ImpresiónMinimaToolStripMenuItem"
        Me.ImpresiónMinimaToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ImpresiónMinimaToolStripMenuItem.Text = "Impresión Ticket"
        '
        'EmiteRecibos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(791, 511)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "EmiteRecibos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Recibos Históricos"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        CType(Me.Dbcaja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tpl1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents tlseepayway As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents tlpdf As ToolStripButton
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents Lbltiporecibo As ToolStripLabel
    Friend WithEvents Lblmetodo As ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents lblPedidoInterno As ToolStripLabel
    Friend WithEvents LblMoneda As ToolStripLabel
    Friend WithEvents ToolStripLabel2 As ToolStripLabel
    Friend WithEvents ToolStripLabel3 As ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Dbcaja As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents Label1 As Label
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Label4 As Label
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents Label6 As Label
    Friend WithEvents LblRifCliente As Label
    Friend WithEvents LblIdCliente As Label
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents Label3 As Label
    Friend WithEvents LblFechaEmite As Label
    Friend WithEvents LblHora As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents lblconcepto As Label
    Friend WithEvents Label41 As Label
    Friend WithEvents LblNClientes As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents LblNroDoc As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents Label11 As Label
    Friend WithEvents LblEquipo As Label
    Friend WithEvents LblUsuario As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents LbldeudaInicial As Label
    Friend WithEvents lblDeudaFinal As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents LblTotalRecibo As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents LblTasaCambio As Label
    Friend WithEvents Lbldetallespag As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lblPagosInt As ToolStripLabel
    Friend WithEvents ToolStripDropDownButton1 As ToolStripDropDownButton
    Friend WithEvents ImpresionNormalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents EquipoFiscalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents Label2 As Label
    Friend WithEvents LblPagosPrevios As Label
    Friend WithEvents ImpresiónMinimaToolStripMenuItem As ToolStripMenuItem
End Class
