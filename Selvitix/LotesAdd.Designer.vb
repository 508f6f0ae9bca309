<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LotesAdd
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
        Me.lblubica = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.lbltodos = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbllotes = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dblote = New System.Windows.Forms.DataGridView()
        Me.lblnombreproducto = New System.Windows.Forms.Label()
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnexit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnadd = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblncode = New System.Windows.Forms.ToolStripLabel()
        Me.txtexist = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbllote = New System.Windows.Forms.Label()
        Me.lbldate = New System.Windows.Forms.Label()
        Me.lblpreciolote = New System.Windows.Forms.Label()
        Me.lblexitencialote = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        CType(Me.dblote, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblubica
        '
        Me.lblubica.AutoSize = True
        Me.lblubica.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblubica.Location = New System.Drawing.Point(488, 39)
        Me.lblubica.Name = "lblubica"
        Me.lblubica.Size = New System.Drawing.Size(19, 21)
        Me.lblubica.TabIndex = 393
        Me.lblubica.Text = "0"
        Me.lblubica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblubica.Visible = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(297, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 16)
        Me.Label3.TabIndex = 391
        Me.Label3.Text = "Precio Unitario"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.Color.DarkGray
        Me.Label82.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.White
        Me.Label82.Location = New System.Drawing.Point(12, 236)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(150, 20)
        Me.Label82.TabIndex = 388
        Me.Label82.Text = "Lotes Registrados"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltodos
        '
        Me.lbltodos.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbltodos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltodos.ForeColor = System.Drawing.Color.Black
        Me.lbltodos.Location = New System.Drawing.Point(458, 237)
        Me.lbltodos.Name = "lbltodos"
        Me.lbltodos.Size = New System.Drawing.Size(113, 19)
        Me.lbltodos.TabIndex = 385
        Me.lbltodos.Text = "0"
        Me.lbltodos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(288, 237)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(167, 19)
        Me.Label8.TabIndex = 384
        Me.Label8.Text = "Total Existencias"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbllotes
        '
        Me.lbllotes.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbllotes.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllotes.ForeColor = System.Drawing.Color.Black
        Me.lbllotes.Location = New System.Drawing.Point(168, 236)
        Me.lbllotes.Name = "lbllotes"
        Me.lbllotes.Size = New System.Drawing.Size(114, 19)
        Me.lbllotes.TabIndex = 383
        Me.lbllotes.Text = "0"
        Me.lbllotes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Referencia"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'dblote
        '
        Me.dblote.AllowUserToAddRows = False
        Me.dblote.AllowUserToDeleteRows = False
        Me.dblote.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dblote.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.dblote.Location = New System.Drawing.Point(11, 114)
        Me.dblote.MultiSelect = False
        Me.dblote.Name = "dblote"
        Me.dblote.ReadOnly = True
        Me.dblote.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dblote.Size = New System.Drawing.Size(560, 119)
        Me.dblote.TabIndex = 381
        '
        'lblnombreproducto
        '
        Me.lblnombreproducto.BackColor = System.Drawing.Color.SteelBlue
        Me.lblnombreproducto.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblnombreproducto.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblnombreproducto.ForeColor = System.Drawing.Color.White
        Me.lblnombreproducto.Location = New System.Drawing.Point(0, 39)
        Me.lblnombreproducto.Name = "lblnombreproducto"
        Me.lblnombreproducto.Size = New System.Drawing.Size(582, 21)
        Me.lblnombreproducto.TabIndex = 380
        Me.lblnombreproducto.Text = "Detalle del Producto / Servicio"
        Me.lblnombreproducto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnexit
        '
        Me.btnexit.Image = My.Resources.Resources.door_out
        Me.btnexit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(65, 36)
        Me.btnexit.Text = "Salir"
        Me.btnexit.ToolTipText = "Cerrar esta Ventana"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'btnadd
        '
        Me.btnadd.Enabled = False
        Me.btnadd.Image = My.Resources.Resources.add
        Me.btnadd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(102, 36)
        Me.btnadd.Text = "&Incluir Lote"
        Me.btnadd.ToolTipText = "Agrega o incluye el Lote seleccionado"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.lblncode, Me.ToolStripSeparator6, Me.btnadd, Me.ToolStripSeparator3, Me.btnexit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(582, 39)
        Me.ToolStrip1.TabIndex = 379
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(98, 36)
        Me.ToolStripLabel1.Text = "Código producto"
        '
        'lblncode
        '
        Me.lblncode.AutoSize = False
        Me.lblncode.ForeColor = System.Drawing.Color.Maroon
        Me.lblncode.Name = "lblncode"
        Me.lblncode.Size = New System.Drawing.Size(100, 36)
        Me.lblncode.Text = "1234566"
        '
        'txtexist
        '
        Me.txtexist.Enabled = False
        Me.txtexist.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtexist.Location = New System.Drawing.Point(489, 83)
        Me.txtexist.MaxLength = 9
        Me.txtexist.Name = "txtexist"
        Me.txtexist.Size = New System.Drawing.Size(82, 25)
        Me.txtexist.TabIndex = 376
        Me.txtexist.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(489, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 24)
        Me.Label2.TabIndex = 377
        Me.Label2.Text = "Cantidad"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(150, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 16)
        Me.Label1.TabIndex = 375
        Me.Label1.Text = "Fecha de Lote"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(8, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 15)
        Me.Label5.TabIndex = 374
        Me.Label5.Text = "Numero de Lote"
        '
        'lbllote
        '
        Me.lbllote.BackColor = System.Drawing.Color.DarkGray
        Me.lbllote.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllote.ForeColor = System.Drawing.Color.White
        Me.lbllote.Location = New System.Drawing.Point(12, 85)
        Me.lbllote.Name = "lbllote"
        Me.lbllote.Size = New System.Drawing.Size(132, 24)
        Me.lbllote.TabIndex = 394
        Me.lbllote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbldate
        '
        Me.lbldate.BackColor = System.Drawing.Color.DarkGray
        Me.lbldate.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldate.ForeColor = System.Drawing.Color.White
        Me.lbldate.Location = New System.Drawing.Point(150, 84)
        Me.lbldate.Name = "lbldate"
        Me.lbldate.Size = New System.Drawing.Size(99, 24)
        Me.lbldate.TabIndex = 395
        Me.lbldate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblpreciolote
        '
        Me.lblpreciolote.BackColor = System.Drawing.Color.DarkGray
        Me.lblpreciolote.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpreciolote.ForeColor = System.Drawing.Color.White
        Me.lblpreciolote.Location = New System.Drawing.Point(255, 84)
        Me.lblpreciolote.Name = "lblpreciolote"
        Me.lblpreciolote.Size = New System.Drawing.Size(132, 24)
        Me.lblpreciolote.TabIndex = 396
        Me.lblpreciolote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblexitencialote
        '
        Me.lblexitencialote.BackColor = System.Drawing.Color.DarkGray
        Me.lblexitencialote.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblexitencialote.ForeColor = System.Drawing.Color.White
        Me.lblexitencialote.Location = New System.Drawing.Point(393, 84)
        Me.lblexitencialote.Name = "lblexitencialote"
        Me.lblexitencialote.Size = New System.Drawing.Size(90, 24)
        Me.lblexitencialote.TabIndex = 398
        Me.lblexitencialote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label11.ForeColor = System.Drawing.Color.DimGray
        Me.Label11.Location = New System.Drawing.Point(393, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 16)
        Me.Label11.TabIndex = 397
        Me.Label11.Text = "Existencia"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LotesAdd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(582, 261)
        Me.Controls.Add(Me.lblexitencialote)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblpreciolote)
        Me.Controls.Add(Me.lbldate)
        Me.Controls.Add(Me.lbllote)
        Me.Controls.Add(Me.lblubica)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label82)
        Me.Controls.Add(Me.lbltodos)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lbllotes)
        Me.Controls.Add(Me.dblote)
        Me.Controls.Add(Me.lblnombreproducto)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtexist)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "LotesAdd"
        Me.Text = "Incluir lotes"
        CType(Me.dblote, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblubica As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label82 As Label
    Friend WithEvents lbltodos As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents lbllotes As Label
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents dblote As DataGridView
    Friend WithEvents lblnombreproducto As Label
    Friend WithEvents tpl1 As ToolTip
    Friend WithEvents btnexit As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents btnadd As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents txtexist As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents lblncode As ToolStripLabel
    Friend WithEvents lbllote As Label
    Friend WithEvents lbldate As Label
    Friend WithEvents lblpreciolote As Label
    Friend WithEvents lblexitencialote As Label
    Friend WithEvents Label11 As Label
End Class
