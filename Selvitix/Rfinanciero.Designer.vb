<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Rfinanciero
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Rfinanciero))
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.lbltitle1 = New System.Windows.Forms.ToolStripButton()
        Me.CmbCaja = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.CmbUsuario = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlver = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tlverstat = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlvrealtime = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuCobrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFiltro = New System.Windows.Forms.ToolStripDropDownButton()
        Me.MnuTodo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuIngresos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEgresos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuDesvinculados = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdministrativosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MedioEspecificoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.Button1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ListadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpresionNormalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpresiónMinimaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoloTotalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton4 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DetallesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResumenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlVincular = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.Lbl25 = New System.Windows.Forms.ToolStripLabel()
        Me.LblCriterio = New System.Windows.Forms.ToolStripLabel()
        Me.LblPedidoGet = New System.Windows.Forms.ToolStripLabel()
        Me.LblTipoDoc = New System.Windows.Forms.ToolStripLabel()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Date2 = New System.Windows.Forms.DateTimePicker()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Date1 = New System.Windows.Forms.DateTimePicker()
        Me.CmbMoving = New System.Windows.Forms.ComboBox()
        Me.tmrefresh = New System.Windows.Forms.Timer(Me.components)
        Me.Tblp = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblExplicaMedioFiltro = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Dbcaja = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblTitular = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblMOnt2 = New System.Windows.Forms.Label()
        Me.LblMont1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DbTotalMedios = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Tblp.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.Dbcaja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.DbTotalMedios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbltitle1, Me.CmbCaja, Me.ToolStripSeparator7, Me.ToolStripButton1, Me.CmbUsuario, Me.ToolStripSeparator8, Me.tlver, Me.ToolStripDropDownButton1, Me.MnuFiltro, Me.ToolStripSeparator9, Me.Button1, Me.ToolStripSeparator10, Me.ToolStripButton5, Me.ToolStripDropDownButton4, Me.TlVincular, Me.ToolStripSeparator2, Me.ToolStripButton7, Me.Lbl25, Me.LblCriterio, Me.LblPedidoGet, Me.LblTipoDoc})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(854, 39)
        Me.ToolStrip2.TabIndex = 48
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'lbltitle1
        '
        Me.lbltitle1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbltitle1.Image = My.Resources.Resources.report_user
        Me.lbltitle1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.lbltitle1.Name = "lbltitle1"
        Me.lbltitle1.Size = New System.Drawing.Size(88, 36)
        Me.lbltitle1.Text = "Estación"
        Me.lbltitle1.ToolTipText = "Prepara un Reporte específico"
        '
        'CmbCaja
        '
        Me.CmbCaja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCaja.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CmbCaja.Name = "CmbCaja"
        Me.CmbCaja.Size = New System.Drawing.Size(100, 39)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripButton1.Image = My.Resources.Resources.report_user
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(96, 36)
        Me.ToolStripButton1.Text = "Operador"
        Me.ToolStripButton1.ToolTipText = "Prepara un Reporte específico"
        '
        'CmbUsuario
        '
        Me.CmbUsuario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbUsuario.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CmbUsuario.Name = "CmbUsuario"
        Me.CmbUsuario.Size = New System.Drawing.Size(110, 39)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'tlver
        '
        Me.tlver.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlverstat, Me.tlvrealtime})
        Me.tlver.ForeColor = System.Drawing.Color.DimGray
        Me.tlver.Image = My.Resources.Resources.clock_error
        Me.tlver.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlver.Name = "tlver"
        Me.tlver.Size = New System.Drawing.Size(81, 36)
        Me.tlver.Text = "Static"
        Me.tlver.ToolTipText = "Vista previa de Informes"
        '
        'tlverstat
        '
        Me.tlverstat.Name = "tlverstat"
        Me.tlverstat.Size = New System.Drawing.Size(175, 22)
        Me.tlverstat.Text = "Ver en Estático"
        '
        'tlvrealtime
        '
        Me.tlvrealtime.Name = "tlvrealtime"
        Me.tlvrealtime.Size = New System.Drawing.Size(175, 22)
        Me.tlvrealtime.Text = "Ver en Tiempo Real"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCobrar})
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.addinv
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(85, 36)
        Me.ToolStripDropDownButton1.Text = "Incluir"
        Me.ToolStripDropDownButton1.ToolTipText = "Opciones de Busqueda"
        '
        'mnuCobrar
        '
        Me.mnuCobrar.Name = "mnuCobrar"
        Me.mnuCobrar.Size = New System.Drawing.Size(131, 22)
        Me.mnuCobrar.Tag = "0"
        Me.mnuCobrar.Text = "Por Cobrar"
        '
        'MnuFiltro
        '
        Me.MnuFiltro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuTodo, Me.MnuIngresos, Me.MnuEgresos, Me.MnuDesvinculados, Me.AdministrativosToolStripMenuItem, Me.MedioEspecificoToolStripMenuItem})
        Me.MnuFiltro.Image = My.Resources.Resources.application_form_magnify
        Me.MnuFiltro.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MnuFiltro.Name = "MnuFiltro"
        Me.MnuFiltro.Size = New System.Drawing.Size(79, 36)
        Me.MnuFiltro.Text = "Todo"
        Me.MnuFiltro.ToolTipText = "Filtros opcionales"
        '
        'MnuTodo
        '
        Me.MnuTodo.Name = "MnuTodo"
        Me.MnuTodo.Size = New System.Drawing.Size(164, 22)
        Me.MnuTodo.Tag = "0"
        Me.MnuTodo.Text = "Todo"
        '
        'MnuIngresos
        '
        Me.MnuIngresos.Name = "MnuIngresos"
        Me.MnuIngresos.Size = New System.Drawing.Size(164, 22)
        Me.MnuIngresos.Text = "Solo Ingresos"
        '
        'MnuEgresos
        '
        Me.MnuEgresos.Name = "MnuEgresos"
        Me.MnuEgresos.Size = New System.Drawing.Size(164, 22)
        Me.MnuEgresos.Text = "Solo Egresos"
        '
        'MnuDesvinculados
        '
        Me.MnuDesvinculados.Name = "MnuDesvinculados"
        Me.MnuDesvinculados.Size = New System.Drawing.Size(164, 22)
        Me.MnuDesvinculados.Text = "Desvinculados"
        '
        'AdministrativosToolStripMenuItem
        '
        Me.AdministrativosToolStripMenuItem.Name = "AdministrativosToolStripMenuItem"
        Me.AdministrativosToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.AdministrativosToolStripMenuItem.Text = "Administrativos"
        '
        'MedioEspecificoToolStripMenuItem
        '
        Me.MedioEspecificoToolStripMenuItem.Name = "MedioEspecificoToolStripMenuItem"
        Me.MedioEspecificoToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.MedioEspecificoToolStripMenuItem.Text = "Medio Específico"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.Image = My.Resources.Resources.accept
        Me.Button1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(108, 36)
        Me.Button1.Text = "Consultar"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListadoToolStripMenuItem, Me.SoloTotalesToolStripMenuItem, Me.ToolStripMenuItem6})
        Me.ToolStripButton5.ForeColor = System.Drawing.Color.Black
        Me.ToolStripButton5.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(45, 36)
        Me.ToolStripButton5.ToolTipText = "Imprimir"
        '
        'ListadoToolStripMenuItem
        '
        Me.ListadoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImpresionNormalToolStripMenuItem, Me.ImpresiónMinimaToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.ListadoToolStripMenuItem.Name = "ListadoToolStripMenuItem"
        Me.ListadoToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ListadoToolStripMenuItem.Text = "Detalles"
        '
        'ImpresionNormalToolStripMenuItem
        '
        Me.ImpresionNormalToolStripMenuItem.Name = "ImpresionNormalToolStripMenuItem"
        Me.ImpresionNormalToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ImpresionNormalToolStripMenuItem.Text = "Impresion Normal"
        '
        'ImpresiónMinimaToolStripMenuItem
        '
        Me.ImpresiónMinimaToolStripMenuItem.Name = "ImpresiónMinimaToolStripMenuItem"
        Me.ImpresiónMinimaToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ImpresiónMinimaToolStripMenuItem.Text = "Impresión Ticket"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(189, 22)
        Me.ToolStripMenuItem1.Text = "Impresión Ticket Mini"
        '
        'SoloTotalesToolStripMenuItem
        '
        Me.SoloTotalesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5})
        Me.SoloTotalesToolStripMenuItem.Name = "SoloTotalesToolStripMenuItem"
        Me.SoloTotalesToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.SoloTotalesToolStripMenuItem.Text = "Solo totales"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(189, 22)
        Me.ToolStripMenuItem2.Text = "Impresion Normal"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(189, 22)
        Me.ToolStripMenuItem3.Text = "Impresión Ticket"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(189, 22)
        Me.ToolStripMenuItem4.Text = "Impresión Ticket Mini"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Enabled = False
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(189, 22)
        Me.ToolStripMenuItem5.Text = "Equipo Fiscal"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9})
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(220, 22)
        Me.ToolStripMenuItem6.Text = "Estructurados por Operador"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(189, 22)
        Me.ToolStripMenuItem7.Text = "Impresion Normal"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(189, 22)
        Me.ToolStripMenuItem8.Text = "Impresión Ticket"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(189, 22)
        Me.ToolStripMenuItem9.Text = "Impresión Ticket Mini"
        '
        'ToolStripDropDownButton4
        '
        Me.ToolStripDropDownButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DetallesToolStripMenuItem, Me.ResumenToolStripMenuItem})
        Me.ToolStripDropDownButton4.ForeColor = System.Drawing.Color.Black
        Me.ToolStripDropDownButton4.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripDropDownButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton4.Name = "ToolStripDropDownButton4"
        Me.ToolStripDropDownButton4.Size = New System.Drawing.Size(45, 36)
        '
        'DetallesToolStripMenuItem
        '
        Me.DetallesToolStripMenuItem.Name = "DetallesToolStripMenuItem"
        Me.DetallesToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.DetallesToolStripMenuItem.Text = "Detalles"
        '
        'ResumenToolStripMenuItem
        '
        Me.ResumenToolStripMenuItem.Name = "ResumenToolStripMenuItem"
        Me.ResumenToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.ResumenToolStripMenuItem.Text = "Solo Totales"
        '
        'TlVincular
        '
        Me.TlVincular.Enabled = False
        Me.TlVincular.ForeColor = System.Drawing.Color.Black
        Me.TlVincular.Image = My.Resources.Resources.code_price
        Me.TlVincular.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlVincular.Name = "TlVincular"
        Me.TlVincular.Size = New System.Drawing.Size(36, 36)
        Me.TlVincular.ToolTipText = "Vincular pago"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = My.Resources.Resources.door_out
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton7.ToolTipText = "Salir de este módulo"
        '
        'Lbl25
        '
        Me.Lbl25.Name = "Lbl25"
        Me.Lbl25.Size = New System.Drawing.Size(13, 15)
        Me.Lbl25.Text = "0"
        Me.Lbl25.Visible = False
        '
        'LblCriterio
        '
        Me.LblCriterio.Name = "LblCriterio"
        Me.LblCriterio.Size = New System.Drawing.Size(13, 15)
        Me.LblCriterio.Text = "0"
        Me.LblCriterio.Visible = False
        '
        'LblPedidoGet
        '
        Me.LblPedidoGet.Name = "LblPedidoGet"
        Me.LblPedidoGet.Size = New System.Drawing.Size(13, 15)
        Me.LblPedidoGet.Text = "0"
        Me.LblPedidoGet.Visible = False
        '
        'LblTipoDoc
        '
        Me.LblTipoDoc.Name = "LblTipoDoc"
        Me.LblTipoDoc.Size = New System.Drawing.Size(13, 15)
        Me.LblTipoDoc.Text = "0"
        Me.LblTipoDoc.Visible = False
        '
        'Label41
        '
        Me.Label41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label41.Location = New System.Drawing.Point(590, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(255, 32)
        Me.Label41.TabIndex = 45
        Me.Label41.Text = "Pulse en el Botón Consultar"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Date2
        '
        Me.Date2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Date2.Enabled = False
        Me.Date2.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Date2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Date2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Date2.Location = New System.Drawing.Point(455, 3)
        Me.Date2.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.Date2.Name = "Date2"
        Me.Date2.Size = New System.Drawing.Size(129, 29)
        Me.Date2.TabIndex = 43
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(854, 24)
        Me.MenuStrip1.TabIndex = 46
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'Date1
        '
        Me.Date1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Date1.Enabled = False
        Me.Date1.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Date1.Location = New System.Drawing.Point(260, 3)
        Me.Date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.Date1.Name = "Date1"
        Me.Date1.Size = New System.Drawing.Size(129, 29)
        Me.Date1.TabIndex = 42
        '
        'CmbMoving
        '
        Me.CmbMoving.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmbMoving.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMoving.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbMoving.FormattingEnabled = True
        Me.CmbMoving.Location = New System.Drawing.Point(3, 3)
        Me.CmbMoving.Name = "CmbMoving"
        Me.CmbMoving.Size = New System.Drawing.Size(189, 29)
        Me.CmbMoving.TabIndex = 39
        '
        'tmrefresh
        '
        Me.tmrefresh.Interval = 20000
        '
        'Tblp
        '
        Me.Tblp.ColumnCount = 1
        Me.Tblp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Tblp.Controls.Add(Me.TableLayoutPanel3, 0, 3)
        Me.Tblp.Controls.Add(Me.Dbcaja, 0, 2)
        Me.Tblp.Controls.Add(Me.TableLayoutPanel1, 0, 1)
        Me.Tblp.Controls.Add(Me.LblTitular, 0, 0)
        Me.Tblp.Controls.Add(Me.TableLayoutPanel2, 0, 5)
        Me.Tblp.Controls.Add(Me.DbTotalMedios, 0, 4)
        Me.Tblp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tblp.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Tblp.Location = New System.Drawing.Point(0, 63)
        Me.Tblp.Name = "Tblp"
        Me.Tblp.RowCount = 6
        Me.Tblp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.Tblp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.Tblp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 65.26937!))
        Me.Tblp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Tblp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.73062!))
        Me.Tblp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.Tblp.Size = New System.Drawing.Size(854, 428)
        Me.Tblp.TabIndex = 2
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.Controls.Add(Me.LblExplicaMedioFiltro, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 256)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(848, 20)
        Me.TableLayoutPanel3.TabIndex = 51
        '
        'LblExplicaMedioFiltro
        '
        Me.LblExplicaMedioFiltro.BackColor = System.Drawing.Color.Transparent
        Me.LblExplicaMedioFiltro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblExplicaMedioFiltro.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblExplicaMedioFiltro.ForeColor = System.Drawing.Color.White
        Me.LblExplicaMedioFiltro.Location = New System.Drawing.Point(567, 0)
        Me.LblExplicaMedioFiltro.Name = "LblExplicaMedioFiltro"
        Me.LblExplicaMedioFiltro.Size = New System.Drawing.Size(278, 20)
        Me.LblExplicaMedioFiltro.TabIndex = 51
        Me.LblExplicaMedioFiltro.Text = "Todos los Medios"
        Me.LblExplicaMedioFiltro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(276, 20)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "Registros de Pagos encontrados"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Dbcaja
        '
        Me.Dbcaja.AllowUserToAddRows = False
        Me.Dbcaja.AllowUserToDeleteRows = False
        Me.Dbcaja.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.Dbcaja.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dbcaja.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.Dbcaja.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dbcaja.Location = New System.Drawing.Point(3, 72)
        Me.Dbcaja.MultiSelect = False
        Me.Dbcaja.Name = "Dbcaja"
        Me.Dbcaja.ReadOnly = True
        Me.Dbcaja.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dbcaja.Size = New System.Drawing.Size(848, 178)
        Me.Dbcaja.TabIndex = 8
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 195.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 62.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 135.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 135.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label41, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Date2, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CmbMoving, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Date1, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 34)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(848, 32)
        Me.TableLayoutPanel1.TabIndex = 46
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label2.Location = New System.Drawing.Point(395, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 32)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "Hasta"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label1.Location = New System.Drawing.Point(198, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 32)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Desde"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTitular
        '
        Me.LblTitular.BackColor = System.Drawing.Color.DimGray
        Me.LblTitular.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblTitular.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LblTitular.ForeColor = System.Drawing.Color.White
        Me.LblTitular.Location = New System.Drawing.Point(3, 0)
        Me.LblTitular.Name = "LblTitular"
        Me.LblTitular.Size = New System.Drawing.Size(848, 31)
        Me.LblTitular.TabIndex = 49
        Me.LblTitular.Text = "Pulse en el Botón Consultar"
        Me.LblTitular.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.LightGray
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 167.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 146.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 159.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 131.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LblMOnt2, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LblMont1, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 380)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(848, 45)
        Me.TableLayoutPanel2.TabIndex = 50
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(720, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(125, 20)
        Me.Label11.TabIndex = 59
        Me.Label11.Text = "Administrativos"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.LightGreen
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(561, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(153, 20)
        Me.Label10.TabIndex = 58
        Me.Label10.Text = "Desvinculados"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.LightCoral
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(415, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(140, 20)
        Me.Label9.TabIndex = 57
        Me.Label9.Text = "Egresos"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(248, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(161, 20)
        Me.Label8.TabIndex = 53
        Me.Label8.Text = "Ingresos"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(3, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(239, 20)
        Me.Label7.TabIndex = 56
        Me.Label7.Text = "Leyenda"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblMOnt2
        '
        Me.LblMOnt2.BackColor = System.Drawing.Color.Transparent
        Me.LblMOnt2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblMOnt2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblMOnt2.ForeColor = System.Drawing.Color.Black
        Me.LblMOnt2.Location = New System.Drawing.Point(720, 0)
        Me.LblMOnt2.Name = "LblMOnt2"
        Me.LblMOnt2.Size = New System.Drawing.Size(125, 25)
        Me.LblMOnt2.TabIndex = 55
        Me.LblMOnt2.Text = "0"
        Me.LblMOnt2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblMont1
        '
        Me.LblMont1.BackColor = System.Drawing.Color.Transparent
        Me.LblMont1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblMont1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblMont1.ForeColor = System.Drawing.Color.Black
        Me.LblMont1.Location = New System.Drawing.Point(415, 0)
        Me.LblMont1.Name = "LblMont1"
        Me.LblMont1.Size = New System.Drawing.Size(140, 25)
        Me.LblMont1.TabIndex = 54
        Me.LblMont1.Text = "0"
        Me.LblMont1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(561, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(153, 25)
        Me.Label6.TabIndex = 53
        Me.Label6.Text = "Total en Moneda x"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(248, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(161, 25)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "Total en Moneda x"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(239, 25)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "Registros de Pagos encontrados"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DbTotalMedios
        '
        Me.DbTotalMedios.AllowUserToAddRows = False
        Me.DbTotalMedios.AllowUserToDeleteRows = False
        Me.DbTotalMedios.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.DbTotalMedios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbTotalMedios.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2})
        Me.DbTotalMedios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbTotalMedios.Location = New System.Drawing.Point(3, 282)
        Me.DbTotalMedios.MultiSelect = False
        Me.DbTotalMedios.Name = "DbTotalMedios"
        Me.DbTotalMedios.ReadOnly = True
        Me.DbTotalMedios.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbTotalMedios.Size = New System.Drawing.Size(848, 92)
        Me.DbTotalMedios.TabIndex = 16
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'Rfinanciero
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(854, 491)
        Me.Controls.Add(Me.Tblp)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Rfinanciero"
        Me.Text = "Rfinanciero"
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Tblp.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.Dbcaja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.DbTotalMedios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ArchivoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents lbltitle1 As ToolStripButton
    Friend WithEvents CmbCaja As ToolStripComboBox
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents tlver As ToolStripDropDownButton
    Friend WithEvents tlverstat As ToolStripMenuItem
    Friend WithEvents tlvrealtime As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents Button1 As ToolStripButton
    Friend WithEvents Label41 As Label
    Friend WithEvents Date2 As DateTimePicker
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents Date1 As DateTimePicker
    Friend WithEvents CmbMoving As ComboBox
    Friend WithEvents tmrefresh As Timer
    Friend WithEvents Tblp As TableLayoutPanel
    Friend WithEvents DbTotalMedios As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents Dbcaja As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents ToolStripButton5 As ToolStripDropDownButton
    Friend WithEvents ListadoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SoloTotalesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents ToolStripButton7 As ToolStripButton
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Lbl25 As ToolStripLabel
    Friend WithEvents LblCriterio As ToolStripLabel
    Friend WithEvents LblTitular As Label
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents LblMOnt2 As Label
    Friend WithEvents LblMont1 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents LblPedidoGet As ToolStripLabel
    Friend WithEvents LblTipoDoc As ToolStripLabel
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents CmbUsuario As ToolStripComboBox
    Friend WithEvents MnuFiltro As ToolStripDropDownButton
    Friend WithEvents MnuTodo As ToolStripMenuItem
    Friend WithEvents MnuIngresos As ToolStripMenuItem
    Friend WithEvents MnuEgresos As ToolStripMenuItem
    Friend WithEvents MnuDesvinculados As ToolStripMenuItem
    Friend WithEvents AdministrativosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ImpresionNormalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImpresiónMinimaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents MedioEspecificoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LblExplicaMedioFiltro As Label
    Friend WithEvents ToolStripDropDownButton1 As ToolStripDropDownButton
    Friend WithEvents mnuCobrar As ToolStripMenuItem
    Friend WithEvents TlVincular As ToolStripButton
    Friend WithEvents ToolStripDropDownButton4 As ToolStripDropDownButton
    Friend WithEvents DetallesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ResumenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As ToolStripMenuItem
End Class
