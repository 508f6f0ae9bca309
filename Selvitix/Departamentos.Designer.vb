<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Departamentos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Departamentos))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNormalizar = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tlver = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tlverstat = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlvrealtime = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClasificacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarcasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.lbltit = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlimport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlexport = New System.Windows.Forms.ToolStripButton()
        Me.tlprint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlexit = New System.Windows.Forms.ToolStripButton()
        Me.lblllamada = New System.Windows.Forms.ToolStripLabel()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Pb1 = New System.Windows.Forms.ProgressBar()
        Me.lbldice = New System.Windows.Forms.Label()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtdescribe = New System.Windows.Forms.TextBox()
        Me.txtcode = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.txtsearch = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlnew = New System.Windows.Forms.ToolStripButton()
        Me.tledit = New System.Windows.Forms.ToolStripButton()
        Me.tlreplace = New System.Windows.Forms.ToolStripButton()
        Me.tlkill = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlborrarvicnulo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlcancel = New System.Windows.Forms.ToolStripButton()
        Me.tlsave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblresultaprod = New System.Windows.Forms.Label()
        Me.dbproducts = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EliminarTodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dbproducts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(682, 24)
        Me.MenuStrip1.TabIndex = 211
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNormalizar, Me.EliminarTodosToolStripMenuItem, Me.SalirToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(60, 20)
        Me.ToolStripMenuItem1.Text = "Archivo"
        '
        'mnuNormalizar
        '
        Me.mnuNormalizar.Name = "mnuNormalizar"
        Me.mnuNormalizar.Size = New System.Drawing.Size(286, 22)
        Me.mnuNormalizar.Text = "Normalizar Datos en Sucursales y Filiales"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(286, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlver, Me.ToolStripSeparator9, Me.lbltit, Me.ToolStripSeparator10, Me.ToolStripSeparator7, Me.tlimport, Me.ToolStripSeparator1, Me.tlexport, Me.tlprint, Me.ToolStripSeparator8, Me.tlexit, Me.lblllamada})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(682, 39)
        Me.ToolStrip2.TabIndex = 212
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tlver
        '
        Me.tlver.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlverstat, Me.tlvrealtime, Me.ClasificacionesToolStripMenuItem, Me.MarcasToolStripMenuItem})
        Me.tlver.Enabled = False
        Me.tlver.ForeColor = System.Drawing.Color.DimGray
        Me.tlver.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlver.Name = "tlver"
        Me.tlver.Size = New System.Drawing.Size(70, 36)
        Me.tlver.Text = "Opciones"
        Me.tlver.ToolTipText = "Vista previa de Informes"
        '
        'tlverstat
        '
        Me.tlverstat.Name = "tlverstat"
        Me.tlverstat.Size = New System.Drawing.Size(178, 22)
        Me.tlverstat.Text = "Departamentos"
        '
        'tlvrealtime
        '
        Me.tlvrealtime.Name = "tlvrealtime"
        Me.tlvrealtime.Size = New System.Drawing.Size(178, 22)
        Me.tlvrealtime.Text = "Sub Departamentos"
        '
        'ClasificacionesToolStripMenuItem
        '
        Me.ClasificacionesToolStripMenuItem.Name = "ClasificacionesToolStripMenuItem"
        Me.ClasificacionesToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ClasificacionesToolStripMenuItem.Text = "Clasificación"
        '
        'MarcasToolStripMenuItem
        '
        Me.MarcasToolStripMenuItem.Name = "MarcasToolStripMenuItem"
        Me.MarcasToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.MarcasToolStripMenuItem.Text = "Marcas"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'lbltit
        '
        Me.lbltit.AutoSize = False
        Me.lbltit.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltit.Name = "lbltit"
        Me.lbltit.Size = New System.Drawing.Size(200, 36)
        Me.lbltit.Text = "Departamentos"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'tlimport
        '
        Me.tlimport.Image = My.Resources.Resources.arrow_up
        Me.tlimport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlimport.Name = "tlimport"
        Me.tlimport.Size = New System.Drawing.Size(89, 36)
        Me.tlimport.Text = "Importar"
        Me.tlimport.ToolTipText = "Importar el departamento, arca o sub departamento"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'tlexport
        '
        Me.tlexport.Image = My.Resources.Resources.arrow_switch
        Me.tlexport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlexport.Name = "tlexport"
        Me.tlexport.Size = New System.Drawing.Size(86, 36)
        Me.tlexport.Text = "Exportar"
        Me.tlexport.ToolTipText = "Exportar"
        '
        'tlprint
        '
        Me.tlprint.Image = My.Resources.Resources.printer_empty
        Me.tlprint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlprint.Name = "tlprint"
        Me.tlprint.Size = New System.Drawing.Size(89, 36)
        Me.tlprint.Text = "Imprimir"
        Me.tlprint.ToolTipText = "Imprimir"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'tlexit
        '
        Me.tlexit.Image = My.Resources.Resources.door_out
        Me.tlexit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlexit.Name = "tlexit"
        Me.tlexit.Size = New System.Drawing.Size(65, 36)
        Me.tlexit.Text = "Salir"
        Me.tlexit.ToolTipText = "Cerrar esta Ventana"
        '
        'lblllamada
        '
        Me.lblllamada.Name = "lblllamada"
        Me.lblllamada.Size = New System.Drawing.Size(13, 36)
        Me.lblllamada.Text = "0"
        Me.lblllamada.Visible = False
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl2.Location = New System.Drawing.Point(0, 63)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(682, 448)
        Me.TabControl2.TabIndex = 213
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(674, 418)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Listado"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Pb1, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.lbldice, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.db1, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 4
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(668, 412)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'Pb1
        '
        Me.Pb1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pb1.Location = New System.Drawing.Point(3, 395)
        Me.Pb1.Maximum = 10
        Me.Pb1.Name = "Pb1"
        Me.Pb1.Size = New System.Drawing.Size(662, 14)
        Me.Pb1.TabIndex = 13
        '
        'lbldice
        '
        Me.lbldice.AutoSize = True
        Me.lbldice.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbldice.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbldice.Location = New System.Drawing.Point(3, 372)
        Me.lbldice.Name = "lbldice"
        Me.lbldice.Size = New System.Drawing.Size(41, 15)
        Me.lbldice.TabIndex = 10
        Me.lbldice.Text = "Label1"
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Location = New System.Drawing.Point(3, 99)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(662, 270)
        Me.db1.TabIndex = 11
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtdescribe)
        Me.Panel1.Controls.Add(Me.txtcode)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(662, 90)
        Me.Panel1.TabIndex = 12
        '
        'txtdescribe
        '
        Me.txtdescribe.Location = New System.Drawing.Point(253, 51)
        Me.txtdescribe.MaxLength = 70
        Me.txtdescribe.Name = "txtdescribe"
        Me.txtdescribe.ReadOnly = True
        Me.txtdescribe.Size = New System.Drawing.Size(391, 25)
        Me.txtdescribe.TabIndex = 215
        '
        'txtcode
        '
        Me.txtcode.Location = New System.Drawing.Point(78, 51)
        Me.txtcode.MaxLength = 6
        Me.txtcode.Name = "txtcode"
        Me.txtcode.ReadOnly = True
        Me.txtcode.Size = New System.Drawing.Size(81, 25)
        Me.txtcode.TabIndex = 213
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 23)
        Me.Label1.TabIndex = 212
        Me.Label1.Text = "Código"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.txtsearch, Me.ToolStripSeparator3, Me.tlnew, Me.tledit, Me.tlreplace, Me.tlkill, Me.ToolStripSeparator2, Me.tlborrarvicnulo, Me.ToolStripSeparator6, Me.tlcancel, Me.tlsave, Me.ToolStripSeparator5, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(662, 39)
        Me.ToolStrip1.TabIndex = 211
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(46, 36)
        Me.ToolStripLabel1.Text = "Buscar"
        '
        'txtsearch
        '
        Me.txtsearch.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(150, 39)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'tlnew
        '
        Me.tlnew.Image = My.Resources.Resources.page_white
        Me.tlnew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlnew.Name = "tlnew"
        Me.tlnew.Size = New System.Drawing.Size(36, 36)
        Me.tlnew.ToolTipText = "Crear Nuevo"
        '
        'tledit
        '
        Me.tledit.Enabled = False
        Me.tledit.Image = My.Resources.Resources.style_edit
        Me.tledit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tledit.Name = "tledit"
        Me.tledit.Size = New System.Drawing.Size(36, 36)
        Me.tledit.ToolTipText = "Editar selección"
        '
        'tlreplace
        '
        Me.tlreplace.Enabled = False
        Me.tlreplace.Image = My.Resources.Resources.duplicar1
        Me.tlreplace.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlreplace.Name = "tlreplace"
        Me.tlreplace.Size = New System.Drawing.Size(36, 36)
        Me.tlreplace.ToolTipText = "Reemplazar"
        '
        'tlkill
        '
        Me.tlkill.Enabled = False
        Me.tlkill.Image = My.Resources.Resources.cross
        Me.tlkill.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlkill.Name = "tlkill"
        Me.tlkill.Size = New System.Drawing.Size(36, 36)
        Me.tlkill.ToolTipText = "Eliminar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'tlborrarvicnulo
        '
        Me.tlborrarvicnulo.Enabled = False
        Me.tlborrarvicnulo.Image = My.Resources.Resources.clear
        Me.tlborrarvicnulo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlborrarvicnulo.Name = "tlborrarvicnulo"
        Me.tlborrarvicnulo.Size = New System.Drawing.Size(36, 36)
        Me.tlborrarvicnulo.ToolTipText = "Borrar vinculo en Producto"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'tlcancel
        '
        Me.tlcancel.Enabled = False
        Me.tlcancel.Image = My.Resources.Resources.diskcancel
        Me.tlcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcancel.Name = "tlcancel"
        Me.tlcancel.Size = New System.Drawing.Size(94, 36)
        Me.tlcancel.Text = "&Cancelar"
        Me.tlcancel.ToolTipText = "Cancelar Creación de Edición"
        '
        'tlsave
        '
        Me.tlsave.Enabled = False
        Me.tlsave.Image = My.Resources.Resources.disk
        Me.tlsave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsave.Name = "tlsave"
        Me.tlsave.Size = New System.Drawing.Size(92, 36)
        Me.tlsave.Text = "&Guardar"
        Me.tlsave.ToolTipText = "Guardar"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.help_here
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton2.ToolTipText = "Ayuda sobre este modulo"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(153, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 22)
        Me.Label2.TabIndex = 214
        Me.Label2.Text = "Descripción"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 26)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(674, 418)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "Productos Vinculados"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblresultaprod, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.dbproducts, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(668, 412)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(662, 24)
        Me.Label3.TabIndex = 215
        Me.Label3.Text = "Descripción"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblresultaprod
        '
        Me.lblresultaprod.AutoSize = True
        Me.lblresultaprod.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblresultaprod.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblresultaprod.Location = New System.Drawing.Point(3, 392)
        Me.lblresultaprod.Name = "lblresultaprod"
        Me.lblresultaprod.Size = New System.Drawing.Size(41, 15)
        Me.lblresultaprod.TabIndex = 11
        Me.lblresultaprod.Text = "Label1"
        '
        'dbproducts
        '
        Me.dbproducts.AllowUserToAddRows = False
        Me.dbproducts.AllowUserToDeleteRows = False
        Me.dbproducts.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.dbproducts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbproducts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2})
        Me.dbproducts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbproducts.Location = New System.Drawing.Point(3, 27)
        Me.dbproducts.MultiSelect = False
        Me.dbproducts.Name = "dbproducts"
        Me.dbproducts.ReadOnly = True
        Me.dbproducts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbproducts.Size = New System.Drawing.Size(662, 362)
        Me.dbproducts.TabIndex = 9
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'EliminarTodosToolStripMenuItem
        '
        Me.EliminarTodosToolStripMenuItem.Name = "EliminarTodosToolStripMenuItem"
        Me.EliminarTodosToolStripMenuItem.Size = New System.Drawing.Size(286, 22)
        Me.EliminarTodosToolStripMenuItem.Text = "Eliminar Listado Completo"
        '
        'Departamentos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(682, 511)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Departamentos"
        Me.Text = "Departamentos, Sub Departamentos, Clasificación y Marcas"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dbproducts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlver As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tlverstat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlvrealtime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClasificacionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarcasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lbltit As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dbproducts As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbldice As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tlexit As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtsearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlnew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tledit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlkill As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlexport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlprint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlimport As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtdescribe As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents lblllamada As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblresultaprod As System.Windows.Forms.Label
    Friend WithEvents Pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tlreplace As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlborrarvicnulo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuNormalizar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarTodosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
