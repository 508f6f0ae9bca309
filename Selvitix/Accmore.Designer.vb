Partial Class Accmore
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Accmore))
        Me.dbchargue = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlq = New System.Windows.Forms.ToolStripDropDownButton()
        Me.NoFiltrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FiltrarPorAgotadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FiltrarPorExistenciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlfiltro = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.QueContengaLaPalabraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DepartamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubDepartamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarcaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProveedorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtrasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.TodosLosProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblavise = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlopccion = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefinirUnPorcentajeDeDescuentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComisiónesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefinirUnPorcentajeDeComisiónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AumentarPreciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorcentajeSobrePreciosDeVentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AumentarPorcentajeSobrePrecioDeVenta1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AumentarPorcentajeSobrePrecioDeVenta2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AumentarPorcentajeSobrePrecioDeVenta3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AumentarPorcentajeSobrePrecioDeVenta4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AumentarPorcentajeSobrePrecioDeVenta5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisminuirPreciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstablecerPreciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefinirSoloElPrecioDeCostoFacturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefinirTodosLosPreciosDeVentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefinirSoloElPrecioDeVenta1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.DefinirPrecioIgualAOtroPrecioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpuestoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefinirTodosAExentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefinirTodosAIVA1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefinirTodosAIVA2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefinirTodosAIVA3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonedaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudefine1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudefine2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudefine3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExistenciaAgotadaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefinirUnMontoMínimoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GananciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorregirErroresEnElDeGananciaTodosLosPreciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuGanSobreGan = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedondearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AplicarUnRedondeoTodosLosPreciosDeVentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AjustarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AqToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuajustacostomonedasx = New System.Windows.Forms.ToolStripMenuItem()
        Me.AjustarLosCostosPorRecoversióndividirEntreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtrosCostosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefinirDeCostoDirectoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefinirDeCostoIndirectoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarProductosSinMovimientoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TipoDeUnidadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarTipoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblqueencontre = New System.Windows.Forms.ToolStripLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlypanel = New System.Windows.Forms.TableLayoutPanel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.pb1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.tl1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.chktodos = New System.Windows.Forms.CheckBox()
        Me.lblacciones = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.lblwhat = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlapplic = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlprint = New System.Windows.Forms.ToolStripButton()
        Me.tlexport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.lblaa1 = New System.Windows.Forms.ToolStripLabel()
        Me.txtfilt1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblaa2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtfilt2 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlcheck = New System.Windows.Forms.ToolStripButton()
        Me.lblresultado = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.lbliddepart = New System.Windows.Forms.ToolStripLabel()
        CType(Me.dbchargue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.tlypanel.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'dbchargue
        '
        Me.dbchargue.AllowUserToAddRows = False
        Me.dbchargue.AllowUserToDeleteRows = False
        Me.dbchargue.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbchargue.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.dbchargue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbchargue.Location = New System.Drawing.Point(3, 147)
        Me.dbchargue.MultiSelect = False
        Me.dbchargue.Name = "dbchargue"
        Me.dbchargue.ReadOnly = True
        Me.dbchargue.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbchargue.Size = New System.Drawing.Size(697, 263)
        Me.dbchargue.TabIndex = 7
        '
        'Column6
        '
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlq, Me.tlfiltro, Me.ToolStripButton2, Me.lblavise, Me.ToolStripSeparator2, Me.tlopccion, Me.lblqueencontre})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(697, 39)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 213
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlq
        '
        Me.tlq.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlq.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NoFiltrarToolStripMenuItem, Me.FiltrarPorAgotadosToolStripMenuItem, Me.FiltrarPorExistenciaToolStripMenuItem})
        Me.tlq.Image = Global.Selvitix.My.Resources.Resources.otro
        Me.tlq.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlq.Name = "tlq"
        Me.tlq.Size = New System.Drawing.Size(45, 36)
        Me.tlq.Text = "ToolStripButton1"
        Me.tlq.ToolTipText = "Filtrar Busqueda"
        '
        'NoFiltrarToolStripMenuItem
        '
        Me.NoFiltrarToolStripMenuItem.Name = "NoFiltrarToolStripMenuItem"
        Me.NoFiltrarToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.NoFiltrarToolStripMenuItem.Text = "No filtrar"
        '
        'FiltrarPorAgotadosToolStripMenuItem
        '
        Me.FiltrarPorAgotadosToolStripMenuItem.Name = "FiltrarPorAgotadosToolStripMenuItem"
        Me.FiltrarPorAgotadosToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.FiltrarPorAgotadosToolStripMenuItem.Text = "Filtrar por Agotados"
        '
        'FiltrarPorExistenciaToolStripMenuItem
        '
        Me.FiltrarPorExistenciaToolStripMenuItem.Name = "FiltrarPorExistenciaToolStripMenuItem"
        Me.FiltrarPorExistenciaToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.FiltrarPorExistenciaToolStripMenuItem.Text = "Filtrar por Existencia"
        '
        'tlfiltro
        '
        Me.tlfiltro.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlfiltro.ForeColor = System.Drawing.Color.Maroon
        Me.tlfiltro.Name = "tlfiltro"
        Me.tlfiltro.Size = New System.Drawing.Size(60, 36)
        Me.tlfiltro.Text = "Sin Filtrar"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QueContengaLaPalabraToolStripMenuItem, Me.DepartamentoToolStripMenuItem, Me.SubDepartamentoToolStripMenuItem, Me.MarcaToolStripMenuItem, Me.ProveedorToolStripMenuItem, Me.ExtrasToolStripMenuItem, Me.ExtrasToolStripMenuItem1, Me.ToolStripSeparator8, Me.TodosLosProductosToolStripMenuItem})
        Me.ToolStripButton2.Image = Global.Selvitix.My.Resources.Resources.application_form_magnify
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(45, 36)
        Me.ToolStripButton2.ToolTipText = "Selecciona las opciones primarias"
        '
        'QueContengaLaPalabraToolStripMenuItem
        '
        Me.QueContengaLaPalabraToolStripMenuItem.Name = "QueContengaLaPalabraToolStripMenuItem"
        Me.QueContengaLaPalabraToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.QueContengaLaPalabraToolStripMenuItem.Text = "Que Contenga la Palabra"
        '
        'DepartamentoToolStripMenuItem
        '
        Me.DepartamentoToolStripMenuItem.Name = "DepartamentoToolStripMenuItem"
        Me.DepartamentoToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.DepartamentoToolStripMenuItem.Text = "Departamento"
        '
        'SubDepartamentoToolStripMenuItem
        '
        Me.SubDepartamentoToolStripMenuItem.Name = "SubDepartamentoToolStripMenuItem"
        Me.SubDepartamentoToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.SubDepartamentoToolStripMenuItem.Text = "Sub Departamento"
        '
        'MarcaToolStripMenuItem
        '
        Me.MarcaToolStripMenuItem.Name = "MarcaToolStripMenuItem"
        Me.MarcaToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.MarcaToolStripMenuItem.Text = "Marca"
        '
        'ProveedorToolStripMenuItem
        '
        Me.ProveedorToolStripMenuItem.Name = "ProveedorToolStripMenuItem"
        Me.ProveedorToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ProveedorToolStripMenuItem.Text = "Proveedor"
        '
        'ExtrasToolStripMenuItem
        '
        Me.ExtrasToolStripMenuItem.Name = "ExtrasToolStripMenuItem"
        Me.ExtrasToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ExtrasToolStripMenuItem.Text = "Garantía"
        '
        'ExtrasToolStripMenuItem1
        '
        Me.ExtrasToolStripMenuItem1.Name = "ExtrasToolStripMenuItem1"
        Me.ExtrasToolStripMenuItem1.Size = New System.Drawing.Size(202, 22)
        Me.ExtrasToolStripMenuItem1.Text = "Extras"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(199, 6)
        '
        'TodosLosProductosToolStripMenuItem
        '
        Me.TodosLosProductosToolStripMenuItem.Name = "TodosLosProductosToolStripMenuItem"
        Me.TodosLosProductosToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.TodosLosProductosToolStripMenuItem.Text = "Todos los productos"
        '
        'lblavise
        '
        Me.lblavise.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblavise.ForeColor = System.Drawing.Color.Maroon
        Me.lblavise.Name = "lblavise"
        Me.lblavise.Size = New System.Drawing.Size(89, 36)
        Me.lblavise.Text = "Departamento"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'tlopccion
        '
        Me.tlopccion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ComisiónesToolStripMenuItem, Me.AumentarPreciosToolStripMenuItem, Me.DisminuirPreciosToolStripMenuItem, Me.EstablecerPreciosToolStripMenuItem, Me.ImpuestoToolStripMenuItem, Me.MonedaToolStripMenuItem, Me.ExistenciaAgotadaToolStripMenuItem, Me.GananciaToolStripMenuItem, Me.RedondearToolStripMenuItem, Me.AjustarToolStripMenuItem, Me.OtrosCostosToolStripMenuItem, Me.EliminarToolStripMenuItem, Me.TipoDeUnidadToolStripMenuItem})
        Me.tlopccion.Enabled = False
        Me.tlopccion.Image = Global.Selvitix.My.Resources.Resources.control_equalizer_blue
        Me.tlopccion.Name = "tlopccion"
        Me.tlopccion.Size = New System.Drawing.Size(97, 36)
        Me.tlopccion.Text = "Acciones"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem1.Text = "Buscar y Reemplazar"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefinirUnPorcentajeDeDescuentoToolStripMenuItem})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem2.Text = "Descuentos"
        '
        'DefinirUnPorcentajeDeDescuentoToolStripMenuItem
        '
        Me.DefinirUnPorcentajeDeDescuentoToolStripMenuItem.Name = "DefinirUnPorcentajeDeDescuentoToolStripMenuItem"
        Me.DefinirUnPorcentajeDeDescuentoToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.DefinirUnPorcentajeDeDescuentoToolStripMenuItem.Text = "Definir un porcentaje de Descuento"
        '
        'ComisiónesToolStripMenuItem
        '
        Me.ComisiónesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefinirUnPorcentajeDeComisiónToolStripMenuItem})
        Me.ComisiónesToolStripMenuItem.Name = "ComisiónesToolStripMenuItem"
        Me.ComisiónesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ComisiónesToolStripMenuItem.Text = "Comisiónes"
        '
        'DefinirUnPorcentajeDeComisiónToolStripMenuItem
        '
        Me.DefinirUnPorcentajeDeComisiónToolStripMenuItem.Name = "DefinirUnPorcentajeDeComisiónToolStripMenuItem"
        Me.DefinirUnPorcentajeDeComisiónToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.DefinirUnPorcentajeDeComisiónToolStripMenuItem.Text = "Definir un porcentaje de Comisión"
        '
        'AumentarPreciosToolStripMenuItem
        '
        Me.AumentarPreciosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AToolStripMenuItem, Me.PorcentajeSobrePreciosDeVentaToolStripMenuItem, Me.AumentarPorcentajeSobrePrecioDeVenta1ToolStripMenuItem, Me.AumentarPorcentajeSobrePrecioDeVenta2ToolStripMenuItem, Me.AumentarPorcentajeSobrePrecioDeVenta3ToolStripMenuItem, Me.AumentarPorcentajeSobrePrecioDeVenta4ToolStripMenuItem, Me.AumentarPorcentajeSobrePrecioDeVenta5ToolStripMenuItem})
        Me.AumentarPreciosToolStripMenuItem.Name = "AumentarPreciosToolStripMenuItem"
        Me.AumentarPreciosToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AumentarPreciosToolStripMenuItem.Text = "Aumentar Precios"
        '
        'AToolStripMenuItem
        '
        Me.AToolStripMenuItem.Name = "AToolStripMenuItem"
        Me.AToolStripMenuItem.Size = New System.Drawing.Size(351, 22)
        Me.AToolStripMenuItem.Text = "Aumentar Porcentaje sobre Precio de Costo Factura"
        '
        'PorcentajeSobrePreciosDeVentaToolStripMenuItem
        '
        Me.PorcentajeSobrePreciosDeVentaToolStripMenuItem.Name = "PorcentajeSobrePreciosDeVentaToolStripMenuItem"
        Me.PorcentajeSobrePreciosDeVentaToolStripMenuItem.Size = New System.Drawing.Size(351, 22)
        Me.PorcentajeSobrePreciosDeVentaToolStripMenuItem.Text = "Aumentar Porcentaje sobre todos los Precios de Venta"
        '
        'AumentarPorcentajeSobrePrecioDeVenta1ToolStripMenuItem
        '
        Me.AumentarPorcentajeSobrePrecioDeVenta1ToolStripMenuItem.Name = "AumentarPorcentajeSobrePrecioDeVenta1ToolStripMenuItem"
        Me.AumentarPorcentajeSobrePrecioDeVenta1ToolStripMenuItem.Size = New System.Drawing.Size(351, 22)
        Me.AumentarPorcentajeSobrePrecioDeVenta1ToolStripMenuItem.Text = "Aumentar Porcentaje sobre Precio de Venta 1"
        '
        'AumentarPorcentajeSobrePrecioDeVenta2ToolStripMenuItem
        '
        Me.AumentarPorcentajeSobrePrecioDeVenta2ToolStripMenuItem.Name = "AumentarPorcentajeSobrePrecioDeVenta2ToolStripMenuItem"
        Me.AumentarPorcentajeSobrePrecioDeVenta2ToolStripMenuItem.Size = New System.Drawing.Size(351, 22)
        Me.AumentarPorcentajeSobrePrecioDeVenta2ToolStripMenuItem.Text = "Aumentar Porcentaje sobre Precio de Venta 2"
        '
        'AumentarPorcentajeSobrePrecioDeVenta3ToolStripMenuItem
        '
        Me.AumentarPorcentajeSobrePrecioDeVenta3ToolStripMenuItem.Name = "AumentarPorcentajeSobrePrecioDeVenta3ToolStripMenuItem"
        Me.AumentarPorcentajeSobrePrecioDeVenta3ToolStripMenuItem.Size = New System.Drawing.Size(351, 22)
        Me.AumentarPorcentajeSobrePrecioDeVenta3ToolStripMenuItem.Text = "Aumentar Porcentaje sobre Precio de Venta 3"
        '
        'AumentarPorcentajeSobrePrecioDeVenta4ToolStripMenuItem
        '
        Me.AumentarPorcentajeSobrePrecioDeVenta4ToolStripMenuItem.Name = "AumentarPorcentajeSobrePrecioDeVenta4ToolStripMenuItem"
        Me.AumentarPorcentajeSobrePrecioDeVenta4ToolStripMenuItem.Size = New System.Drawing.Size(351, 22)
        Me.AumentarPorcentajeSobrePrecioDeVenta4ToolStripMenuItem.Text = "Aumentar Porcentaje sobre Precio de Venta 4"
        '
        'AumentarPorcentajeSobrePrecioDeVenta5ToolStripMenuItem
        '
        Me.AumentarPorcentajeSobrePrecioDeVenta5ToolStripMenuItem.Name = "AumentarPorcentajeSobrePrecioDeVenta5ToolStripMenuItem"
        Me.AumentarPorcentajeSobrePrecioDeVenta5ToolStripMenuItem.Size = New System.Drawing.Size(351, 22)
        Me.AumentarPorcentajeSobrePrecioDeVenta5ToolStripMenuItem.Text = "Aumentar Porcentaje sobre Precio de Venta 5"
        '
        'DisminuirPreciosToolStripMenuItem
        '
        Me.DisminuirPreciosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripMenuItem3, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9})
        Me.DisminuirPreciosToolStripMenuItem.Name = "DisminuirPreciosToolStripMenuItem"
        Me.DisminuirPreciosToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DisminuirPreciosToolStripMenuItem.Text = "Disminuir Precios"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(350, 22)
        Me.ToolStripMenuItem4.Text = "Disminuir Porcentaje sobre Precio de Costo Factura"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(350, 22)
        Me.ToolStripMenuItem3.Text = "Disminuir Porcentaje sobre todos los Precios de Venta"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(350, 22)
        Me.ToolStripMenuItem5.Text = "Disminuir Porcentaje sobre Precio de Venta 1"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(350, 22)
        Me.ToolStripMenuItem6.Text = "Disminuir Porcentaje sobre Precio de Venta 2"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(350, 22)
        Me.ToolStripMenuItem7.Text = "Disminuir Porcentaje sobre Precio de Venta 3"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(350, 22)
        Me.ToolStripMenuItem8.Text = "Disminuir Porcentaje sobre Precio de Venta 4"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(350, 22)
        Me.ToolStripMenuItem9.Text = "Disminuir Porcentaje sobre Precio de Venta 5"
        '
        'EstablecerPreciosToolStripMenuItem
        '
        Me.EstablecerPreciosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefinirSoloElPrecioDeCostoFacturaToolStripMenuItem, Me.DefinirTodosLosPreciosDeVentaToolStripMenuItem, Me.DefinirSoloElPrecioDeVenta1ToolStripMenuItem, Me.ToolStripMenuItem10, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.ToolStripSeparator7, Me.DefinirPrecioIgualAOtroPrecioToolStripMenuItem})
        Me.EstablecerPreciosToolStripMenuItem.Name = "EstablecerPreciosToolStripMenuItem"
        Me.EstablecerPreciosToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.EstablecerPreciosToolStripMenuItem.Text = "Establecer precios"
        '
        'DefinirSoloElPrecioDeCostoFacturaToolStripMenuItem
        '
        Me.DefinirSoloElPrecioDeCostoFacturaToolStripMenuItem.Name = "DefinirSoloElPrecioDeCostoFacturaToolStripMenuItem"
        Me.DefinirSoloElPrecioDeCostoFacturaToolStripMenuItem.Size = New System.Drawing.Size(336, 22)
        Me.DefinirSoloElPrecioDeCostoFacturaToolStripMenuItem.Text = "Definir solo el Precio de Costo Factura"
        '
        'DefinirTodosLosPreciosDeVentaToolStripMenuItem
        '
        Me.DefinirTodosLosPreciosDeVentaToolStripMenuItem.Name = "DefinirTodosLosPreciosDeVentaToolStripMenuItem"
        Me.DefinirTodosLosPreciosDeVentaToolStripMenuItem.Size = New System.Drawing.Size(336, 22)
        Me.DefinirTodosLosPreciosDeVentaToolStripMenuItem.Text = "Definir todos los Precios de Venta"
        '
        'DefinirSoloElPrecioDeVenta1ToolStripMenuItem
        '
        Me.DefinirSoloElPrecioDeVenta1ToolStripMenuItem.Name = "DefinirSoloElPrecioDeVenta1ToolStripMenuItem"
        Me.DefinirSoloElPrecioDeVenta1ToolStripMenuItem.Size = New System.Drawing.Size(336, 22)
        Me.DefinirSoloElPrecioDeVenta1ToolStripMenuItem.Text = "Definir solo el Precio de Venta 1"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(336, 22)
        Me.ToolStripMenuItem10.Text = "Definir solo el Precio de Venta 2"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(336, 22)
        Me.ToolStripMenuItem11.Text = "Definir solo el Precio de Venta 3"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(336, 22)
        Me.ToolStripMenuItem12.Text = "Definir solo el Precio de Venta 4"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(336, 22)
        Me.ToolStripMenuItem13.Text = "Definir solo el Precio de Venta 5"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(333, 6)
        '
        'DefinirPrecioIgualAOtroPrecioToolStripMenuItem
        '
        Me.DefinirPrecioIgualAOtroPrecioToolStripMenuItem.Name = "DefinirPrecioIgualAOtroPrecioToolStripMenuItem"
        Me.DefinirPrecioIgualAOtroPrecioToolStripMenuItem.Size = New System.Drawing.Size(336, 22)
        Me.DefinirPrecioIgualAOtroPrecioToolStripMenuItem.Text = "Definir precio de venta igual a otro precio de venta"
        '
        'ImpuestoToolStripMenuItem
        '
        Me.ImpuestoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefinirTodosAExentoToolStripMenuItem, Me.DefinirTodosAIVA1ToolStripMenuItem, Me.DefinirTodosAIVA2ToolStripMenuItem, Me.DefinirTodosAIVA3ToolStripMenuItem, Me.ToolStripMenuItem19})
        Me.ImpuestoToolStripMenuItem.Name = "ImpuestoToolStripMenuItem"
        Me.ImpuestoToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ImpuestoToolStripMenuItem.Text = "Impuesto"
        '
        'DefinirTodosAExentoToolStripMenuItem
        '
        Me.DefinirTodosAExentoToolStripMenuItem.Name = "DefinirTodosAExentoToolStripMenuItem"
        Me.DefinirTodosAExentoToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.DefinirTodosAExentoToolStripMenuItem.Text = "Definir todos a exento"
        '
        'DefinirTodosAIVA1ToolStripMenuItem
        '
        Me.DefinirTodosAIVA1ToolStripMenuItem.Name = "DefinirTodosAIVA1ToolStripMenuItem"
        Me.DefinirTodosAIVA1ToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.DefinirTodosAIVA1ToolStripMenuItem.Text = "Definir todos a IVA1"
        '
        'DefinirTodosAIVA2ToolStripMenuItem
        '
        Me.DefinirTodosAIVA2ToolStripMenuItem.Name = "DefinirTodosAIVA2ToolStripMenuItem"
        Me.DefinirTodosAIVA2ToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.DefinirTodosAIVA2ToolStripMenuItem.Text = "Definir todos a IVA2"
        '
        'DefinirTodosAIVA3ToolStripMenuItem
        '
        Me.DefinirTodosAIVA3ToolStripMenuItem.Name = "DefinirTodosAIVA3ToolStripMenuItem"
        Me.DefinirTodosAIVA3ToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.DefinirTodosAIVA3ToolStripMenuItem.Text = "Definir todos a IVA3"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(253, 22)
        Me.ToolStripMenuItem19.Text = "Definir todos a Impuesto Percibido"
        '
        'MonedaToolStripMenuItem
        '
        Me.MonedaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnudefine1, Me.mnudefine2, Me.mnudefine3})
        Me.MonedaToolStripMenuItem.Name = "MonedaToolStripMenuItem"
        Me.MonedaToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.MonedaToolStripMenuItem.Text = "Moneda"
        '
        'mnudefine1
        '
        Me.mnudefine1.Name = "mnudefine1"
        Me.mnudefine1.Size = New System.Drawing.Size(268, 22)
        Me.mnudefine1.Text = "Cambiar Moneda a Principal"
        '
        'mnudefine2
        '
        Me.mnudefine2.Name = "mnudefine2"
        Me.mnudefine2.Size = New System.Drawing.Size(268, 22)
        Me.mnudefine2.Text = "Cambiar Moneda a Secuendaria USD$"
        '
        'mnudefine3
        '
        Me.mnudefine3.Name = "mnudefine3"
        Me.mnudefine3.Size = New System.Drawing.Size(268, 22)
        Me.mnudefine3.Text = "Cambiar Moneda a USD$"
        '
        'ExistenciaAgotadaToolStripMenuItem
        '
        Me.ExistenciaAgotadaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefinirUnMontoMínimoToolStripMenuItem})
        Me.ExistenciaAgotadaToolStripMenuItem.Name = "ExistenciaAgotadaToolStripMenuItem"
        Me.ExistenciaAgotadaToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExistenciaAgotadaToolStripMenuItem.Text = "Existencia agotada"
        '
        'DefinirUnMontoMínimoToolStripMenuItem
        '
        Me.DefinirUnMontoMínimoToolStripMenuItem.Name = "DefinirUnMontoMínimoToolStripMenuItem"
        Me.DefinirUnMontoMínimoToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DefinirUnMontoMínimoToolStripMenuItem.Text = "Definir una cantidad"
        '
        'GananciaToolStripMenuItem
        '
        Me.GananciaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem14, Me.ToolStripMenuItem15, Me.ToolStripMenuItem16, Me.ToolStripMenuItem17, Me.ToolStripMenuItem18, Me.CorregirErroresEnElDeGananciaTodosLosPreciosToolStripMenuItem, Me.ToolStripSeparator3, Me.MnuGanSobreGan})
        Me.GananciaToolStripMenuItem.Name = "GananciaToolStripMenuItem"
        Me.GananciaToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.GananciaToolStripMenuItem.Text = "Ganancia"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(404, 22)
        Me.ToolStripMenuItem14.Text = "Definir porcentaje % ganancia sobre Precio 1"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(404, 22)
        Me.ToolStripMenuItem15.Text = "Definir porcentaje % ganancia sobre Precio 2"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(404, 22)
        Me.ToolStripMenuItem16.Text = "Definir porcentaje % ganancia sobre Precio 3"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(404, 22)
        Me.ToolStripMenuItem17.Text = "Definir porcentaje % ganancia sobre Precio 4"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(404, 22)
        Me.ToolStripMenuItem18.Text = "Definir porcentaje % ganancia sobre Precio 5"
        '
        'CorregirErroresEnElDeGananciaTodosLosPreciosToolStripMenuItem
        '
        Me.CorregirErroresEnElDeGananciaTodosLosPreciosToolStripMenuItem.Name = "CorregirErroresEnElDeGananciaTodosLosPreciosToolStripMenuItem"
        Me.CorregirErroresEnElDeGananciaTodosLosPreciosToolStripMenuItem.Size = New System.Drawing.Size(404, 22)
        Me.CorregirErroresEnElDeGananciaTodosLosPreciosToolStripMenuItem.Text = "Corregir porcentaje % de ganancia todos los precios"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(401, 6)
        '
        'MnuGanSobreGan
        '
        Me.MnuGanSobreGan.Name = "MnuGanSobreGan"
        Me.MnuGanSobreGan.Size = New System.Drawing.Size(404, 22)
        Me.MnuGanSobreGan.Text = "Aumentar monto a porcentaje % de ganancia - todos los precios"
        '
        'RedondearToolStripMenuItem
        '
        Me.RedondearToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AplicarUnRedondeoTodosLosPreciosDeVentaToolStripMenuItem})
        Me.RedondearToolStripMenuItem.Name = "RedondearToolStripMenuItem"
        Me.RedondearToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.RedondearToolStripMenuItem.Text = "Redondear"
        '
        'AplicarUnRedondeoTodosLosPreciosDeVentaToolStripMenuItem
        '
        Me.AplicarUnRedondeoTodosLosPreciosDeVentaToolStripMenuItem.Name = "AplicarUnRedondeoTodosLosPreciosDeVentaToolStripMenuItem"
        Me.AplicarUnRedondeoTodosLosPreciosDeVentaToolStripMenuItem.Size = New System.Drawing.Size(291, 22)
        Me.AplicarUnRedondeoTodosLosPreciosDeVentaToolStripMenuItem.Text = "Quitar los decimales a los Precios de Venta"
        '
        'AjustarToolStripMenuItem
        '
        Me.AjustarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AqToolStripMenuItem, Me.mnuajustacostomonedasx, Me.AjustarLosCostosPorRecoversióndividirEntreToolStripMenuItem})
        Me.AjustarToolStripMenuItem.Name = "AjustarToolStripMenuItem"
        Me.AjustarToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AjustarToolStripMenuItem.Text = "Ajustar"
        '
        'AqToolStripMenuItem
        '
        Me.AqToolStripMenuItem.Name = "AqToolStripMenuItem"
        Me.AqToolStripMenuItem.Size = New System.Drawing.Size(366, 22)
        Me.AqToolStripMenuItem.Text = "Ajustar los costos de salida igual al costo Full"
        '
        'mnuajustacostomonedasx
        '
        Me.mnuajustacostomonedasx.Name = "mnuajustacostomonedasx"
        Me.mnuajustacostomonedasx.Size = New System.Drawing.Size(366, 22)
        Me.mnuajustacostomonedasx.Text = "Ajustar precios de costo con error al cambiar a moneda A"
        '
        'AjustarLosCostosPorRecoversióndividirEntreToolStripMenuItem
        '
        Me.AjustarLosCostosPorRecoversióndividirEntreToolStripMenuItem.Name = "AjustarLosCostosPorRecoversióndividirEntreToolStripMenuItem"
        Me.AjustarLosCostosPorRecoversióndividirEntreToolStripMenuItem.Size = New System.Drawing.Size(366, 22)
        Me.AjustarLosCostosPorRecoversióndividirEntreToolStripMenuItem.Text = "Ajustar los costos dividiendo entre un monto valor"
        '
        'OtrosCostosToolStripMenuItem
        '
        Me.OtrosCostosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefinirDeCostoDirectoToolStripMenuItem, Me.DefinirDeCostoIndirectoToolStripMenuItem})
        Me.OtrosCostosToolStripMenuItem.Name = "OtrosCostosToolStripMenuItem"
        Me.OtrosCostosToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OtrosCostosToolStripMenuItem.Text = "Otros Costos"
        '
        'DefinirDeCostoDirectoToolStripMenuItem
        '
        Me.DefinirDeCostoDirectoToolStripMenuItem.Name = "DefinirDeCostoDirectoToolStripMenuItem"
        Me.DefinirDeCostoDirectoToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.DefinirDeCostoDirectoToolStripMenuItem.Text = "Definir % de Costo Directo"
        '
        'DefinirDeCostoIndirectoToolStripMenuItem
        '
        Me.DefinirDeCostoIndirectoToolStripMenuItem.Name = "DefinirDeCostoIndirectoToolStripMenuItem"
        Me.DefinirDeCostoIndirectoToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.DefinirDeCostoIndirectoToolStripMenuItem.Text = "Definir % de Costo Indirecto"
        '
        'EliminarToolStripMenuItem
        '
        Me.EliminarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EliminarProductosSinMovimientoToolStripMenuItem})
        Me.EliminarToolStripMenuItem.Name = "EliminarToolStripMenuItem"
        Me.EliminarToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.EliminarToolStripMenuItem.Text = "Eliminar"
        '
        'EliminarProductosSinMovimientoToolStripMenuItem
        '
        Me.EliminarProductosSinMovimientoToolStripMenuItem.Name = "EliminarProductosSinMovimientoToolStripMenuItem"
        Me.EliminarProductosSinMovimientoToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.EliminarProductosSinMovimientoToolStripMenuItem.Text = "Eliminar Productos sin Movimiento"
        '
        'TipoDeUnidadToolStripMenuItem
        '
        Me.TipoDeUnidadToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CambiarTipoToolStripMenuItem})
        Me.TipoDeUnidadToolStripMenuItem.Name = "TipoDeUnidadToolStripMenuItem"
        Me.TipoDeUnidadToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.TipoDeUnidadToolStripMenuItem.Text = "Tipo de Unidad"
        '
        'CambiarTipoToolStripMenuItem
        '
        Me.CambiarTipoToolStripMenuItem.Name = "CambiarTipoToolStripMenuItem"
        Me.CambiarTipoToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.CambiarTipoToolStripMenuItem.Text = "Cambiar tipo de Unidad de Medida"
        '
        'lblqueencontre
        '
        Me.lblqueencontre.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblqueencontre.ForeColor = System.Drawing.Color.Maroon
        Me.lblqueencontre.Name = "lblqueencontre"
        Me.lblqueencontre.Size = New System.Drawing.Size(76, 36)
        Me.lblqueencontre.Text = "Sin Acciones"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(703, 24)
        Me.MenuStrip1.TabIndex = 219
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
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
        'tlypanel
        '
        Me.tlypanel.ColumnCount = 1
        Me.tlypanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlypanel.Controls.Add(Me.dbchargue, 0, 1)
        Me.tlypanel.Controls.Add(Me.StatusStrip1, 0, 2)
        Me.tlypanel.Controls.Add(Me.Panel6, 0, 0)
        Me.tlypanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlypanel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlypanel.Location = New System.Drawing.Point(0, 24)
        Me.tlypanel.Name = "tlypanel"
        Me.tlypanel.RowCount = 3
        Me.tlypanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 144.0!))
        Me.tlypanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlypanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.tlypanel.Size = New System.Drawing.Size(703, 437)
        Me.tlypanel.TabIndex = 220
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pb1, Me.tl1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 415)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(703, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'pb1
        '
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(200, 16)
        '
        'tl1
        '
        Me.tl1.Name = "tl1"
        Me.tl1.Size = New System.Drawing.Size(0, 17)
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel6.Controls.Add(Me.ToolStrip3)
        Me.Panel6.Controls.Add(Me.ToolStrip2)
        Me.Panel6.Controls.Add(Me.ToolStrip1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel6.Location = New System.Drawing.Point(3, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(697, 138)
        Me.Panel6.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.chktodos, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblacciones, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 117)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(697, 23)
        Me.TableLayoutPanel1.TabIndex = 327
        '
        'chktodos
        '
        Me.chktodos.AutoSize = True
        Me.chktodos.Checked = True
        Me.chktodos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chktodos.Dock = System.Windows.Forms.DockStyle.Top
        Me.chktodos.Enabled = False
        Me.chktodos.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.chktodos.Location = New System.Drawing.Point(3, 3)
        Me.chktodos.Name = "chktodos"
        Me.chktodos.Size = New System.Drawing.Size(114, 17)
        Me.chktodos.TabIndex = 326
        Me.chktodos.Text = "Seleccionar Todo"
        Me.chktodos.UseVisualStyleBackColor = True
        '
        'lblacciones
        '
        Me.lblacciones.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lblacciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblacciones.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblacciones.ForeColor = System.Drawing.Color.White
        Me.lblacciones.Location = New System.Drawing.Point(123, 0)
        Me.lblacciones.Name = "lblacciones"
        Me.lblacciones.Size = New System.Drawing.Size(571, 23)
        Me.lblacciones.TabIndex = 325
        Me.lblacciones.Text = "Ninguna opción determinada"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblwhat, Me.ToolStripSeparator4, Me.tlapplic, Me.ToolStripSeparator14, Me.ToolStripSeparator9, Me.ToolStripButton1, Me.ToolStripSeparator5, Me.tlprint, Me.tlexport, Me.ToolStripSeparator1, Me.ToolStripButton8})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 78)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(697, 39)
        Me.ToolStrip3.Stretch = True
        Me.ToolStrip3.TabIndex = 324
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'lblwhat
        '
        Me.lblwhat.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblwhat.ForeColor = System.Drawing.Color.Maroon
        Me.lblwhat.Name = "lblwhat"
        Me.lblwhat.Size = New System.Drawing.Size(156, 36)
        Me.lblwhat.Text = "Ninguna acción determinada"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'tlapplic
        '
        Me.tlapplic.Enabled = False
        Me.tlapplic.Image = Global.Selvitix.My.Resources.Resources.accept
        Me.tlapplic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlapplic.Name = "tlapplic"
        Me.tlapplic.Size = New System.Drawing.Size(206, 36)
        Me.tlapplic.Text = "Aplicar cambios en el Inventario"
        Me.tlapplic.ToolTipText = "Aplica los cambios sobre el inventario"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = Global.Selvitix.My.Resources.Resources.help_here
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'tlprint
        '
        Me.tlprint.Image = Global.Selvitix.My.Resources.Resources.printer_empty
        Me.tlprint.Name = "tlprint"
        Me.tlprint.Size = New System.Drawing.Size(36, 36)
        Me.tlprint.ToolTipText = "Imprimir"
        '
        'tlexport
        '
        Me.tlexport.Image = Global.Selvitix.My.Resources.Resources.arrow_switch
        Me.tlexport.Name = "tlexport"
        Me.tlexport.Size = New System.Drawing.Size(36, 36)
        Me.tlexport.ToolTipText = "Exportar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = Global.Selvitix.My.Resources.Resources.door_out
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(65, 36)
        Me.ToolStripButton8.Text = "Salir"
        Me.ToolStripButton8.ToolTipText = "Cerrar esta Ventana"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblaa1, Me.txtfilt1, Me.ToolStripSeparator10, Me.lblaa2, Me.ToolStripSeparator12, Me.txtfilt2, Me.ToolStripSeparator13, Me.ToolStripSeparator15, Me.tlcheck, Me.lblresultado, Me.ToolStripSeparator16, Me.ToolStripSeparator19, Me.lbliddepart})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 39)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(697, 39)
        Me.ToolStrip2.Stretch = True
        Me.ToolStrip2.TabIndex = 323
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'lblaa1
        '
        Me.lblaa1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblaa1.ForeColor = System.Drawing.Color.Maroon
        Me.lblaa1.Name = "lblaa1"
        Me.lblaa1.Size = New System.Drawing.Size(21, 36)
        Me.lblaa1.Text = "##"
        '
        'txtfilt1
        '
        Me.txtfilt1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtfilt1.Name = "txtfilt1"
        Me.txtfilt1.ReadOnly = True
        Me.txtfilt1.Size = New System.Drawing.Size(130, 39)
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 39)
        '
        'lblaa2
        '
        Me.lblaa2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblaa2.ForeColor = System.Drawing.Color.Maroon
        Me.lblaa2.Name = "lblaa2"
        Me.lblaa2.Size = New System.Drawing.Size(21, 36)
        Me.lblaa2.Text = "##"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 39)
        '
        'txtfilt2
        '
        Me.txtfilt2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtfilt2.Name = "txtfilt2"
        Me.txtfilt2.ReadOnly = True
        Me.txtfilt2.Size = New System.Drawing.Size(130, 39)
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 39)
        '
        'tlcheck
        '
        Me.tlcheck.Enabled = False
        Me.tlcheck.Image = Global.Selvitix.My.Resources.Resources.cog_error
        Me.tlcheck.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcheck.Name = "tlcheck"
        Me.tlcheck.Size = New System.Drawing.Size(87, 36)
        Me.tlcheck.Text = "Ejecutar "
        Me.tlcheck.ToolTipText = "Ejecuta los cambios localmente en el listado"
        '
        'lblresultado
        '
        Me.lblresultado.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblresultado.ForeColor = System.Drawing.Color.Maroon
        Me.lblresultado.Name = "lblresultado"
        Me.lblresultado.Size = New System.Drawing.Size(72, 36)
        Me.lblresultado.Text = "Sin Ejecutar"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 39)
        '
        'lbliddepart
        '
        Me.lbliddepart.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbliddepart.Name = "lbliddepart"
        Me.lbliddepart.Size = New System.Drawing.Size(19, 36)
        Me.lbliddepart.Text = "01"
        Me.lbliddepart.Visible = False
        '
        'Accmore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(703, 461)
        Me.Controls.Add(Me.tlypanel)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Accmore"
        Me.Text = "Editor avanzado de productos según clasificación"
        CType(Me.dbchargue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.tlypanel.ResumeLayout(False)
        Me.tlypanel.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
