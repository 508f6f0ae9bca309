<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CajaChica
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CajaChica))
        Me.tlprint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlrestar = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CajaChicaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu1i = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu2i = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu3i = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.AumentarFondoDeCajaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlaumentar = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlupdate = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tlexport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlexit = New System.Windows.Forms.ToolStripButton()
        Me.lblfondocaja3 = New System.Windows.Forms.Label()
        Me.lblfondocaja2 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblfondocaja1 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblchecks = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlprint
        '
        Me.tlprint.Image = My.Resources.Resources.printer_empty
        Me.tlprint.Name = "tlprint"
        Me.tlprint.Size = New System.Drawing.Size(36, 36)
        Me.tlprint.ToolTipText = "Imprimir"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'tlrestar
        '
        Me.tlrestar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CajaChicaToolStripMenuItem, Me.ToolStripSeparator6})
        Me.tlrestar.Image = My.Resources.Resources.coins_delete
        Me.tlrestar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlrestar.Name = "tlrestar"
        Me.tlrestar.Size = New System.Drawing.Size(45, 36)
        Me.tlrestar.ToolTipText = "Opciones de retiro de fondos"
        '
        'CajaChicaToolStripMenuItem
        '
        Me.CajaChicaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu1i, Me.Mnu2i, Me.Mnu3i})
        Me.CajaChicaToolStripMenuItem.Name = "CajaChicaToolStripMenuItem"
        Me.CajaChicaToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CajaChicaToolStripMenuItem.Text = "Caja Chica"
        '
        'Mnu1i
        '
        Me.Mnu1i.Name = "Mnu1i"
        Me.Mnu1i.Size = New System.Drawing.Size(180, 22)
        Me.Mnu1i.Text = "MOneda "
        '
        'Mnu2i
        '
        Me.Mnu2i.Name = "Mnu2i"
        Me.Mnu2i.Size = New System.Drawing.Size(180, 22)
        Me.Mnu2i.Text = "MOneda "
        '
        'Mnu3i
        '
        Me.Mnu3i.Name = "Mnu3i"
        Me.Mnu3i.Size = New System.Drawing.Size(180, 22)
        Me.Mnu3i.Text = "sddd"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(177, 6)
        '
        'AumentarFondoDeCajaToolStripMenuItem
        '
        Me.AumentarFondoDeCajaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu1, Me.Mnu2, Me.Mnu3})
        Me.AumentarFondoDeCajaToolStripMenuItem.Name = "AumentarFondoDeCajaToolStripMenuItem"
        Me.AumentarFondoDeCajaToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.AumentarFondoDeCajaToolStripMenuItem.Text = "Aumentar fondo de Caja Chica"
        '
        'Mnu3
        '
        Me.Mnu3.Name = "Mnu3"
        Me.Mnu3.Size = New System.Drawing.Size(180, 22)
        Me.Mnu3.Text = "sddd"
        '
        'Mnu2
        '
        Me.Mnu2.Name = "Mnu2"
        Me.Mnu2.Size = New System.Drawing.Size(180, 22)
        Me.Mnu2.Text = "MOneda "
        '
        'Mnu1
        '
        Me.Mnu1.Name = "Mnu1"
        Me.Mnu1.Size = New System.Drawing.Size(180, 22)
        Me.Mnu1.Text = "MOneda "
        '
        'tlaumentar
        '
        Me.tlaumentar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AumentarFondoDeCajaToolStripMenuItem})
        Me.tlaumentar.Image = My.Resources.Resources.coins_add
        Me.tlaumentar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlaumentar.Name = "tlaumentar"
        Me.tlaumentar.Size = New System.Drawing.Size(45, 36)
        Me.tlaumentar.ToolTipText = "Opciones de ingreso de fondos"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'tlupdate
        '
        Me.tlupdate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlupdate.Enabled = False
        Me.tlupdate.Image = My.Resources.Resources.control_repeat
        Me.tlupdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlupdate.Name = "tlupdate"
        Me.tlupdate.Size = New System.Drawing.Size(36, 36)
        Me.tlupdate.ToolTipText = "Actualiza"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ToolStrip3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlupdate, Me.ToolStripSeparator1, Me.ToolStripSeparator4, Me.tlaumentar, Me.tlrestar, Me.ToolStripSeparator5, Me.tlprint, Me.tlexport, Me.ToolStripSeparator2, Me.tlexit})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(755, 39)
        Me.ToolStrip3.Stretch = True
        Me.ToolStrip3.TabIndex = 337
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'tlexport
        '
        Me.tlexport.Image = My.Resources.Resources.arrow_switch
        Me.tlexport.Name = "tlexport"
        Me.tlexport.Size = New System.Drawing.Size(36, 36)
        Me.tlexport.ToolTipText = "Exportar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'tlexit
        '
        Me.tlexit.Image = My.Resources.Resources.door_out
        Me.tlexit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlexit.Name = "tlexit"
        Me.tlexit.Size = New System.Drawing.Size(36, 36)
        Me.tlexit.ToolTipText = "Cerrar esta Ventana"
        '
        'lblfondocaja3
        '
        Me.lblfondocaja3.BackColor = System.Drawing.Color.Gainsboro
        Me.lblfondocaja3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfondocaja3.Location = New System.Drawing.Point(178, 84)
        Me.lblfondocaja3.Name = "lblfondocaja3"
        Me.lblfondocaja3.Size = New System.Drawing.Size(159, 23)
        Me.lblfondocaja3.TabIndex = 375
        Me.lblfondocaja3.Text = "0"
        Me.lblfondocaja3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblfondocaja2
        '
        Me.lblfondocaja2.BackColor = System.Drawing.Color.Gainsboro
        Me.lblfondocaja2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfondocaja2.Location = New System.Drawing.Point(178, 60)
        Me.lblfondocaja2.Name = "lblfondocaja2"
        Me.lblfondocaja2.Size = New System.Drawing.Size(159, 23)
        Me.lblfondocaja2.TabIndex = 374
        Me.lblfondocaja2.Text = "0"
        Me.lblfondocaja2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(22, 36)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(55, 55)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 385
        Me.PictureBox2.TabStop = False
        '
        'lblfondocaja1
        '
        Me.lblfondocaja1.BackColor = System.Drawing.Color.Gainsboro
        Me.lblfondocaja1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfondocaja1.Location = New System.Drawing.Point(178, 36)
        Me.lblfondocaja1.Name = "lblfondocaja1"
        Me.lblfondocaja1.Size = New System.Drawing.Size(159, 23)
        Me.lblfondocaja1.TabIndex = 373
        Me.lblfondocaja1.Text = "0"
        Me.lblfondocaja1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(96, 84)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(76, 21)
        Me.Label31.TabIndex = 332
        Me.Label31.Text = "Moneda 1"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(96, 60)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(76, 21)
        Me.Label32.TabIndex = 330
        Me.Label32.Text = "Moneda 1"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(96, 36)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(76, 21)
        Me.Label33.TabIndex = 328
        Me.Label33.Text = "Moneda 1"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.PictureBox2)
        Me.GroupBox4.Controls.Add(Me.lblchecks)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.lblfondocaja3)
        Me.GroupBox4.Controls.Add(Me.lblfondocaja2)
        Me.GroupBox4.Controls.Add(Me.lblfondocaja1)
        Me.GroupBox4.Controls.Add(Me.Label31)
        Me.GroupBox4.Controls.Add(Me.Label32)
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(704, 129)
        Me.GroupBox4.TabIndex = 340
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Caja Chica"
        '
        'lblchecks
        '
        Me.lblchecks.BackColor = System.Drawing.Color.Gainsboro
        Me.lblchecks.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblchecks.Location = New System.Drawing.Point(430, 21)
        Me.lblchecks.Name = "lblchecks"
        Me.lblchecks.Size = New System.Drawing.Size(106, 16)
        Me.lblchecks.TabIndex = 387
        Me.lblchecks.Text = "0"
        Me.lblchecks.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblchecks.Visible = False
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(401, 21)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(23, 14)
        Me.Label19.TabIndex = 384
        Me.Label19.Text = "Moneda 1"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label19.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.Maroon
        Me.Label11.Location = New System.Drawing.Point(19, 94)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 17)
        Me.Label11.TabIndex = 382
        Me.Label11.Text = "Efectivo"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Location = New System.Drawing.Point(3, 178)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(749, 171)
        Me.db1.TabIndex = 5
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Descripcion"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 280
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.db1, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 39)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 175.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(755, 372)
        Me.TableLayoutPanel3.TabIndex = 342
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.date1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(749, 169)
        Me.Panel1.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(282, 143)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(257, 17)
        Me.Label3.TabIndex = 383
        Me.Label3.Text = "Muestra todos las transacciones del mes"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'date1
        '
        Me.date1.CustomFormat = "MM/yyyy"
        Me.date1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date1.Location = New System.Drawing.Point(170, 137)
        Me.date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(104, 25)
        Me.date1.TabIndex = 342
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(6, 141)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(149, 17)
        Me.Label2.TabIndex = 341
        Me.Label2.Text = "Transacciones del mes "
        '
        'CajaChica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(755, 411)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.ToolStrip3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "CajaChica"
        Me.Text = "Caja Chica"
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlprint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlrestar As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents AumentarFondoDeCajaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlaumentar As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlupdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlexport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlexit As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblfondocaja3 As System.Windows.Forms.Label
    Friend WithEvents lblfondocaja2 As System.Windows.Forms.Label
    Friend WithEvents lblfondocaja1 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblchecks As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CajaChicaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Mnu3 As ToolStripMenuItem
    Friend WithEvents Mnu2 As ToolStripMenuItem
    Friend WithEvents Mnu1 As ToolStripMenuItem
    Friend WithEvents Mnu1i As ToolStripMenuItem
    Friend WithEvents Mnu2i As ToolStripMenuItem
    Friend WithEvents Mnu3i As ToolStripMenuItem
End Class
