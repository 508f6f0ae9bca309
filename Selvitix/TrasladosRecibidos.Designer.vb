<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TrasladosRecibidos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TrasladosRecibidos))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.TlOpciones = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TrasladoLocalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrasladoASucursalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblOpciones = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.LblNroTrasladoOK = New System.Windows.Forms.ToolStripLabel()
        Me.TlStstus = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblStatus = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlEdit = New System.Windows.Forms.ToolStripButton()
        Me.TlCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tlsalvar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlAplicar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tlprint = New System.Windows.Forms.ToolStripButton()
        Me.TlExport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LblQuantyTR = New System.Windows.Forms.Label()
        Me.LblQuantyToAplic = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblAjustado = New System.Windows.Forms.Label()
        Me.LblSumaTodo = New System.Windows.Forms.Label()
        Me.LblUni = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtExtFail = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.txtdeposito10 = New System.Windows.Forms.TextBox()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.txtdeposito9 = New System.Windows.Forms.TextBox()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.txtdeposito6 = New System.Windows.Forms.TextBox()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.txtdeposito7 = New System.Windows.Forms.TextBox()
        Me.txtdeposito8 = New System.Windows.Forms.TextBox()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.txtdeposito5 = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtdeposito4 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtexistencia = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtdeposito1 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtdeposito2 = New System.Windows.Forms.TextBox()
        Me.txtdeposito3 = New System.Windows.Forms.TextBox()
        Me.Lblcodigo = New System.Windows.Forms.Label()
        Me.lbldescribe = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label157 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblTotQuanty = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LblFaltante = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(871, 24)
        Me.MenuStrip1.TabIndex = 214
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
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
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlOpciones, Me.LblOpciones, Me.ToolStripLabel1, Me.LblNroTrasladoOK, Me.TlStstus, Me.LblStatus, Me.ToolStripSeparator6, Me.TlEdit, Me.TlCancel, Me.ToolStripSeparator8, Me.Tlsalvar, Me.ToolStripSeparator11, Me.ToolStripSeparator9, Me.TlAplicar, Me.ToolStripSeparator10, Me.Tlprint, Me.TlExport, Me.ToolStripButton12})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(871, 39)
        Me.ToolStrip2.TabIndex = 216
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'TlOpciones
        '
        Me.TlOpciones.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TrasladoLocalToolStripMenuItem, Me.TrasladoASucursalesToolStripMenuItem})
        Me.TlOpciones.Image = My.Resources.Resources.page_white
        Me.TlOpciones.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlOpciones.Name = "TlOpciones"
        Me.TlOpciones.Size = New System.Drawing.Size(102, 36)
        Me.TlOpciones.Text = "Opciones"
        Me.TlOpciones.ToolTipText = "Opciones de consulta"
        '
        'TrasladoLocalToolStripMenuItem
        '
        Me.TrasladoLocalToolStripMenuItem.Name = "TrasladoLocalToolStripMenuItem"
        Me.TrasladoLocalToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.TrasladoLocalToolStripMenuItem.Text = "Traslado Seleccionado"
        '
        'TrasladoASucursalesToolStripMenuItem
        '
        Me.TrasladoASucursalesToolStripMenuItem.Name = "TrasladoASucursalesToolStripMenuItem"
        Me.TrasladoASucursalesToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.TrasladoASucursalesToolStripMenuItem.Text = "Todos"
        '
        'LblOpciones
        '
        Me.LblOpciones.ForeColor = System.Drawing.Color.Navy
        Me.LblOpciones.Name = "LblOpciones"
        Me.LblOpciones.Size = New System.Drawing.Size(73, 36)
        Me.LblOpciones.Text = "xxxxxxxxxxx"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(27, 36)
        Me.ToolStripLabel1.Text = "Ref:"
        '
        'LblNroTrasladoOK
        '
        Me.LblNroTrasladoOK.Name = "LblNroTrasladoOK"
        Me.LblNroTrasladoOK.Size = New System.Drawing.Size(38, 36)
        Me.LblNroTrasladoOK.Text = "Todos"
        '
        'TlStstus
        '
        Me.TlStstus.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem1, Me.TodosToolStripMenuItem})
        Me.TlStstus.Image = My.Resources.Resources.asterisk_orange
        Me.TlStstus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlStstus.Name = "TlStstus"
        Me.TlStstus.Size = New System.Drawing.Size(84, 36)
        Me.TlStstus.Text = "Status"
        Me.TlStstus.ToolTipText = "Opciones de consulta"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem2.Text = "Aplicados"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem1.Text = "Por Aplicar"
        '
        'TodosToolStripMenuItem
        '
        Me.TodosToolStripMenuItem.Name = "TodosToolStripMenuItem"
        Me.TodosToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.TodosToolStripMenuItem.Text = "Todos"
        '
        'LblStatus
        '
        Me.LblStatus.ForeColor = System.Drawing.Color.Navy
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(38, 36)
        Me.LblStatus.Text = "Todos"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'TlEdit
        '
        Me.TlEdit.Enabled = False
        Me.TlEdit.Image = My.Resources.Resources.style_edit
        Me.TlEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlEdit.Name = "TlEdit"
        Me.TlEdit.Size = New System.Drawing.Size(36, 36)
        Me.TlEdit.ToolTipText = "Editar ubicación de existencias"
        '
        'TlCancel
        '
        Me.TlCancel.Enabled = False
        Me.TlCancel.Image = My.Resources.Resources.diskcancel
        Me.TlCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlCancel.Name = "TlCancel"
        Me.TlCancel.Size = New System.Drawing.Size(89, 36)
        Me.TlCancel.Text = "Cancelar"
        Me.TlCancel.ToolTipText = "Cancelar los cambios"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'Tlsalvar
        '
        Me.Tlsalvar.Enabled = False
        Me.Tlsalvar.Image = My.Resources.Resources.disk
        Me.Tlsalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tlsalvar.Name = "Tlsalvar"
        Me.Tlsalvar.Size = New System.Drawing.Size(85, 36)
        Me.Tlsalvar.Text = "Guardar"
        Me.Tlsalvar.ToolTipText = "Guardar cambios en el Item a trasladar"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'TlAplicar
        '
        Me.TlAplicar.Enabled = False
        Me.TlAplicar.Image = My.Resources.Resources.accept
        Me.TlAplicar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlAplicar.Name = "TlAplicar"
        Me.TlAplicar.Size = New System.Drawing.Size(80, 36)
        Me.TlAplicar.Text = "Aplicar"
        Me.TlAplicar.ToolTipText = "Aplicar y Ejecutar el traslado recibido"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 39)
        '
        'Tlprint
        '
        Me.Tlprint.Image = My.Resources.Resources.printer_empty
        Me.Tlprint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tlprint.Name = "Tlprint"
        Me.Tlprint.Size = New System.Drawing.Size(36, 36)
        Me.Tlprint.ToolTipText = "Imprimir Listado"
        '
        'TlExport
        '
        Me.TlExport.Image = My.Resources.Resources.arrow_switch
        Me.TlExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlExport.Name = "TlExport"
        Me.TlExport.Size = New System.Drawing.Size(36, 36)
        Me.TlExport.ToolTipText = "Exportar Listado"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Image = My.Resources.Resources.door_out
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(65, 36)
        Me.ToolStripButton12.Text = "Salir"
        Me.ToolStripButton12.ToolTipText = "Cerrar esta Ventana"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Db1, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel6, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 63)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 126.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(871, 468)
        Me.TableLayoutPanel5.TabIndex = 217
        '
        'Db1
        '
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.AllowUserToDeleteRows = False
        Me.Db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4})
        Me.Db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Db1.Location = New System.Drawing.Point(3, 129)
        Me.Db1.Name = "Db1"
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.Size = New System.Drawing.Size(865, 316)
        Me.Db1.TabIndex = 42
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Codigo"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 8
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel6.Controls.Add(Me.LblFaltante, 5, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label6, 4, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.LblQuantyTR, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.LblQuantyToAplic, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.LblTotQuanty, 7, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label5, 6, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 451)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(865, 14)
        Me.TableLayoutPanel6.TabIndex = 213
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(219, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 14)
        Me.Label2.TabIndex = 383
        Me.Label2.Text = "Productos por aplicar"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(102, 14)
        Me.Label10.TabIndex = 382
        Me.Label10.Text = "Productos Listados"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblQuantyTR
        '
        Me.LblQuantyTR.BackColor = System.Drawing.Color.Transparent
        Me.LblQuantyTR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblQuantyTR.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblQuantyTR.ForeColor = System.Drawing.Color.Black
        Me.LblQuantyTR.Location = New System.Drawing.Point(111, 0)
        Me.LblQuantyTR.Name = "LblQuantyTR"
        Me.LblQuantyTR.Size = New System.Drawing.Size(102, 14)
        Me.LblQuantyTR.TabIndex = 389
        Me.LblQuantyTR.Text = "0"
        Me.LblQuantyTR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblQuantyToAplic
        '
        Me.LblQuantyToAplic.BackColor = System.Drawing.Color.Transparent
        Me.LblQuantyToAplic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblQuantyToAplic.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblQuantyToAplic.ForeColor = System.Drawing.Color.Black
        Me.LblQuantyToAplic.Location = New System.Drawing.Point(327, 0)
        Me.LblQuantyToAplic.Name = "LblQuantyToAplic"
        Me.LblQuantyToAplic.Size = New System.Drawing.Size(102, 14)
        Me.LblQuantyToAplic.TabIndex = 390
        Me.LblQuantyToAplic.Text = "0"
        Me.LblQuantyToAplic.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.LblAjustado)
        Me.Panel3.Controls.Add(Me.LblSumaTodo)
        Me.Panel3.Controls.Add(Me.LblUni)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.TxtExtFail)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.Label129)
        Me.Panel3.Controls.Add(Me.txtdeposito10)
        Me.Panel3.Controls.Add(Me.Label130)
        Me.Panel3.Controls.Add(Me.txtdeposito9)
        Me.Panel3.Controls.Add(Me.Label131)
        Me.Panel3.Controls.Add(Me.Label132)
        Me.Panel3.Controls.Add(Me.txtdeposito6)
        Me.Panel3.Controls.Add(Me.Label133)
        Me.Panel3.Controls.Add(Me.txtdeposito7)
        Me.Panel3.Controls.Add(Me.txtdeposito8)
        Me.Panel3.Controls.Add(Me.Label128)
        Me.Panel3.Controls.Add(Me.txtdeposito5)
        Me.Panel3.Controls.Add(Me.Label58)
        Me.Panel3.Controls.Add(Me.txtdeposito4)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Controls.Add(Me.txtexistencia)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.txtdeposito1)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.txtdeposito2)
        Me.Panel3.Controls.Add(Me.txtdeposito3)
        Me.Panel3.Controls.Add(Me.Lblcodigo)
        Me.Panel3.Controls.Add(Me.lbldescribe)
        Me.Panel3.Controls.Add(Me.Label100)
        Me.Panel3.Controls.Add(Me.Label157)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(865, 120)
        Me.Panel3.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gray
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(729, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 25)
        Me.Label4.TabIndex = 547
        Me.Label4.Text = "Comparativa"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblAjustado
        '
        Me.LblAjustado.BackColor = System.Drawing.Color.Maroon
        Me.LblAjustado.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblAjustado.ForeColor = System.Drawing.Color.White
        Me.LblAjustado.Location = New System.Drawing.Point(798, 55)
        Me.LblAjustado.Name = "LblAjustado"
        Me.LblAjustado.Size = New System.Drawing.Size(61, 24)
        Me.LblAjustado.TabIndex = 546
        Me.LblAjustado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblSumaTodo
        '
        Me.LblSumaTodo.BackColor = System.Drawing.Color.Gray
        Me.LblSumaTodo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblSumaTodo.ForeColor = System.Drawing.Color.White
        Me.LblSumaTodo.Location = New System.Drawing.Point(729, 55)
        Me.LblSumaTodo.Name = "LblSumaTodo"
        Me.LblSumaTodo.Size = New System.Drawing.Size(63, 24)
        Me.LblSumaTodo.TabIndex = 545
        Me.LblSumaTodo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblUni
        '
        Me.LblUni.BackColor = System.Drawing.Color.Gray
        Me.LblUni.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblUni.ForeColor = System.Drawing.Color.White
        Me.LblUni.Location = New System.Drawing.Point(712, 5)
        Me.LblUni.Name = "LblUni"
        Me.LblUni.Size = New System.Drawing.Size(23, 14)
        Me.LblUni.TabIndex = 544
        Me.LblUni.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblUni.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Gray
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(521, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 25)
        Me.Label3.TabIndex = 543
        Me.Label3.Text = "Código"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtExtFail
        '
        Me.TxtExtFail.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtExtFail.Location = New System.Drawing.Point(732, 84)
        Me.TxtExtFail.MaxLength = 10
        Me.TxtExtFail.Name = "TxtExtFail"
        Me.TxtExtFail.ReadOnly = True
        Me.TxtExtFail.Size = New System.Drawing.Size(127, 25)
        Me.TxtExtFail.TabIndex = 541
        Me.TxtExtFail.Tag = "."
        Me.TxtExtFail.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(598, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 25)
        Me.Label1.TabIndex = 542
        Me.Label1.Text = "Existencia Faltante"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label129
        '
        Me.Label129.BackColor = System.Drawing.Color.Transparent
        Me.Label129.Font = New System.Drawing.Font("Segoe UI", 6.0!)
        Me.Label129.ForeColor = System.Drawing.Color.Black
        Me.Label129.Location = New System.Drawing.Point(497, 82)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(23, 25)
        Me.Label129.TabIndex = 540
        Me.Label129.Text = "d10"
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito10
        '
        Me.txtdeposito10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito10.Location = New System.Drawing.Point(522, 82)
        Me.txtdeposito10.MaxLength = 10
        Me.txtdeposito10.Name = "txtdeposito10"
        Me.txtdeposito10.ReadOnly = True
        Me.txtdeposito10.Size = New System.Drawing.Size(75, 25)
        Me.txtdeposito10.TabIndex = 539
        Me.txtdeposito10.Tag = "."
        Me.txtdeposito10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label130
        '
        Me.Label130.BackColor = System.Drawing.Color.Transparent
        Me.Label130.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label130.ForeColor = System.Drawing.Color.Black
        Me.Label130.Location = New System.Drawing.Point(395, 82)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(23, 25)
        Me.Label130.TabIndex = 538
        Me.Label130.Text = "d9"
        Me.Label130.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito9
        '
        Me.txtdeposito9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito9.Location = New System.Drawing.Point(420, 82)
        Me.txtdeposito9.MaxLength = 10
        Me.txtdeposito9.Name = "txtdeposito9"
        Me.txtdeposito9.ReadOnly = True
        Me.txtdeposito9.Size = New System.Drawing.Size(75, 25)
        Me.txtdeposito9.TabIndex = 537
        Me.txtdeposito9.Tag = "."
        Me.txtdeposito9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label131
        '
        Me.Label131.BackColor = System.Drawing.Color.Transparent
        Me.Label131.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label131.ForeColor = System.Drawing.Color.Black
        Me.Label131.Location = New System.Drawing.Point(293, 82)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(23, 25)
        Me.Label131.TabIndex = 536
        Me.Label131.Text = "d8"
        Me.Label131.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label132
        '
        Me.Label132.BackColor = System.Drawing.Color.Transparent
        Me.Label132.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label132.ForeColor = System.Drawing.Color.Black
        Me.Label132.Location = New System.Drawing.Point(191, 82)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(23, 25)
        Me.Label132.TabIndex = 535
        Me.Label132.Text = "d7"
        Me.Label132.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito6
        '
        Me.txtdeposito6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito6.Location = New System.Drawing.Point(114, 82)
        Me.txtdeposito6.MaxLength = 10
        Me.txtdeposito6.Name = "txtdeposito6"
        Me.txtdeposito6.ReadOnly = True
        Me.txtdeposito6.Size = New System.Drawing.Size(75, 25)
        Me.txtdeposito6.TabIndex = 531
        Me.txtdeposito6.Tag = "."
        Me.txtdeposito6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label133
        '
        Me.Label133.BackColor = System.Drawing.Color.Transparent
        Me.Label133.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label133.ForeColor = System.Drawing.Color.Black
        Me.Label133.Location = New System.Drawing.Point(10, 82)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(102, 25)
        Me.Label133.TabIndex = 534
        Me.Label133.Text = "Deposito 6"
        Me.Label133.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito7
        '
        Me.txtdeposito7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito7.Location = New System.Drawing.Point(216, 82)
        Me.txtdeposito7.MaxLength = 10
        Me.txtdeposito7.Name = "txtdeposito7"
        Me.txtdeposito7.ReadOnly = True
        Me.txtdeposito7.Size = New System.Drawing.Size(75, 25)
        Me.txtdeposito7.TabIndex = 532
        Me.txtdeposito7.Tag = "."
        Me.txtdeposito7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtdeposito8
        '
        Me.txtdeposito8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito8.Location = New System.Drawing.Point(316, 82)
        Me.txtdeposito8.MaxLength = 10
        Me.txtdeposito8.Name = "txtdeposito8"
        Me.txtdeposito8.ReadOnly = True
        Me.txtdeposito8.Size = New System.Drawing.Size(75, 25)
        Me.txtdeposito8.TabIndex = 533
        Me.txtdeposito8.Tag = "."
        Me.txtdeposito8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label128
        '
        Me.Label128.BackColor = System.Drawing.Color.Transparent
        Me.Label128.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label128.ForeColor = System.Drawing.Color.Black
        Me.Label128.Location = New System.Drawing.Point(623, 55)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(23, 25)
        Me.Label128.TabIndex = 530
        Me.Label128.Text = "d5"
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito5
        '
        Me.txtdeposito5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito5.Location = New System.Drawing.Point(648, 55)
        Me.txtdeposito5.MaxLength = 10
        Me.txtdeposito5.Name = "txtdeposito5"
        Me.txtdeposito5.ReadOnly = True
        Me.txtdeposito5.Size = New System.Drawing.Size(75, 25)
        Me.txtdeposito5.TabIndex = 529
        Me.txtdeposito5.Tag = "."
        Me.txtdeposito5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label58.ForeColor = System.Drawing.Color.Black
        Me.Label58.Location = New System.Drawing.Point(521, 55)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(23, 25)
        Me.Label58.TabIndex = 528
        Me.Label58.Text = "d4"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito4
        '
        Me.txtdeposito4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito4.Location = New System.Drawing.Point(546, 55)
        Me.txtdeposito4.MaxLength = 10
        Me.txtdeposito4.Name = "txtdeposito4"
        Me.txtdeposito4.ReadOnly = True
        Me.txtdeposito4.Size = New System.Drawing.Size(75, 25)
        Me.txtdeposito4.TabIndex = 527
        Me.txtdeposito4.Tag = "."
        Me.txtdeposito4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(419, 55)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(23, 25)
        Me.Label26.TabIndex = 526
        Me.Label26.Text = "d3"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(317, 55)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(23, 25)
        Me.Label25.TabIndex = 525
        Me.Label25.Text = "d2"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtexistencia
        '
        Me.txtexistencia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtexistencia.Location = New System.Drawing.Point(114, 55)
        Me.txtexistencia.MaxLength = 10
        Me.txtexistencia.Name = "txtexistencia"
        Me.txtexistencia.ReadOnly = True
        Me.txtexistencia.Size = New System.Drawing.Size(98, 25)
        Me.txtexistencia.TabIndex = 519
        Me.txtexistencia.Tag = "."
        Me.txtexistencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(3, 54)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(108, 25)
        Me.Label17.TabIndex = 523
        Me.Label17.Text = "Existencia Local"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito1
        '
        Me.txtdeposito1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito1.Location = New System.Drawing.Point(240, 55)
        Me.txtdeposito1.MaxLength = 10
        Me.txtdeposito1.Name = "txtdeposito1"
        Me.txtdeposito1.ReadOnly = True
        Me.txtdeposito1.Size = New System.Drawing.Size(75, 25)
        Me.txtdeposito1.TabIndex = 520
        Me.txtdeposito1.Tag = "."
        Me.txtdeposito1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(218, 55)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 25)
        Me.Label24.TabIndex = 524
        Me.Label24.Text = "d1"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito2
        '
        Me.txtdeposito2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito2.Location = New System.Drawing.Point(342, 55)
        Me.txtdeposito2.MaxLength = 10
        Me.txtdeposito2.Name = "txtdeposito2"
        Me.txtdeposito2.ReadOnly = True
        Me.txtdeposito2.Size = New System.Drawing.Size(75, 25)
        Me.txtdeposito2.TabIndex = 521
        Me.txtdeposito2.Tag = "."
        Me.txtdeposito2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtdeposito3
        '
        Me.txtdeposito3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito3.Location = New System.Drawing.Point(442, 55)
        Me.txtdeposito3.MaxLength = 10
        Me.txtdeposito3.Name = "txtdeposito3"
        Me.txtdeposito3.ReadOnly = True
        Me.txtdeposito3.Size = New System.Drawing.Size(75, 25)
        Me.txtdeposito3.TabIndex = 522
        Me.txtdeposito3.Tag = "."
        Me.txtdeposito3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lblcodigo
        '
        Me.Lblcodigo.BackColor = System.Drawing.Color.Gray
        Me.Lblcodigo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Lblcodigo.ForeColor = System.Drawing.Color.White
        Me.Lblcodigo.Location = New System.Drawing.Point(598, 29)
        Me.Lblcodigo.Name = "Lblcodigo"
        Me.Lblcodigo.Size = New System.Drawing.Size(125, 25)
        Me.Lblcodigo.TabIndex = 346
        Me.Lblcodigo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldescribe
        '
        Me.lbldescribe.BackColor = System.Drawing.Color.DarkGray
        Me.lbldescribe.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbldescribe.ForeColor = System.Drawing.Color.White
        Me.lbldescribe.Location = New System.Drawing.Point(91, 29)
        Me.lbldescribe.Name = "lbldescribe"
        Me.lbldescribe.Size = New System.Drawing.Size(426, 25)
        Me.lbldescribe.TabIndex = 348
        Me.lbldescribe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.Color.Gray
        Me.Label100.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label100.ForeColor = System.Drawing.Color.White
        Me.Label100.Location = New System.Drawing.Point(9, 29)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(76, 25)
        Me.Label100.TabIndex = 347
        Me.Label100.Text = "Descripción"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label157
        '
        Me.Label157.BackColor = System.Drawing.Color.DarkGray
        Me.Label157.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label157.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label157.ForeColor = System.Drawing.Color.White
        Me.Label157.Location = New System.Drawing.Point(0, 0)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(865, 19)
        Me.Label157.TabIndex = 16
        Me.Label157.Text = "Traslado recibidos desde Sucursales"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(651, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 14)
        Me.Label5.TabIndex = 384
        Me.Label5.Text = "Cantidades totales"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotQuanty
        '
        Me.LblTotQuanty.BackColor = System.Drawing.Color.Transparent
        Me.LblTotQuanty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblTotQuanty.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblTotQuanty.ForeColor = System.Drawing.Color.Black
        Me.LblTotQuanty.Location = New System.Drawing.Point(759, 0)
        Me.LblTotQuanty.Name = "LblTotQuanty"
        Me.LblTotQuanty.Size = New System.Drawing.Size(103, 14)
        Me.LblTotQuanty.TabIndex = 391
        Me.LblTotQuanty.Text = "0"
        Me.LblTotQuanty.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(435, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 14)
        Me.Label6.TabIndex = 385
        Me.Label6.Text = "Faltantes"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFaltante
        '
        Me.LblFaltante.BackColor = System.Drawing.Color.Transparent
        Me.LblFaltante.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblFaltante.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblFaltante.ForeColor = System.Drawing.Color.Black
        Me.LblFaltante.Location = New System.Drawing.Point(543, 0)
        Me.LblFaltante.Name = "LblFaltante"
        Me.LblFaltante.Size = New System.Drawing.Size(102, 14)
        Me.LblFaltante.TabIndex = 392
        Me.LblFaltante.Text = "0"
        Me.LblFaltante.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TrasladosRecibidos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(871, 531)
        Me.Controls.Add(Me.TableLayoutPanel5)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TrasladosRecibidos"
        Me.Text = "Traslados Recibidos Remotamente"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LblNroTrasladoOK As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlAplicar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LblQuantyTR As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label157 As System.Windows.Forms.Label
    Friend WithEvents TlOpciones As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TrasladoLocalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrasladoASucursalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tlprint As System.Windows.Forms.ToolStripButton
    Friend WithEvents LblOpciones As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStstus As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblStatus As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TodosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblQuantyToAplic As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Tlsalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Lblcodigo As System.Windows.Forms.Label
    Friend WithEvents lbldescribe As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtExtFail As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents txtdeposito10 As System.Windows.Forms.TextBox
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents txtdeposito9 As System.Windows.Forms.TextBox
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents txtdeposito6 As System.Windows.Forms.TextBox
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents txtdeposito7 As System.Windows.Forms.TextBox
    Friend WithEvents txtdeposito8 As System.Windows.Forms.TextBox
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents txtdeposito5 As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents txtdeposito4 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtexistencia As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtdeposito1 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtdeposito2 As System.Windows.Forms.TextBox
    Friend WithEvents txtdeposito3 As System.Windows.Forms.TextBox
    Friend WithEvents LblUni As System.Windows.Forms.Label
    Friend WithEvents LblSumaTodo As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents LblAjustado As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblTotQuanty As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LblFaltante As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
