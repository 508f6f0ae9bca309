<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LotesFull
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
        Me.components = New System.ComponentModel.Container
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtdate = New System.Windows.Forms.DateTimePicker
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnnuevo = New System.Windows.Forms.ToolStripButton
        Me.btnedit = New System.Windows.Forms.ToolStripButton
        Me.btnkill = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.lblidfull = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdcancel = New System.Windows.Forms.ToolStripButton
        Me.cmdsalvar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnexit = New System.Windows.Forms.ToolStripButton
        Me.lblnlote = New System.Windows.Forms.Label
        Me.dblote = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblquanty = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtlote = New System.Windows.Forms.TextBox
        Me.txtpreciolote = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblubica = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.lbltodos = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lbllotes = New System.Windows.Forms.Label
        Me.Label129 = New System.Windows.Forms.Label
        Me.txtdeposito10 = New System.Windows.Forms.TextBox
        Me.Label130 = New System.Windows.Forms.Label
        Me.txtdeposito9 = New System.Windows.Forms.TextBox
        Me.Label131 = New System.Windows.Forms.Label
        Me.Label132 = New System.Windows.Forms.Label
        Me.txtdeposito6 = New System.Windows.Forms.TextBox
        Me.Label133 = New System.Windows.Forms.Label
        Me.txtdeposito7 = New System.Windows.Forms.TextBox
        Me.txtdeposito8 = New System.Windows.Forms.TextBox
        Me.Label128 = New System.Windows.Forms.Label
        Me.txtdeposito5 = New System.Windows.Forms.TextBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.txtdeposito4 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtexistencia = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtdeposito1 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtdeposito2 = New System.Windows.Forms.TextBox
        Me.txtdeposito3 = New System.Windows.Forms.TextBox
        Me.Label96 = New System.Windows.Forms.Label
        Me.lblmaxexiste = New System.Windows.Forms.Label
        Me.Label136 = New System.Windows.Forms.Label
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dblote, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(10, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 15)
        Me.Label5.TabIndex = 118
        Me.Label5.Text = "Numero de Lote"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(162, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 16)
        Me.Label1.TabIndex = 120
        Me.Label1.Text = "Fecha de Lote"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtdate
        '
        Me.txtdate.Enabled = False
        Me.txtdate.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtdate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtdate.Location = New System.Drawing.Point(162, 85)
        Me.txtdate.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.txtdate.Name = "txtdate"
        Me.txtdate.Size = New System.Drawing.Size(109, 25)
        Me.txtdate.TabIndex = 125
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuevo, Me.btnedit, Me.btnkill, Me.ToolStripSeparator3, Me.ToolStripLabel1, Me.lblidfull, Me.ToolStripSeparator2, Me.cmdcancel, Me.cmdsalvar, Me.ToolStripSeparator6, Me.ToolStripSeparator1, Me.btnexit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(741, 39)
        Me.ToolStrip1.TabIndex = 211
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnnuevo
        '
        Me.btnnuevo.Image = My.Resources.Resources.page_white
        Me.btnnuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnnuevo.Name = "btnnuevo"
        Me.btnnuevo.Size = New System.Drawing.Size(36, 36)
        Me.btnnuevo.ToolTipText = "Nuevo Lote"
        '
        'btnedit
        '
        Me.btnedit.Enabled = False
        Me.btnedit.Image = My.Resources.Resources.style_edit
        Me.btnedit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnedit.Name = "btnedit"
        Me.btnedit.Size = New System.Drawing.Size(36, 36)
        Me.btnedit.ToolTipText = "Editar Lote"
        '
        'btnkill
        '
        Me.btnkill.Enabled = False
        Me.btnkill.Image = My.Resources.Resources.cross
        Me.btnkill.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnkill.Name = "btnkill"
        Me.btnkill.Size = New System.Drawing.Size(36, 36)
        Me.btnkill.ToolTipText = "Eliminar Lote"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(98, 36)
        Me.ToolStripLabel1.Text = "Código producto"
        '
        'lblidfull
        '
        Me.lblidfull.AutoSize = False
        Me.lblidfull.ForeColor = System.Drawing.Color.Maroon
        Me.lblidfull.Name = "lblidfull"
        Me.lblidfull.Size = New System.Drawing.Size(100, 36)
        Me.lblidfull.Text = "1234566"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'cmdcancel
        '
        Me.cmdcancel.Enabled = False
        Me.cmdcancel.Image = My.Resources.Resources.diskcancel
        Me.cmdcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(89, 36)
        Me.cmdcancel.Text = "&Cancelar"
        Me.cmdcancel.ToolTipText = "Cancelar Creación e Edición"
        '
        'cmdsalvar
        '
        Me.cmdsalvar.Enabled = False
        Me.cmdsalvar.Image = My.Resources.Resources.disk
        Me.cmdsalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsalvar.Name = "cmdsalvar"
        Me.cmdsalvar.Size = New System.Drawing.Size(85, 36)
        Me.cmdsalvar.Text = "&Guardar"
        Me.cmdsalvar.ToolTipText = "Guardar Lote"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btnexit
        '
        Me.btnexit.Image = My.Resources.Resources.door_out
        Me.btnexit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(36, 36)
        Me.btnexit.ToolTipText = "Cerrar esta Ventana"
        '
        'lblnlote
        '
        Me.lblnlote.BackColor = System.Drawing.Color.SteelBlue
        Me.lblnlote.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblnlote.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblnlote.ForeColor = System.Drawing.Color.White
        Me.lblnlote.Location = New System.Drawing.Point(0, 39)
        Me.lblnlote.Name = "lblnlote"
        Me.lblnlote.Size = New System.Drawing.Size(741, 20)
        Me.lblnlote.TabIndex = 213
        Me.lblnlote.Text = "Detalle del Producto / Servicio"
        Me.lblnlote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dblote
        '
        Me.dblote.AllowUserToAddRows = False
        Me.dblote.AllowUserToDeleteRows = False
        Me.dblote.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dblote.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.dblote.Location = New System.Drawing.Point(9, 191)
        Me.dblote.MultiSelect = False
        Me.dblote.Name = "dblote"
        Me.dblote.ReadOnly = True
        Me.dblote.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dblote.Size = New System.Drawing.Size(723, 238)
        Me.dblote.TabIndex = 214
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Referencia"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'lblquanty
        '
        Me.lblquanty.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblquanty.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblquanty.ForeColor = System.Drawing.Color.Black
        Me.lblquanty.Location = New System.Drawing.Point(619, 460)
        Me.lblquanty.Name = "lblquanty"
        Me.lblquanty.Size = New System.Drawing.Size(113, 19)
        Me.lblquanty.TabIndex = 221
        Me.lblquanty.Text = "0"
        Me.lblquanty.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(449, 460)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(167, 19)
        Me.Label6.TabIndex = 220
        Me.Label6.Text = "Total Existencias Registradas"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtlote
        '
        Me.txtlote.Enabled = False
        Me.txtlote.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.txtlote.Location = New System.Drawing.Point(9, 85)
        Me.txtlote.MaxLength = 20
        Me.txtlote.Name = "txtlote"
        Me.txtlote.Size = New System.Drawing.Size(147, 25)
        Me.txtlote.TabIndex = 369
        '
        'txtpreciolote
        '
        Me.txtpreciolote.Enabled = False
        Me.txtpreciolote.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpreciolote.Location = New System.Drawing.Point(277, 85)
        Me.txtpreciolote.MaxLength = 9
        Me.txtpreciolote.Name = "txtpreciolote"
        Me.txtpreciolote.Size = New System.Drawing.Size(132, 25)
        Me.txtpreciolote.TabIndex = 370
        Me.txtpreciolote.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(319, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 16)
        Me.Label3.TabIndex = 371
        Me.Label3.Text = "Precio Unitario"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.help_here
        Me.PictureBox3.Location = New System.Drawing.Point(415, 86)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 372
        Me.PictureBox3.TabStop = False
        '
        'lblubica
        '
        Me.lblubica.AutoSize = True
        Me.lblubica.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblubica.Location = New System.Drawing.Point(604, 37)
        Me.lblubica.Name = "lblubica"
        Me.lblubica.Size = New System.Drawing.Size(19, 21)
        Me.lblubica.TabIndex = 373
        Me.lblubica.Text = "0"
        Me.lblubica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblubica.Visible = False
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.Color.DarkGray
        Me.Label82.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.White
        Me.Label82.Location = New System.Drawing.Point(10, 432)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(150, 20)
        Me.Label82.TabIndex = 392
        Me.Label82.Text = "Lotes Registrados"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltodos
        '
        Me.lbltodos.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbltodos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltodos.ForeColor = System.Drawing.Color.Black
        Me.lbltodos.Location = New System.Drawing.Point(619, 432)
        Me.lbltodos.Name = "lbltodos"
        Me.lbltodos.Size = New System.Drawing.Size(113, 19)
        Me.lbltodos.TabIndex = 391
        Me.lbltodos.Text = "0"
        Me.lbltodos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(449, 432)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(167, 19)
        Me.Label8.TabIndex = 390
        Me.Label8.Text = "Total Existencias"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbllotes
        '
        Me.lbllotes.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbllotes.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllotes.ForeColor = System.Drawing.Color.Black
        Me.lbllotes.Location = New System.Drawing.Point(166, 432)
        Me.lbllotes.Name = "lbllotes"
        Me.lbllotes.Size = New System.Drawing.Size(67, 19)
        Me.lbllotes.TabIndex = 389
        Me.lbllotes.Text = "0"
        Me.lbllotes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label129
        '
        Me.Label129.BackColor = System.Drawing.Color.Transparent
        Me.Label129.Font = New System.Drawing.Font("Segoe UI", 6.0!)
        Me.Label129.ForeColor = System.Drawing.Color.Black
        Me.Label129.Location = New System.Drawing.Point(632, 160)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(23, 25)
        Me.Label129.TabIndex = 542
        Me.Label129.Text = "d10"
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito10
        '
        Me.txtdeposito10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito10.Location = New System.Drawing.Point(657, 160)
        Me.txtdeposito10.MaxLength = 10
        Me.txtdeposito10.Name = "txtdeposito10"
        Me.txtdeposito10.ReadOnly = True
        Me.txtdeposito10.Size = New System.Drawing.Size(75, 25)
        Me.txtdeposito10.TabIndex = 541
        Me.txtdeposito10.Tag = "."
        Me.txtdeposito10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label130
        '
        Me.Label130.BackColor = System.Drawing.Color.Transparent
        Me.Label130.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label130.ForeColor = System.Drawing.Color.Black
        Me.Label130.Location = New System.Drawing.Point(530, 160)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(23, 25)
        Me.Label130.TabIndex = 540
        Me.Label130.Text = "d9"
        Me.Label130.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito9
        '
        Me.txtdeposito9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito9.Location = New System.Drawing.Point(555, 160)
        Me.txtdeposito9.MaxLength = 10
        Me.txtdeposito9.Name = "txtdeposito9"
        Me.txtdeposito9.ReadOnly = True
        Me.txtdeposito9.Size = New System.Drawing.Size(75, 25)
        Me.txtdeposito9.TabIndex = 539
        Me.txtdeposito9.Tag = "."
        Me.txtdeposito9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label131
        '
        Me.Label131.BackColor = System.Drawing.Color.Transparent
        Me.Label131.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label131.ForeColor = System.Drawing.Color.Black
        Me.Label131.Location = New System.Drawing.Point(428, 160)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(23, 25)
        Me.Label131.TabIndex = 538
        Me.Label131.Text = "d8"
        Me.Label131.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label132
        '
        Me.Label132.BackColor = System.Drawing.Color.Transparent
        Me.Label132.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label132.ForeColor = System.Drawing.Color.Black
        Me.Label132.Location = New System.Drawing.Point(326, 160)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(23, 25)
        Me.Label132.TabIndex = 537
        Me.Label132.Text = "d7"
        Me.Label132.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito6
        '
        Me.txtdeposito6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito6.Location = New System.Drawing.Point(249, 160)
        Me.txtdeposito6.MaxLength = 10
        Me.txtdeposito6.Name = "txtdeposito6"
        Me.txtdeposito6.ReadOnly = True
        Me.txtdeposito6.Size = New System.Drawing.Size(75, 25)
        Me.txtdeposito6.TabIndex = 533
        Me.txtdeposito6.Tag = "."
        Me.txtdeposito6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label133
        '
        Me.Label133.BackColor = System.Drawing.Color.Transparent
        Me.Label133.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label133.ForeColor = System.Drawing.Color.Black
        Me.Label133.Location = New System.Drawing.Point(227, 160)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(20, 25)
        Me.Label133.TabIndex = 536
        Me.Label133.Text = "d6"
        Me.Label133.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito7
        '
        Me.txtdeposito7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito7.Location = New System.Drawing.Point(351, 160)
        Me.txtdeposito7.MaxLength = 10
        Me.txtdeposito7.Name = "txtdeposito7"
        Me.txtdeposito7.ReadOnly = True
        Me.txtdeposito7.Size = New System.Drawing.Size(75, 25)
        Me.txtdeposito7.TabIndex = 534
        Me.txtdeposito7.Tag = "."
        Me.txtdeposito7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtdeposito8
        '
        Me.txtdeposito8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito8.Location = New System.Drawing.Point(451, 160)
        Me.txtdeposito8.MaxLength = 10
        Me.txtdeposito8.Name = "txtdeposito8"
        Me.txtdeposito8.ReadOnly = True
        Me.txtdeposito8.Size = New System.Drawing.Size(75, 25)
        Me.txtdeposito8.TabIndex = 535
        Me.txtdeposito8.Tag = "."
        Me.txtdeposito8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label128
        '
        Me.Label128.BackColor = System.Drawing.Color.Transparent
        Me.Label128.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label128.ForeColor = System.Drawing.Color.Black
        Me.Label128.Location = New System.Drawing.Point(632, 134)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(23, 25)
        Me.Label128.TabIndex = 532
        Me.Label128.Text = "d5"
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito5
        '
        Me.txtdeposito5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito5.Location = New System.Drawing.Point(657, 134)
        Me.txtdeposito5.MaxLength = 10
        Me.txtdeposito5.Name = "txtdeposito5"
        Me.txtdeposito5.ReadOnly = True
        Me.txtdeposito5.Size = New System.Drawing.Size(75, 25)
        Me.txtdeposito5.TabIndex = 531
        Me.txtdeposito5.Tag = "."
        Me.txtdeposito5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label58.ForeColor = System.Drawing.Color.Black
        Me.Label58.Location = New System.Drawing.Point(530, 134)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(23, 25)
        Me.Label58.TabIndex = 530
        Me.Label58.Text = "d4"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito4
        '
        Me.txtdeposito4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito4.Location = New System.Drawing.Point(555, 134)
        Me.txtdeposito4.MaxLength = 10
        Me.txtdeposito4.Name = "txtdeposito4"
        Me.txtdeposito4.ReadOnly = True
        Me.txtdeposito4.Size = New System.Drawing.Size(75, 25)
        Me.txtdeposito4.TabIndex = 529
        Me.txtdeposito4.Tag = "."
        Me.txtdeposito4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(428, 134)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(23, 25)
        Me.Label26.TabIndex = 528
        Me.Label26.Text = "d3"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(326, 134)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(23, 25)
        Me.Label25.TabIndex = 527
        Me.Label25.Text = "d2"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.SteelBlue
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(221, 113)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(516, 18)
        Me.Label15.TabIndex = 526
        Me.Label15.Text = "Depositos"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtexistencia
        '
        Me.txtexistencia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtexistencia.Location = New System.Drawing.Point(120, 146)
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
        Me.Label17.ForeColor = System.Drawing.Color.Maroon
        Me.Label17.Location = New System.Drawing.Point(6, 145)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(111, 25)
        Me.Label17.TabIndex = 523
        Me.Label17.Text = "Existencia Local"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito1
        '
        Me.txtdeposito1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito1.Location = New System.Drawing.Point(249, 134)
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
        Me.Label24.Location = New System.Drawing.Point(227, 134)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 25)
        Me.Label24.TabIndex = 524
        Me.Label24.Text = "d1"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito2
        '
        Me.txtdeposito2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito2.Location = New System.Drawing.Point(351, 134)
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
        Me.txtdeposito3.Location = New System.Drawing.Point(451, 134)
        Me.txtdeposito3.MaxLength = 10
        Me.txtdeposito3.Name = "txtdeposito3"
        Me.txtdeposito3.ReadOnly = True
        Me.txtdeposito3.Size = New System.Drawing.Size(75, 25)
        Me.txtdeposito3.TabIndex = 522
        Me.txtdeposito3.Tag = "."
        Me.txtdeposito3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label96
        '
        Me.Label96.BackColor = System.Drawing.Color.SteelBlue
        Me.Label96.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.White
        Me.Label96.Location = New System.Drawing.Point(6, 113)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(212, 18)
        Me.Label96.TabIndex = 525
        Me.Label96.Text = "Existencia Principal"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblmaxexiste
        '
        Me.lblmaxexiste.BackColor = System.Drawing.Color.DimGray
        Me.lblmaxexiste.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblmaxexiste.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmaxexiste.ForeColor = System.Drawing.Color.Gold
        Me.lblmaxexiste.Location = New System.Drawing.Point(637, 84)
        Me.lblmaxexiste.Name = "lblmaxexiste"
        Me.lblmaxexiste.Size = New System.Drawing.Size(100, 25)
        Me.lblmaxexiste.TabIndex = 544
        Me.lblmaxexiste.Text = "0"
        Me.lblmaxexiste.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label136
        '
        Me.Label136.BackColor = System.Drawing.Color.DimGray
        Me.Label136.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label136.ForeColor = System.Drawing.Color.Gold
        Me.Label136.Location = New System.Drawing.Point(453, 84)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(184, 25)
        Me.Label136.TabIndex = 543
        Me.Label136.Text = "Total Existencias disponibles"
        Me.Label136.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LotesFull
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(741, 485)
        Me.Controls.Add(Me.lblmaxexiste)
        Me.Controls.Add(Me.Label136)
        Me.Controls.Add(Me.Label129)
        Me.Controls.Add(Me.txtdeposito10)
        Me.Controls.Add(Me.Label130)
        Me.Controls.Add(Me.txtdeposito9)
        Me.Controls.Add(Me.Label131)
        Me.Controls.Add(Me.Label132)
        Me.Controls.Add(Me.txtdeposito6)
        Me.Controls.Add(Me.Label133)
        Me.Controls.Add(Me.txtdeposito7)
        Me.Controls.Add(Me.txtdeposito8)
        Me.Controls.Add(Me.Label128)
        Me.Controls.Add(Me.txtdeposito5)
        Me.Controls.Add(Me.Label58)
        Me.Controls.Add(Me.txtdeposito4)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtexistencia)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtdeposito1)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.txtdeposito2)
        Me.Controls.Add(Me.txtdeposito3)
        Me.Controls.Add(Me.Label96)
        Me.Controls.Add(Me.Label82)
        Me.Controls.Add(Me.lbltodos)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lbllotes)
        Me.Controls.Add(Me.lblubica)
        Me.Controls.Add(Me.txtpreciolote)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtlote)
        Me.Controls.Add(Me.lblquanty)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.dblote)
        Me.Controls.Add(Me.lblnlote)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtdate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "LotesFull"
        Me.Text = "Lotes"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dblote, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnnuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnedit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdsalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnexit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblnlote As System.Windows.Forms.Label
    Friend WithEvents dblote As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblquanty As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtlote As System.Windows.Forms.TextBox
    Friend WithEvents txtpreciolote As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents tpl1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnkill As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblubica As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblidfull As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents lbltodos As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lbllotes As System.Windows.Forms.Label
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
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtexistencia As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtdeposito1 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtdeposito2 As System.Windows.Forms.TextBox
    Friend WithEvents txtdeposito3 As System.Windows.Forms.TextBox
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents lblmaxexiste As System.Windows.Forms.Label
    Friend WithEvents Label136 As System.Windows.Forms.Label
End Class
