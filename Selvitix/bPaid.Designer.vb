<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class bPaid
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(bPaid))
        Me.gpbox = New System.Windows.Forms.GroupBox()
        Me.dbpaid = New System.Windows.Forms.DataGridView()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtdesroute = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtcoderoute = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtnamevendefrom = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtcodvendefrom = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtsalesarea = New System.Windows.Forms.TextBox()
        Me.txtsapcode = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tledit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdsalvar = New System.Windows.Forms.ToolStripButton()
        Me.cmdcancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.pb1 = New System.Windows.Forms.ProgressBar()
        Me.gpbox.SuspendLayout()
        CType(Me.dbpaid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gpbox
        '
        Me.gpbox.Controls.Add(Me.dbpaid)
        Me.gpbox.Controls.Add(Me.Label8)
        Me.gpbox.Controls.Add(Me.Label7)
        Me.gpbox.Controls.Add(Me.txtdesroute)
        Me.gpbox.Controls.Add(Me.Label6)
        Me.gpbox.Controls.Add(Me.txtcoderoute)
        Me.gpbox.Controls.Add(Me.Label5)
        Me.gpbox.Controls.Add(Me.txtnamevendefrom)
        Me.gpbox.Controls.Add(Me.Label4)
        Me.gpbox.Controls.Add(Me.txtcodvendefrom)
        Me.gpbox.Controls.Add(Me.Label3)
        Me.gpbox.Controls.Add(Me.Label2)
        Me.gpbox.Controls.Add(Me.txtsalesarea)
        Me.gpbox.Controls.Add(Me.txtsapcode)
        Me.gpbox.Controls.Add(Me.Label1)
        Me.gpbox.Enabled = False
        Me.gpbox.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpbox.Location = New System.Drawing.Point(12, 83)
        Me.gpbox.Name = "gpbox"
        Me.gpbox.Size = New System.Drawing.Size(618, 289)
        Me.gpbox.TabIndex = 3
        Me.gpbox.TabStop = False
        Me.gpbox.Text = "Datos de Configuración BPAID"
        '
        'dbpaid
        '
        Me.dbpaid.AllowUserToAddRows = False
        Me.dbpaid.AllowUserToDeleteRows = False
        Me.dbpaid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbpaid.Location = New System.Drawing.Point(552, 25)
        Me.dbpaid.Name = "dbpaid"
        Me.dbpaid.ReadOnly = True
        Me.dbpaid.Size = New System.Drawing.Size(43, 16)
        Me.dbpaid.TabIndex = 22
        Me.dbpaid.Visible = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(221, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(264, 20)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Datos Propios"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(203, 126)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(282, 20)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Datos del Vendedor Asignado a mi empresa"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdesroute
        '
        Me.txtdesroute.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtdesroute.Location = New System.Drawing.Point(245, 244)
        Me.txtdesroute.MaxLength = 30
        Me.txtdesroute.Name = "txtdesroute"
        Me.txtdesroute.Size = New System.Drawing.Size(240, 25)
        Me.txtdesroute.TabIndex = 12
        Me.txtdesroute.Text = "Zona norte ruta 6"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(29, 244)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(210, 25)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Descripción Ruta Despacho"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcoderoute
        '
        Me.txtcoderoute.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtcoderoute.Location = New System.Drawing.Point(363, 182)
        Me.txtcoderoute.MaxLength = 15
        Me.txtcoderoute.Name = "txtcoderoute"
        Me.txtcoderoute.Size = New System.Drawing.Size(122, 25)
        Me.txtcoderoute.TabIndex = 10
        Me.txtcoderoute.Text = "10267"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(182, 183)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(175, 20)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Código Ruta de Despacho"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtnamevendefrom
        '
        Me.txtnamevendefrom.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtnamevendefrom.Location = New System.Drawing.Point(245, 213)
        Me.txtnamevendefrom.MaxLength = 30
        Me.txtnamevendefrom.Name = "txtnamevendefrom"
        Me.txtnamevendefrom.Size = New System.Drawing.Size(240, 25)
        Me.txtnamevendefrom.TabIndex = 8
        Me.txtnamevendefrom.Text = "pedro gomez"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(85, 214)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(154, 20)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Nombre del Vendedor "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcodvendefrom
        '
        Me.txtcodvendefrom.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtcodvendefrom.Location = New System.Drawing.Point(363, 151)
        Me.txtcodvendefrom.MaxLength = 10
        Me.txtcodvendefrom.Name = "txtcodvendefrom"
        Me.txtcodvendefrom.Size = New System.Drawing.Size(122, 25)
        Me.txtcodvendefrom.TabIndex = 6
        Me.txtcodvendefrom.Text = "0606"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(203, 154)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(154, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Código Vendedor "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(200, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(157, 20)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Area de Ventas"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtsalesarea
        '
        Me.txtsalesarea.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtsalesarea.Location = New System.Drawing.Point(363, 77)
        Me.txtsalesarea.MaxLength = 10
        Me.txtsalesarea.Name = "txtsalesarea"
        Me.txtsalesarea.Size = New System.Drawing.Size(122, 25)
        Me.txtsalesarea.TabIndex = 3
        Me.txtsalesarea.Text = "VE1801"
        '
        'txtsapcode
        '
        Me.txtsapcode.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtsapcode.Location = New System.Drawing.Point(363, 46)
        Me.txtsapcode.MaxLength = 10
        Me.txtsapcode.Name = "txtsapcode"
        Me.txtsapcode.Size = New System.Drawing.Size(122, 25)
        Me.txtsapcode.TabIndex = 1
        Me.txtsapcode.Text = "12345"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(200, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(157, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código Distribuidor"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tledit, Me.ToolStripSeparator5, Me.cmdcancel, Me.cmdsalvar, Me.ToolStripSeparator3, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton8, Me.ToolStripSeparator4, Me.ToolStripButton12})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(639, 39)
        Me.ToolStrip1.TabIndex = 42
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tledit
        '
        Me.tledit.Image = My.Resources.Resources.style_edit
        Me.tledit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tledit.Name = "tledit"
        Me.tledit.Size = New System.Drawing.Size(36, 36)
        Me.tledit.ToolTipText = "Modificar Datos del Cliente (F3)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'cmdsalvar
        '
        Me.cmdsalvar.Enabled = False
        Me.cmdsalvar.Image = My.Resources.Resources.disk
        Me.cmdsalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsalvar.Name = "cmdsalvar"
        Me.cmdsalvar.Size = New System.Drawing.Size(85, 36)
        Me.cmdsalvar.Text = "Guardar"
        Me.cmdsalvar.ToolTipText = "Guardar Modificaciones"
        '
        'cmdcancel
        '
        Me.cmdcancel.Enabled = False
        Me.cmdcancel.Image = My.Resources.Resources.diskcancel
        Me.cmdcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(89, 36)
        Me.cmdcancel.Text = "Cancelar"
        Me.cmdcancel.ToolTipText = "Cancelar Modificaciones"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.ndebito
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(95, 36)
        Me.ToolStripButton2.Text = "Customer"
        Me.ToolStripButton2.ToolTipText = "Crear archivo de Clientes"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Enabled = False
        Me.ToolStripButton3.Image = My.Resources.Resources.ndebito
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(81, 36)
        Me.ToolStripButton3.Text = "SellOut"
        Me.ToolStripButton3.ToolTipText = "Crear archivo de Ventas"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = My.Resources.Resources.ndebito
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(93, 36)
        Me.ToolStripButton8.Text = "Inventory"
        Me.ToolStripButton8.ToolTipText = "Crear archivo de Inventari"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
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
        'Label86
        '
        Me.Label86.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label86.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label86.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.White
        Me.Label86.Location = New System.Drawing.Point(0, 39)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(639, 32)
        Me.Label86.TabIndex = 313
        Me.Label86.Text = "Datos de la Empresa"
        '
        'pb1
        '
        Me.pb1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pb1.Location = New System.Drawing.Point(0, 378)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(639, 20)
        Me.pb1.TabIndex = 314
        '
        'bPaid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(639, 398)
        Me.Controls.Add(Me.pb1)
        Me.Controls.Add(Me.Label86)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.gpbox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "bPaid"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuración de Integración BPAID"
        Me.gpbox.ResumeLayout(False)
        Me.gpbox.PerformLayout()
        CType(Me.dbpaid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gpbox As System.Windows.Forms.GroupBox
    Friend WithEvents txtsapcode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtsalesarea As System.Windows.Forms.TextBox
    Friend WithEvents txtcodvendefrom As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtcoderoute As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtnamevendefrom As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtdesroute As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tledit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdsalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents dbpaid As DataGridView
End Class
