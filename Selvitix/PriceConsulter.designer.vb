<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriceConsulter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PriceConsulter))
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.tFadeOut = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.mc1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ColorDeFondoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefinirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarSerialesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InventariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ServiciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EtiquetasCodiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TicketNumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuticketqr = New System.Windows.Forms.ToolStripMenuItem()
        Me.InventarioYCódigoPesoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MostrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Precio1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Precio2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Precio3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Precio4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrecioPrincipalEnMonedaSecundariaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PublicidadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MostrarPublicidadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DevolverTodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbltitulodeprice = New System.Windows.Forms.Label()
        Me.lblcodigo = New System.Windows.Forms.Label()
        Me.lblmode = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblref = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblOtr2 = New System.Windows.Forms.Label()
        Me.Lblp2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbliva = New System.Windows.Forms.Label()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lblotr1 = New System.Windows.Forms.Label()
        Me.Lblp1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblsiniva = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblpvp = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlp1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pb1 = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbldetalle = New System.Windows.Forms.Label()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.pic1 = New System.Windows.Forms.PictureBox()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.tpb7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblespcolor1 = New System.Windows.Forms.Label()
        Me.lblmonedasecond = New System.Windows.Forms.Label()
        Me.lblmonedamain = New System.Windows.Forms.Label()
        Me.lblgarantia = New System.Windows.Forms.Label()
        Me.LBLtel = New System.Windows.Forms.Label()
        Me.lblmed = New System.Windows.Forms.Label()
        Me.lbldir = New System.Windows.Forms.Label()
        Me.lbleiva = New System.Windows.Forms.Label()
        Me.lblrif = New System.Windows.Forms.Label()
        Me.lblprecio = New System.Windows.Forms.Label()
        Me.lblname = New System.Windows.Forms.Label()
        Me.pb2 = New System.Windows.Forms.PictureBox()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer7 = New System.Windows.Forms.Timer(Me.components)
        Me.mc1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.tlp1.SuspendLayout()
        CType(Me.pb1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpb7.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.pb2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer4
        '
        '
        'tFadeOut
        '
        Me.tFadeOut.Interval = 20
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 10000
        '
        'mc1
        '
        Me.mc1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ColorDeFondoToolStripMenuItem, Me.EditarSerialesToolStripMenuItem, Me.PreciosToolStripMenuItem, Me.PublicidadToolStripMenuItem, Me.ToolStripSeparator1, Me.DevolverTodosToolStripMenuItem})
        Me.mc1.Name = "cm1"
        Me.mc1.Size = New System.Drawing.Size(173, 120)
        '
        'ColorDeFondoToolStripMenuItem
        '
        Me.ColorDeFondoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefinirToolStripMenuItem})
        Me.ColorDeFondoToolStripMenuItem.Name = "ColorDeFondoToolStripMenuItem"
        Me.ColorDeFondoToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.ColorDeFondoToolStripMenuItem.Text = "Color de Fondo"
        '
        'DefinirToolStripMenuItem
        '
        Me.DefinirToolStripMenuItem.Name = "DefinirToolStripMenuItem"
        Me.DefinirToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.DefinirToolStripMenuItem.Text = "Definir"
        '
        'EditarSerialesToolStripMenuItem
        '
        Me.EditarSerialesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InventariosToolStripMenuItem, Me.ServiciosToolStripMenuItem, Me.EtiquetasCodiToolStripMenuItem, Me.TicketNumToolStripMenuItem, Me.mnuticketqr, Me.InventarioYCódigoPesoToolStripMenuItem})
        Me.EditarSerialesToolStripMenuItem.Name = "EditarSerialesToolStripMenuItem"
        Me.EditarSerialesToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.EditarSerialesToolStripMenuItem.Text = "Modo de Consulta"
        '
        'InventariosToolStripMenuItem
        '
        Me.InventariosToolStripMenuItem.Checked = True
        Me.InventariosToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.InventariosToolStripMenuItem.Name = "InventariosToolStripMenuItem"
        Me.InventariosToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.InventariosToolStripMenuItem.Text = "Inventarios"
        '
        'ServiciosToolStripMenuItem
        '
        Me.ServiciosToolStripMenuItem.Name = "ServiciosToolStripMenuItem"
        Me.ServiciosToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.ServiciosToolStripMenuItem.Text = "Servicios"
        '
        'EtiquetasCodiToolStripMenuItem
        '
        Me.EtiquetasCodiToolStripMenuItem.Name = "EtiquetasCodiToolStripMenuItem"
        Me.EtiquetasCodiToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.EtiquetasCodiToolStripMenuItem.Text = "Código - Peso"
        '
        'TicketNumToolStripMenuItem
        '
        Me.TicketNumToolStripMenuItem.Name = "TicketNumToolStripMenuItem"
        Me.TicketNumToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.TicketNumToolStripMenuItem.Text = "Ticket - Número"
        '
        'mnuticketqr
        '
        Me.mnuticketqr.Name = "mnuticketqr"
        Me.mnuticketqr.Size = New System.Drawing.Size(214, 22)
        Me.mnuticketqr.Text = "Ticket QR"
        '
        'InventarioYCódigoPesoToolStripMenuItem
        '
        Me.InventarioYCódigoPesoToolStripMenuItem.Name = "InventarioYCódigoPesoToolStripMenuItem"
        Me.InventarioYCódigoPesoToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.InventarioYCódigoPesoToolStripMenuItem.Text = "Inventario y Código - Peso"
        '
        'PreciosToolStripMenuItem
        '
        Me.PreciosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MostrToolStripMenuItem, Me.PrecioPrincipalEnMonedaSecundariaToolStripMenuItem})
        Me.PreciosToolStripMenuItem.Name = "PreciosToolStripMenuItem"
        Me.PreciosToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.PreciosToolStripMenuItem.Text = "Precios"
        '
        'MostrToolStripMenuItem
        '
        Me.MostrToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Precio1ToolStripMenuItem, Me.Precio2ToolStripMenuItem, Me.Precio3ToolStripMenuItem, Me.Precio4ToolStripMenuItem})
        Me.MostrToolStripMenuItem.Name = "MostrToolStripMenuItem"
        Me.MostrToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.MostrToolStripMenuItem.Text = "Mostrar solo el Precio"
        '
        'Precio1ToolStripMenuItem
        '
        Me.Precio1ToolStripMenuItem.Name = "Precio1ToolStripMenuItem"
        Me.Precio1ToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.Precio1ToolStripMenuItem.Text = "Precio 1"
        '
        'Precio2ToolStripMenuItem
        '
        Me.Precio2ToolStripMenuItem.Name = "Precio2ToolStripMenuItem"
        Me.Precio2ToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.Precio2ToolStripMenuItem.Text = "Precio 2"
        '
        'Precio3ToolStripMenuItem
        '
        Me.Precio3ToolStripMenuItem.Name = "Precio3ToolStripMenuItem"
        Me.Precio3ToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.Precio3ToolStripMenuItem.Text = "Precio 3"
        '
        'Precio4ToolStripMenuItem
        '
        Me.Precio4ToolStripMenuItem.Name = "Precio4ToolStripMenuItem"
        Me.Precio4ToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.Precio4ToolStripMenuItem.Text = "Precio 4"
        '
        'PrecioPrincipalEnMonedaSecundariaToolStripMenuItem
        '
        Me.PrecioPrincipalEnMonedaSecundariaToolStripMenuItem.Name = "PrecioPrincipalEnMonedaSecundariaToolStripMenuItem"
        Me.PrecioPrincipalEnMonedaSecundariaToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.PrecioPrincipalEnMonedaSecundariaToolStripMenuItem.Text = "Precio principal en moneda secundaria"
        '
        'PublicidadToolStripMenuItem
        '
        Me.PublicidadToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MostrarPublicidadToolStripMenuItem})
        Me.PublicidadToolStripMenuItem.Name = "PublicidadToolStripMenuItem"
        Me.PublicidadToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.PublicidadToolStripMenuItem.Text = "Publicidad"
        '
        'MostrarPublicidadToolStripMenuItem
        '
        Me.MostrarPublicidadToolStripMenuItem.Name = "MostrarPublicidadToolStripMenuItem"
        Me.MostrarPublicidadToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.MostrarPublicidadToolStripMenuItem.Text = "Mostrar Publicidad"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(169, 6)
        '
        'DevolverTodosToolStripMenuItem
        '
        Me.DevolverTodosToolStripMenuItem.Name = "DevolverTodosToolStripMenuItem"
        Me.DevolverTodosToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.DevolverTodosToolStripMenuItem.Text = "Cerrar"
        '
        'ToolTip1
        '
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Checked = True
        Me.ToolStripMenuItem1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(214, 22)
        Me.ToolStripMenuItem1.Text = "Inventarios"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(109, 22)
        Me.ToolStripMenuItem2.Text = "Definir"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2})
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(172, 22)
        Me.ToolStripMenuItem3.Text = "Color de Fondo"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripMenuItem10, Me.ToolStripMenuItem17, Me.ToolStripSeparator2, Me.ToolStripMenuItem19})
        Me.ContextMenuStrip1.Name = "cm1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(173, 120)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9})
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(172, 22)
        Me.ToolStripMenuItem4.Text = "Modo de Consulta"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(214, 22)
        Me.ToolStripMenuItem5.Text = "Servicios"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(214, 22)
        Me.ToolStripMenuItem6.Text = "Código - Peso"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(214, 22)
        Me.ToolStripMenuItem7.Text = "Ticket - Número"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(214, 22)
        Me.ToolStripMenuItem8.Text = "Ticket QR"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(214, 22)
        Me.ToolStripMenuItem9.Text = "Inventario y Código - Peso"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem11, Me.ToolStripMenuItem16})
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(172, 22)
        Me.ToolStripMenuItem10.Text = "Precios"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.ToolStripMenuItem14, Me.ToolStripMenuItem15})
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(279, 22)
        Me.ToolStripMenuItem11.Text = "Mostrar solo el Precio"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(116, 22)
        Me.ToolStripMenuItem12.Text = "Precio 1"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(116, 22)
        Me.ToolStripMenuItem13.Text = "Precio 2"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(116, 22)
        Me.ToolStripMenuItem14.Text = "Precio 3"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(116, 22)
        Me.ToolStripMenuItem15.Text = "Precio 4"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(279, 22)
        Me.ToolStripMenuItem16.Text = "Precio principal en moneda secundaria"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem18})
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(172, 22)
        Me.ToolStripMenuItem17.Text = "Publicidad"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(174, 22)
        Me.ToolStripMenuItem18.Text = "Mostrar Publicidad"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(169, 6)
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(172, 22)
        Me.ToolStripMenuItem19.Text = "Cerrar"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Chartreuse
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(765, 78)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.66372!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.33628!))
        Me.TableLayoutPanel5.Controls.Add(Me.lbltitulodeprice, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lblcodigo, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lblmode, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel5, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(565, 64)
        Me.TableLayoutPanel5.TabIndex = 9
        '
        'lbltitulodeprice
        '
        Me.lbltitulodeprice.AutoSize = True
        Me.lbltitulodeprice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltitulodeprice.Font = New System.Drawing.Font("Arial", 28.0!, System.Drawing.FontStyle.Bold)
        Me.lbltitulodeprice.Location = New System.Drawing.Point(3, 22)
        Me.lbltitulodeprice.Name = "lbltitulodeprice"
        Me.lbltitulodeprice.Size = New System.Drawing.Size(365, 42)
        Me.lbltitulodeprice.TabIndex = 3
        Me.lbltitulodeprice.Text = "Label1"
        Me.lbltitulodeprice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcodigo
        '
        Me.lblcodigo.AutoSize = True
        Me.lblcodigo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcodigo.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodigo.Location = New System.Drawing.Point(374, 22)
        Me.lblcodigo.Name = "lblcodigo"
        Me.lblcodigo.Size = New System.Drawing.Size(188, 42)
        Me.lblcodigo.TabIndex = 2
        Me.lblcodigo.Text = "lblcodigo"
        Me.lblcodigo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblmode
        '
        Me.lblmode.AutoSize = True
        Me.lblmode.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblmode.Location = New System.Drawing.Point(519, 0)
        Me.lblmode.Name = "lblmode"
        Me.lblmode.Size = New System.Drawing.Size(43, 22)
        Me.lblmode.TabIndex = 4
        Me.lblmode.Text = "Código:"
        Me.lblmode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Controls.Add(Me.lblref)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(365, 16)
        Me.Panel5.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(-3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Referencia:"
        '
        'lblref
        '
        Me.lblref.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblref.Location = New System.Drawing.Point(66, -3)
        Me.lblref.Name = "lblref"
        Me.lblref.Size = New System.Drawing.Size(60, 19)
        Me.lblref.TabIndex = 5
        Me.lblref.Text = "Label1"
        Me.lblref.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel11, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel10, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel9, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel7, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 188)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.84746!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 49.15254!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(565, 59)
        Me.TableLayoutPanel3.TabIndex = 8
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 2
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.LblOtr2, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Lblp2, 0, 0)
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(285, 33)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 1
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(277, 23)
        Me.TableLayoutPanel11.TabIndex = 105
        '
        'LblOtr2
        '
        Me.LblOtr2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblOtr2.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.LblOtr2.Location = New System.Drawing.Point(141, 0)
        Me.LblOtr2.Name = "LblOtr2"
        Me.LblOtr2.Size = New System.Drawing.Size(133, 23)
        Me.LblOtr2.TabIndex = 8
        Me.LblOtr2.Text = "Label1"
        Me.LblOtr2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lblp2
        '
        Me.Lblp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lblp2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Lblp2.Location = New System.Drawing.Point(3, 0)
        Me.Lblp2.Name = "Lblp2"
        Me.Lblp2.Size = New System.Drawing.Size(132, 23)
        Me.Lblp2.TabIndex = 9
        Me.Lblp2.Text = "Precio Sin"
        Me.Lblp2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 2
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 53.98551!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 46.01449!))
        Me.TableLayoutPanel10.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lbliva, 1, 0)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(3, 33)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(276, 23)
        Me.TableLayoutPanel10.TabIndex = 104
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(143, 23)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Precio Sin"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbliva
        '
        Me.lbliva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbliva.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lbliva.Location = New System.Drawing.Point(152, 0)
        Me.lbliva.Name = "lbliva"
        Me.lbliva.Size = New System.Drawing.Size(121, 23)
        Me.lbliva.TabIndex = 13
        Me.lbliva.Text = "Label1"
        Me.lbliva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.Lblotr1, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Lblp1, 0, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(285, 3)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(277, 24)
        Me.TableLayoutPanel9.TabIndex = 103
        '
        'Lblotr1
        '
        Me.Lblotr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lblotr1.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Lblotr1.Location = New System.Drawing.Point(141, 0)
        Me.Lblotr1.Name = "Lblotr1"
        Me.Lblotr1.Size = New System.Drawing.Size(133, 24)
        Me.Lblotr1.TabIndex = 8
        Me.Lblotr1.Text = "Label1"
        Me.Lblotr1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lblp1
        '
        Me.Lblp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lblp1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Lblp1.Location = New System.Drawing.Point(3, 0)
        Me.Lblp1.Name = "Lblp1"
        Me.Lblp1.Size = New System.Drawing.Size(132, 24)
        Me.Lblp1.TabIndex = 9
        Me.Lblp1.Text = "Precio Sin"
        Me.Lblp1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 53.98551!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 46.01449!))
        Me.TableLayoutPanel7.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.lblsiniva, 1, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(276, 24)
        Me.TableLayoutPanel7.TabIndex = 102
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(143, 24)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Precio Sin"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblsiniva
        '
        Me.lblsiniva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblsiniva.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblsiniva.Location = New System.Drawing.Point(152, 0)
        Me.lblsiniva.Name = "lblsiniva"
        Me.lblsiniva.Size = New System.Drawing.Size(121, 24)
        Me.lblsiniva.TabIndex = 8
        Me.lblsiniva.Text = "Label1"
        Me.lblsiniva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 565.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.lblpvp, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 73)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 74.31193!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.68807!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(565, 109)
        Me.TableLayoutPanel6.TabIndex = 10
        '
        'lblpvp
        '
        Me.lblpvp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpvp.Font = New System.Drawing.Font("Arial", 60.0!, System.Drawing.FontStyle.Bold)
        Me.lblpvp.ForeColor = System.Drawing.Color.Gold
        Me.lblpvp.Location = New System.Drawing.Point(3, 0)
        Me.lblpvp.Name = "lblpvp"
        Me.lblpvp.Size = New System.Drawing.Size(559, 81)
        Me.lblpvp.TabIndex = 7
        Me.lblpvp.Text = "1900.00"
        Me.lblpvp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel6, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(185, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 115.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(571, 250)
        Me.TableLayoutPanel2.TabIndex = 94
        '
        'tlp1
        '
        Me.tlp1.ColumnCount = 2
        Me.tlp1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 182.0!))
        Me.tlp1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp1.Controls.Add(Me.pb1, 0, 0)
        Me.tlp1.Controls.Add(Me.TableLayoutPanel2, 1, 0)
        Me.tlp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp1.Location = New System.Drawing.Point(3, 3)
        Me.tlp1.Name = "tlp1"
        Me.tlp1.RowCount = 1
        Me.tlp1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp1.Size = New System.Drawing.Size(759, 256)
        Me.tlp1.TabIndex = 99
        '
        'pb1
        '
        Me.pb1.Location = New System.Drawing.Point(3, 3)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(176, 200)
        Me.pb1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pb1.TabIndex = 93
        Me.pb1.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.ListBox1)
        Me.Panel4.Controls.Add(Me.txtsearch)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 536)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(968, 14)
        Me.Panel4.TabIndex = 8
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(125, -10)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(19, 30)
        Me.ListBox1.TabIndex = 6
        Me.ListBox1.Visible = False
        '
        'txtsearch
        '
        Me.txtsearch.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtsearch.Location = New System.Drawing.Point(0, 0)
        Me.txtsearch.MaxLength = 1000
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(119, 20)
        Me.txtsearch.TabIndex = 1
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lbldetalle, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tlp1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 81)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 262.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(765, 341)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lbldetalle
        '
        Me.lbldetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldetalle.Font = New System.Drawing.Font("Arial", 23.0!, System.Drawing.FontStyle.Bold)
        Me.lbldetalle.Location = New System.Drawing.Point(3, 262)
        Me.lbldetalle.Name = "lbldetalle"
        Me.lbldetalle.Size = New System.Drawing.Size(759, 79)
        Me.lbldetalle.TabIndex = 1
        Me.lbldetalle.Text = "Label1"
        Me.lbldetalle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 1
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel1, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(55, 3)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 3
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 347.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(771, 504)
        Me.TableLayoutPanel8.TabIndex = 0
        '
        'pic1
        '
        Me.pic1.Location = New System.Drawing.Point(6, 106)
        Me.pic1.Name = "pic1"
        Me.pic1.Size = New System.Drawing.Size(113, 118)
        Me.pic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pic1.TabIndex = 3
        Me.pic1.TabStop = False
        Me.pic1.Visible = False
        '
        'Timer3
        '
        '
        'Timer5
        '
        Me.Timer5.Enabled = True
        Me.Timer5.Interval = 10000
        '
        'tpb7
        '
        Me.tpb7.ColumnCount = 3
        Me.tpb7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tpb7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 777.0!))
        Me.tpb7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tpb7.Controls.Add(Me.TableLayoutPanel8, 1, 0)
        Me.tpb7.Location = New System.Drawing.Point(150, 101)
        Me.tpb7.Name = "tpb7"
        Me.tpb7.RowCount = 1
        Me.tpb7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tpb7.Size = New System.Drawing.Size(882, 510)
        Me.tpb7.TabIndex = 1
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 99.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.pb2, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 87.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(968, 87)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblespcolor1)
        Me.Panel2.Controls.Add(Me.lblmonedasecond)
        Me.Panel2.Controls.Add(Me.lblmonedamain)
        Me.Panel2.Controls.Add(Me.lblgarantia)
        Me.Panel2.Controls.Add(Me.LBLtel)
        Me.Panel2.Controls.Add(Me.lblmed)
        Me.Panel2.Controls.Add(Me.lbldir)
        Me.Panel2.Controls.Add(Me.lbleiva)
        Me.Panel2.Controls.Add(Me.lblrif)
        Me.Panel2.Controls.Add(Me.lblprecio)
        Me.Panel2.Controls.Add(Me.lblname)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(102, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(863, 81)
        Me.Panel2.TabIndex = 4
        '
        'lblespcolor1
        '
        Me.lblespcolor1.BackColor = System.Drawing.Color.Aqua
        Me.lblespcolor1.Location = New System.Drawing.Point(392, 51)
        Me.lblespcolor1.Name = "lblespcolor1"
        Me.lblespcolor1.Size = New System.Drawing.Size(39, 13)
        Me.lblespcolor1.TabIndex = 13
        Me.lblespcolor1.Visible = False
        '
        'lblmonedasecond
        '
        Me.lblmonedasecond.AutoSize = True
        Me.lblmonedasecond.Location = New System.Drawing.Point(361, 33)
        Me.lblmonedasecond.Name = "lblmonedasecond"
        Me.lblmonedasecond.Size = New System.Drawing.Size(18, 13)
        Me.lblmonedasecond.TabIndex = 12
        Me.lblmonedasecond.Text = "bs"
        Me.lblmonedasecond.Visible = False
        '
        'lblmonedamain
        '
        Me.lblmonedamain.AutoSize = True
        Me.lblmonedamain.Location = New System.Drawing.Point(361, 16)
        Me.lblmonedamain.Name = "lblmonedamain"
        Me.lblmonedamain.Size = New System.Drawing.Size(18, 13)
        Me.lblmonedamain.TabIndex = 11
        Me.lblmonedamain.Text = "bs"
        Me.lblmonedamain.Visible = False
        '
        'lblgarantia
        '
        Me.lblgarantia.AutoSize = True
        Me.lblgarantia.Location = New System.Drawing.Point(269, 62)
        Me.lblgarantia.Name = "lblgarantia"
        Me.lblgarantia.Size = New System.Drawing.Size(34, 13)
        Me.lblgarantia.TabIndex = 10
        Me.lblgarantia.Text = "garan"
        Me.lblgarantia.Visible = False
        '
        'LBLtel
        '
        Me.LBLtel.AutoSize = True
        Me.LBLtel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLtel.ForeColor = System.Drawing.Color.Gainsboro
        Me.LBLtel.Location = New System.Drawing.Point(5, 64)
        Me.LBLtel.Name = "LBLtel"
        Me.LBLtel.Size = New System.Drawing.Size(87, 15)
        Me.LBLtel.TabIndex = 5
        Me.LBLtel.Text = "rif de empresa"
        '
        'lblmed
        '
        Me.lblmed.AutoSize = True
        Me.lblmed.Location = New System.Drawing.Point(269, 48)
        Me.lblmed.Name = "lblmed"
        Me.lblmed.Size = New System.Drawing.Size(27, 13)
        Me.lblmed.TabIndex = 9
        Me.lblmed.Text = "med"
        Me.lblmed.Visible = False
        '
        'lbldir
        '
        Me.lbldir.AutoSize = True
        Me.lbldir.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldir.Location = New System.Drawing.Point(5, 48)
        Me.lbldir.Name = "lbldir"
        Me.lbldir.Size = New System.Drawing.Size(89, 16)
        Me.lbldir.TabIndex = 4
        Me.lbldir.Text = "rif de empresa"
        '
        'lbleiva
        '
        Me.lbleiva.AutoSize = True
        Me.lbleiva.Location = New System.Drawing.Point(272, 33)
        Me.lbleiva.Name = "lbleiva"
        Me.lbleiva.Size = New System.Drawing.Size(24, 13)
        Me.lbleiva.TabIndex = 8
        Me.lbleiva.Text = "iva."
        Me.lbleiva.Visible = False
        '
        'lblrif
        '
        Me.lblrif.AutoSize = True
        Me.lblrif.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrif.Location = New System.Drawing.Point(5, 29)
        Me.lblrif.Name = "lblrif"
        Me.lblrif.Size = New System.Drawing.Size(117, 19)
        Me.lblrif.TabIndex = 3
        Me.lblrif.Text = "rif de empresa"
        '
        'lblprecio
        '
        Me.lblprecio.AutoSize = True
        Me.lblprecio.Location = New System.Drawing.Point(269, 16)
        Me.lblprecio.Name = "lblprecio"
        Me.lblprecio.Size = New System.Drawing.Size(18, 13)
        Me.lblprecio.TabIndex = 7
        Me.lblprecio.Text = "bs"
        Me.lblprecio.Visible = False
        '
        'lblname
        '
        Me.lblname.AutoSize = True
        Me.lblname.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblname.ForeColor = System.Drawing.Color.Yellow
        Me.lblname.Location = New System.Drawing.Point(3, 2)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(131, 32)
        Me.lblname.TabIndex = 2
        Me.lblname.Text = "Empresa"
        '
        'pb2
        '
        Me.pb2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb2.Location = New System.Drawing.Point(3, 3)
        Me.pb2.Name = "pb2"
        Me.pb2.Size = New System.Drawing.Size(93, 81)
        Me.pb2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb2.TabIndex = 94
        Me.pb2.TabStop = False
        Me.ToolTip2.SetToolTip(Me.pb2, "Pulse Aqui para Salir")
        '
        'Timer6
        '
        Me.Timer6.Interval = 10000
        '
        'Timer7
        '
        Me.Timer7.Interval = 20
        '
        'PriceConsulter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.ClientSize = New System.Drawing.Size(968, 550)
        Me.Controls.Add(Me.pic1)
        Me.Controls.Add(Me.tpb7)
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Controls.Add(Me.Panel4)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PriceConsulter"
        Me.Text = "Consulta de Precios"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.mc1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.tlp1.ResumeLayout(False)
        CType(Me.pb1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpb7.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.pb2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents tFadeOut As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents mc1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ColorDeFondoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefinirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditarSerialesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InventariosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ServiciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EtiquetasCodiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TicketNumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuticketqr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InventarioYCódigoPesoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MostrToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Precio1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Precio2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Precio3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Precio4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrecioPrincipalEnMonedaSecundariaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PublicidadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MostrarPublicidadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DevolverTodosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbltitulodeprice As System.Windows.Forms.Label
    Friend WithEvents lblcodigo As System.Windows.Forms.Label
    Friend WithEvents lblmode As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblref As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbliva As System.Windows.Forms.Label
    Friend WithEvents lblsiniva As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblpvp As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pb1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents txtsearch As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbldetalle As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents tpb7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblespcolor1 As System.Windows.Forms.Label
    Friend WithEvents lblmonedasecond As System.Windows.Forms.Label
    Friend WithEvents lblmonedamain As System.Windows.Forms.Label
    Friend WithEvents lblgarantia As System.Windows.Forms.Label
    Friend WithEvents LBLtel As System.Windows.Forms.Label
    Friend WithEvents lblmed As System.Windows.Forms.Label
    Friend WithEvents lbldir As System.Windows.Forms.Label
    Friend WithEvents lbleiva As System.Windows.Forms.Label
    Friend WithEvents lblrif As System.Windows.Forms.Label
    Friend WithEvents lblprecio As System.Windows.Forms.Label
    Friend WithEvents lblname As System.Windows.Forms.Label
    Friend WithEvents pb2 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents Timer6 As System.Windows.Forms.Timer
    Friend WithEvents Timer7 As System.Windows.Forms.Timer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Lblp2 As System.Windows.Forms.Label
    Friend WithEvents LblOtr2 As System.Windows.Forms.Label
    Friend WithEvents Lblp1 As System.Windows.Forms.Label
    Friend WithEvents Lblotr1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
End Class
