<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProveedor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmProveedor))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OcultarColumnasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OcultarColumnasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarPr = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.cmdnewtr = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlmonsel = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tlmonea = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmoneb = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmonec = New System.Windows.Forms.ToolStripMenuItem()
        Me.Lblmoneda = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ImprimirListaDePedidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirListaDePedidosConHojaDeIncidenciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lbltc1 = New System.Windows.Forms.Label()
        Me.lblc1 = New System.Windows.Forms.Label()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TxtCosto = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LblTipoUnidad = New System.Windows.Forms.Label()
        Me.LblMoneydif = New System.Windows.Forms.Label()
        Me.LblIvaTipo = New System.Windows.Forms.Label()
        Me.LblCode = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LblTotalExiste = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblExisTDepo = New System.Windows.Forms.Label()
        Me.Txtcant = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblIdProveedor = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CmdListProvee = New System.Windows.Forms.Button()
        Me.TxtRifProveedor = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LblProveedorName = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblExistenciaLocal = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.BtnListProducts = New System.Windows.Forms.Button()
        Me.TxtbuscarProducto = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Lblproducto = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.ConsultasToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(800, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OcultarColumnasToolStripMenuItem, Me.ToolStripSeparator6, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'OcultarColumnasToolStripMenuItem
        '
        Me.OcultarColumnasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OcultarColumnasToolStripMenuItem1})
        Me.OcultarColumnasToolStripMenuItem.Name = "OcultarColumnasToolStripMenuItem"
        Me.OcultarColumnasToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.OcultarColumnasToolStripMenuItem.Text = "Configurar"
        '
        'OcultarColumnasToolStripMenuItem1
        '
        Me.OcultarColumnasToolStripMenuItem1.Name = "OcultarColumnasToolStripMenuItem1"
        Me.OcultarColumnasToolStripMenuItem1.Size = New System.Drawing.Size(212, 22)
        Me.OcultarColumnasToolStripMenuItem1.Text = "Mostrar/ocultar columnas"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(128, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'ConsultasToolStripMenuItem
        '
        Me.ConsultasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuscarPr})
        Me.ConsultasToolStripMenuItem.Name = "ConsultasToolStripMenuItem"
        Me.ConsultasToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.ConsultasToolStripMenuItem.Text = "Consultas"
        '
        'BuscarPr
        '
        Me.BuscarPr.Name = "BuscarPr"
        Me.BuscarPr.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.BuscarPr.Size = New System.Drawing.Size(185, 22)
        Me.BuscarPr.Text = "&Buscar Productos"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdnewtr, Me.ToolStripSeparator8, Me.tlmonsel, Me.Lblmoneda, Me.ToolStripSeparator11, Me.ToolStripButton7, Me.ToolStripButton3, Me.ToolStripSeparator1, Me.ToolStripButton1})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(800, 39)
        Me.ToolStrip2.TabIndex = 211
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'cmdnewtr
        '
        Me.cmdnewtr.Image = My.Resources.Resources.page_white
        Me.cmdnewtr.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdnewtr.Name = "cmdnewtr"
        Me.cmdnewtr.Size = New System.Drawing.Size(78, 36)
        Me.cmdnewtr.Text = "Nuevo"
        Me.cmdnewtr.ToolTipText = "Nuevo Traslado"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'tlmonsel
        '
        Me.tlmonsel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlmonea, Me.tlmoneb, Me.tlmonec})
        Me.tlmonsel.Image = My.Resources.Resources.cash
        Me.tlmonsel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlmonsel.Name = "tlmonsel"
        Me.tlmonsel.Size = New System.Drawing.Size(45, 36)
        Me.tlmonsel.ToolTipText = "Opciones de Busqueda"
        '
        'tlmonea
        '
        Me.tlmonea.Name = "tlmonea"
        Me.tlmonea.Size = New System.Drawing.Size(91, 22)
        Me.tlmonea.Text = "m1"
        '
        'tlmoneb
        '
        Me.tlmoneb.Name = "tlmoneb"
        Me.tlmoneb.Size = New System.Drawing.Size(91, 22)
        Me.tlmoneb.Text = "m2"
        '
        'tlmonec
        '
        Me.tlmonec.Name = "tlmonec"
        Me.tlmonec.Size = New System.Drawing.Size(91, 22)
        Me.tlmonec.Text = "m3"
        '
        'Lblmoneda
        '
        Me.Lblmoneda.BackColor = System.Drawing.Color.Transparent
        Me.Lblmoneda.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Lblmoneda.ForeColor = System.Drawing.Color.Maroon
        Me.Lblmoneda.Name = "Lblmoneda"
        Me.Lblmoneda.Size = New System.Drawing.Size(28, 36)
        Me.Lblmoneda.Text = "Bs."
        Me.Lblmoneda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirListaDePedidosToolStripMenuItem, Me.ImprimirListaDePedidosConHojaDeIncidenciaToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.ToolStripButton7.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(45, 36)
        Me.ToolStripButton7.ToolTipText = "Imprimir"
        '
        'ImprimirListaDePedidosToolStripMenuItem
        '
        Me.ImprimirListaDePedidosToolStripMenuItem.Name = "ImprimirListaDePedidosToolStripMenuItem"
        Me.ImprimirListaDePedidosToolStripMenuItem.Size = New System.Drawing.Size(329, 22)
        Me.ImprimirListaDePedidosToolStripMenuItem.Text = "Imprimir lista de Pedidos"
        '
        'ImprimirListaDePedidosConHojaDeIncidenciaToolStripMenuItem
        '
        Me.ImprimirListaDePedidosConHojaDeIncidenciaToolStripMenuItem.Name = "ImprimirListaDePedidosConHojaDeIncidenciaToolStripMenuItem"
        Me.ImprimirListaDePedidosConHojaDeIncidenciaToolStripMenuItem.Size = New System.Drawing.Size(329, 22)
        Me.ImprimirListaDePedidosConHojaDeIncidenciaToolStripMenuItem.Text = "Imprimir lista de Pedidos con Hoja de Incidencia"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(329, 22)
        Me.ToolStripMenuItem1.Text = "Imprimir solo Hoja de Incidencia"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton3.ToolTipText = "Exportar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Db1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 63)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 185.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(800, 491)
        Me.TableLayoutPanel1.TabIndex = 212
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label12, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label26, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lbltc1, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblc1, 1, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 474)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(768, 14)
        Me.TableLayoutPanel3.TabIndex = 214
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(185, 14)
        Me.Label12.TabIndex = 382
        Me.Label12.Text = "Cantidades"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(387, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(185, 14)
        Me.Label26.TabIndex = 385
        Me.Label26.Text = "Total Costos"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltc1
        '
        Me.lbltc1.BackColor = System.Drawing.Color.Transparent
        Me.lbltc1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbltc1.ForeColor = System.Drawing.Color.Black
        Me.lbltc1.Location = New System.Drawing.Point(579, 0)
        Me.lbltc1.Name = "lbltc1"
        Me.lbltc1.Size = New System.Drawing.Size(185, 14)
        Me.lbltc1.TabIndex = 386
        Me.lbltc1.Text = "0"
        Me.lbltc1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblc1
        '
        Me.lblc1.BackColor = System.Drawing.Color.Transparent
        Me.lblc1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblc1.ForeColor = System.Drawing.Color.Black
        Me.lblc1.Location = New System.Drawing.Point(195, 0)
        Me.lblc1.Name = "lblc1"
        Me.lblc1.Size = New System.Drawing.Size(185, 14)
        Me.lblc1.TabIndex = 389
        Me.lblc1.Text = "0"
        Me.lblc1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Db1
        '
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Db1.Location = New System.Drawing.Point(3, 188)
        Me.Db1.Name = "Db1"
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.Size = New System.Drawing.Size(794, 280)
        Me.Db1.TabIndex = 7
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TxtCosto)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.LblTipoUnidad)
        Me.Panel1.Controls.Add(Me.LblMoneydif)
        Me.Panel1.Controls.Add(Me.LblIvaTipo)
        Me.Panel1.Controls.Add(Me.LblCode)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.LblTotalExiste)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.LblExisTDepo)
        Me.Panel1.Controls.Add(Me.Txtcant)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.LblIdProveedor)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.CmdListProvee)
        Me.Panel1.Controls.Add(Me.TxtRifProveedor)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.LblProveedorName)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.LblExistenciaLocal)
        Me.Panel1.Controls.Add(Me.Label97)
        Me.Panel1.Controls.Add(Me.BtnListProducts)
        Me.Panel1.Controls.Add(Me.TxtbuscarProducto)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Lblproducto)
        Me.Panel1.Controls.Add(Me.Label84)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(794, 179)
        Me.Panel1.TabIndex = 8
        '
        'TxtCosto
        '
        Me.TxtCosto.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCosto.Location = New System.Drawing.Point(429, 136)
        Me.TxtCosto.MaxLength = 9
        Me.TxtCosto.Name = "TxtCosto"
        Me.TxtCosto.ShortcutsEnabled = False
        Me.TxtCosto.Size = New System.Drawing.Size(93, 33)
        Me.TxtCosto.TabIndex = 353
        Me.TxtCosto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.DimGray
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gold
        Me.Label6.Location = New System.Drawing.Point(323, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 41)
        Me.Label6.TabIndex = 354
        Me.Label6.Text = "Precio de Costo"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTipoUnidad
        '
        Me.LblTipoUnidad.BackColor = System.Drawing.Color.Gainsboro
        Me.LblTipoUnidad.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTipoUnidad.ForeColor = System.Drawing.Color.Navy
        Me.LblTipoUnidad.Location = New System.Drawing.Point(673, 83)
        Me.LblTipoUnidad.Name = "LblTipoUnidad"
        Me.LblTipoUnidad.Size = New System.Drawing.Size(19, 20)
        Me.LblTipoUnidad.TabIndex = 352
        Me.LblTipoUnidad.Text = "0"
        Me.LblTipoUnidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblTipoUnidad.Visible = False
        '
        'LblMoneydif
        '
        Me.LblMoneydif.BackColor = System.Drawing.Color.Gainsboro
        Me.LblMoneydif.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMoneydif.ForeColor = System.Drawing.Color.Navy
        Me.LblMoneydif.Location = New System.Drawing.Point(648, 82)
        Me.LblMoneydif.Name = "LblMoneydif"
        Me.LblMoneydif.Size = New System.Drawing.Size(19, 20)
        Me.LblMoneydif.TabIndex = 351
        Me.LblMoneydif.Text = "0"
        Me.LblMoneydif.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblMoneydif.Visible = False
        '
        'LblIvaTipo
        '
        Me.LblIvaTipo.BackColor = System.Drawing.Color.Gainsboro
        Me.LblIvaTipo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblIvaTipo.ForeColor = System.Drawing.Color.Navy
        Me.LblIvaTipo.Location = New System.Drawing.Point(623, 82)
        Me.LblIvaTipo.Name = "LblIvaTipo"
        Me.LblIvaTipo.Size = New System.Drawing.Size(19, 20)
        Me.LblIvaTipo.TabIndex = 350
        Me.LblIvaTipo.Text = "0"
        Me.LblIvaTipo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblIvaTipo.Visible = False
        '
        'LblCode
        '
        Me.LblCode.BackColor = System.Drawing.Color.Gainsboro
        Me.LblCode.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCode.ForeColor = System.Drawing.Color.Navy
        Me.LblCode.Location = New System.Drawing.Point(598, 82)
        Me.LblCode.Name = "LblCode"
        Me.LblCode.Size = New System.Drawing.Size(19, 20)
        Me.LblCode.TabIndex = 349
        Me.LblCode.Text = "0"
        Me.LblCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblCode.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 7.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Brown
        Me.Label11.Location = New System.Drawing.Point(716, 143)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 24)
        Me.Label11.TabIndex = 348
        Me.Label11.Text = "Presione Enter" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "para Incluir"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.DarkGray
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(211, 131)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(108, 20)
        Me.Label9.TabIndex = 347
        Me.Label9.Text = "Existencia Total"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblTotalExiste
        '
        Me.LblTotalExiste.BackColor = System.Drawing.Color.Gainsboro
        Me.LblTotalExiste.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotalExiste.ForeColor = System.Drawing.Color.Navy
        Me.LblTotalExiste.Location = New System.Drawing.Point(211, 152)
        Me.LblTotalExiste.Name = "LblTotalExiste"
        Me.LblTotalExiste.Size = New System.Drawing.Size(108, 20)
        Me.LblTotalExiste.TabIndex = 346
        Me.LblTotalExiste.Text = "0"
        Me.LblTotalExiste.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Silver
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(107, 131)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(98, 20)
        Me.Label3.TabIndex = 345
        Me.Label3.Text = "Ext. Depositos"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblExisTDepo
        '
        Me.LblExisTDepo.BackColor = System.Drawing.Color.Gainsboro
        Me.LblExisTDepo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblExisTDepo.ForeColor = System.Drawing.Color.Navy
        Me.LblExisTDepo.Location = New System.Drawing.Point(107, 152)
        Me.LblExisTDepo.Name = "LblExisTDepo"
        Me.LblExisTDepo.Size = New System.Drawing.Size(98, 20)
        Me.LblExisTDepo.TabIndex = 344
        Me.LblExisTDepo.Text = "0"
        Me.LblExisTDepo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txtcant
        '
        Me.Txtcant.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtcant.Location = New System.Drawing.Point(651, 136)
        Me.Txtcant.MaxLength = 9
        Me.Txtcant.Name = "Txtcant"
        Me.Txtcant.ShortcutsEnabled = False
        Me.Txtcant.Size = New System.Drawing.Size(58, 33)
        Me.Txtcant.TabIndex = 213
        Me.Txtcant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DimGray
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gold
        Me.Label1.Location = New System.Drawing.Point(528, 131)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 41)
        Me.Label1.TabIndex = 343
        Me.Label1.Text = "Cantidad Sugerida"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblIdProveedor
        '
        Me.LblIdProveedor.BackColor = System.Drawing.Color.Gainsboro
        Me.LblIdProveedor.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblIdProveedor.ForeColor = System.Drawing.Color.Navy
        Me.LblIdProveedor.Location = New System.Drawing.Point(717, 18)
        Me.LblIdProveedor.Name = "LblIdProveedor"
        Me.LblIdProveedor.Size = New System.Drawing.Size(19, 20)
        Me.LblIdProveedor.TabIndex = 342
        Me.LblIdProveedor.Text = "0"
        Me.LblIdProveedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblIdProveedor.Visible = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.DimGray
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Gold
        Me.Label7.Location = New System.Drawing.Point(21, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(108, 17)
        Me.Label7.TabIndex = 341
        Me.Label7.Text = "Rif a Buscar"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmdListProvee
        '
        Me.CmdListProvee.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdListProvee.Location = New System.Drawing.Point(130, 21)
        Me.CmdListProvee.Name = "CmdListProvee"
        Me.CmdListProvee.Size = New System.Drawing.Size(42, 44)
        Me.CmdListProvee.TabIndex = 340
        Me.CmdListProvee.Text = "..."
        Me.CmdListProvee.UseVisualStyleBackColor = True
        '
        'TxtRifProveedor
        '
        Me.TxtRifProveedor.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRifProveedor.Location = New System.Drawing.Point(21, 39)
        Me.TxtRifProveedor.MaxLength = 15
        Me.TxtRifProveedor.Name = "TxtRifProveedor"
        Me.TxtRifProveedor.Size = New System.Drawing.Size(108, 25)
        Me.TxtRifProveedor.TabIndex = 339
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Silver
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(178, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(589, 20)
        Me.Label8.TabIndex = 338
        Me.Label8.Text = "Nombre del Proveedor"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblProveedorName
        '
        Me.LblProveedorName.BackColor = System.Drawing.Color.Gainsboro
        Me.LblProveedorName.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblProveedorName.ForeColor = System.Drawing.Color.Navy
        Me.LblProveedorName.Location = New System.Drawing.Point(178, 39)
        Me.LblProveedorName.Name = "LblProveedorName"
        Me.LblProveedorName.Size = New System.Drawing.Size(589, 20)
        Me.LblProveedorName.TabIndex = 337
        Me.LblProveedorName.Text = "Observa"
        Me.LblProveedorName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Silver
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(21, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 20)
        Me.Label5.TabIndex = 336
        Me.Label5.Text = "Exist. Local"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblExistenciaLocal
        '
        Me.LblExistenciaLocal.BackColor = System.Drawing.Color.Gainsboro
        Me.LblExistenciaLocal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblExistenciaLocal.ForeColor = System.Drawing.Color.Navy
        Me.LblExistenciaLocal.Location = New System.Drawing.Point(21, 152)
        Me.LblExistenciaLocal.Name = "LblExistenciaLocal"
        Me.LblExistenciaLocal.Size = New System.Drawing.Size(80, 20)
        Me.LblExistenciaLocal.TabIndex = 335
        Me.LblExistenciaLocal.Text = "0"
        Me.LblExistenciaLocal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label97
        '
        Me.Label97.BackColor = System.Drawing.Color.DimGray
        Me.Label97.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.Gold
        Me.Label97.Location = New System.Drawing.Point(21, 86)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(108, 17)
        Me.Label97.TabIndex = 333
        Me.Label97.Text = "Código a Buscar"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnListProducts
        '
        Me.BtnListProducts.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnListProducts.Location = New System.Drawing.Point(130, 85)
        Me.BtnListProducts.Name = "BtnListProducts"
        Me.BtnListProducts.Size = New System.Drawing.Size(42, 44)
        Me.BtnListProducts.TabIndex = 332
        Me.BtnListProducts.Text = "..."
        Me.BtnListProducts.UseVisualStyleBackColor = True
        '
        'TxtbuscarProducto
        '
        Me.TxtbuscarProducto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtbuscarProducto.Location = New System.Drawing.Point(21, 103)
        Me.TxtbuscarProducto.MaxLength = 15
        Me.TxtbuscarProducto.Name = "TxtbuscarProducto"
        Me.TxtbuscarProducto.Size = New System.Drawing.Size(108, 25)
        Me.TxtbuscarProducto.TabIndex = 331
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Brown
        Me.Label4.Location = New System.Drawing.Point(10, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 19)
        Me.Label4.TabIndex = 125
        Me.Label4.Text = "Producto"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Silver
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(178, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(589, 20)
        Me.Label2.TabIndex = 124
        Me.Label2.Text = "Descripción del producto"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lblproducto
        '
        Me.Lblproducto.BackColor = System.Drawing.Color.Gainsboro
        Me.Lblproducto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblproducto.ForeColor = System.Drawing.Color.Navy
        Me.Lblproducto.Location = New System.Drawing.Point(178, 103)
        Me.Lblproducto.Name = "Lblproducto"
        Me.Lblproducto.Size = New System.Drawing.Size(589, 20)
        Me.Lblproducto.TabIndex = 123
        Me.Lblproducto.Text = "Observa"
        Me.Lblproducto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.Font = New System.Drawing.Font("Segoe UI", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.Brown
        Me.Label84.Location = New System.Drawing.Point(5, 0)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(75, 19)
        Me.Label84.TabIndex = 120
        Me.Label84.Text = "Proveedor"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.lightning_add
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Obtener sugerencias de pedidos desde analisis de compras"
        '
        'FrmProveedor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 554)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmProveedor"
        Me.Text = "Formulario de Proveedor"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsultasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BuscarPr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdnewtr As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LblExistenciaLocal As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents BtnListProducts As System.Windows.Forms.Button
    Friend WithEvents TxtbuscarProducto As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Lblproducto As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CmdListProvee As System.Windows.Forms.Button
    Friend WithEvents TxtRifProveedor As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LblProveedorName As System.Windows.Forms.Label
    Friend WithEvents LblIdProveedor As System.Windows.Forms.Label
    Friend WithEvents tlmonsel As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tlmonea As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlmoneb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlmonec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Lblmoneda As System.Windows.Forms.ToolStripLabel
    Friend WithEvents OcultarColumnasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OcultarColumnasToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LblTotalExiste As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblExisTDepo As System.Windows.Forms.Label
    Friend WithEvents Txtcant As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lbltc1 As System.Windows.Forms.Label
    Friend WithEvents lblc1 As System.Windows.Forms.Label
    Friend WithEvents LblCode As System.Windows.Forms.Label
    Friend WithEvents LblMoneydif As System.Windows.Forms.Label
    Friend WithEvents LblIvaTipo As System.Windows.Forms.Label
    Friend WithEvents LblTipoUnidad As System.Windows.Forms.Label
    Friend WithEvents TxtCosto As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ImprimirListaDePedidosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirListaDePedidosConHojaDeIncidenciaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
End Class
