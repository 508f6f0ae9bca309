<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ContarInventManual
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ContarInventManual))
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.lblitemsall = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.lblTotalContado = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.lblProductoItem = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.TxtCantidad = New System.Windows.Forms.ToolStripTextBox
        Me.TlChange = New System.Windows.Forms.ToolStripButton
        Me.Dbcaja = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tlp1 = New System.Windows.Forms.TableLayoutPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Date1 = New System.Windows.Forms.DateTimePicker
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.TlSalvar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tlprint = New System.Windows.Forms.ToolStripButton
        Me.tlexport = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip
        Me.lblOpcionesAcc = New System.Windows.Forms.ToolStripLabel
        Me.LblTitular = New System.Windows.Forms.ToolStripLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.Dbcaja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlp1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel2, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel1, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Dbcaja, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.tlp1, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 39)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 56.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(771, 443)
        Me.TableLayoutPanel3.TabIndex = 344
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 59.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 59.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblitemsall, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label22, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label32, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTotalContado, 5, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 417)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(765, 23)
        Me.TableLayoutPanel2.TabIndex = 50
        '
        'lblitemsall
        '
        Me.lblitemsall.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblitemsall.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblitemsall.ForeColor = System.Drawing.Color.DimGray
        Me.lblitemsall.Location = New System.Drawing.Point(108, 0)
        Me.lblitemsall.Name = "lblitemsall"
        Me.lblitemsall.Size = New System.Drawing.Size(53, 23)
        Me.lblitemsall.TabIndex = 345
        Me.lblitemsall.Text = "0"
        Me.lblitemsall.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Gray
        Me.Label22.Location = New System.Drawing.Point(3, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(99, 23)
        Me.Label22.TabIndex = 44
        Me.Label22.Text = "Items"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label32.ForeColor = System.Drawing.Color.Gray
        Me.Label32.Location = New System.Drawing.Point(261, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(247, 23)
        Me.Label32.TabIndex = 45
        Me.Label32.Text = "Total Contado"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalContado
        '
        Me.lblTotalContado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotalContado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalContado.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTotalContado.Location = New System.Drawing.Point(514, 0)
        Me.lblTotalContado.Name = "lblTotalContado"
        Me.lblTotalContado.Size = New System.Drawing.Size(248, 23)
        Me.lblTotalContado.TabIndex = 346
        Me.lblTotalContado.Text = "0"
        Me.lblTotalContado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 49.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 50)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(765, 50)
        Me.TableLayoutPanel1.TabIndex = 49
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.inventorManual
        Me.PictureBox2.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(43, 44)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 386
        Me.PictureBox2.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblProductoItem, Me.ToolStripSeparator5, Me.ToolStripLabel1, Me.TxtCantidad, Me.TlChange})
        Me.ToolStrip1.Location = New System.Drawing.Point(49, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(716, 50)
        Me.ToolStrip1.TabIndex = 345
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'lblProductoItem
        '
        Me.lblProductoItem.AutoSize = False
        Me.lblProductoItem.ForeColor = System.Drawing.Color.Maroon
        Me.lblProductoItem.Name = "lblProductoItem"
        Me.lblProductoItem.Size = New System.Drawing.Size(430, 47)
        Me.lblProductoItem.Text = "Pulse sobre el producto a cambiar"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 50)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(55, 47)
        Me.ToolStripLabel1.Text = "Cantidad"
        '
        'TxtCantidad
        '
        Me.TxtCantidad.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TxtCantidad.Name = "TxtCantidad"
        Me.TxtCantidad.Size = New System.Drawing.Size(100, 50)
        '
        'TlChange
        '
        Me.TlChange.Enabled = False
        Me.TlChange.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TlChange.Image = My.Resources.Resources.add
        Me.TlChange.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlChange.Name = "TlChange"
        Me.TlChange.Size = New System.Drawing.Size(78, 47)
        Me.TlChange.Text = "Incluir"
        Me.TlChange.ToolTipText = "Incluye el monto contabilizado"
        '
        'Dbcaja
        '
        Me.Dbcaja.AllowUserToAddRows = False
        Me.Dbcaja.AllowUserToDeleteRows = False
        Me.Dbcaja.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.Dbcaja.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dbcaja.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.Dbcaja.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dbcaja.Location = New System.Drawing.Point(3, 106)
        Me.Dbcaja.MultiSelect = False
        Me.Dbcaja.Name = "Dbcaja"
        Me.Dbcaja.ReadOnly = True
        Me.Dbcaja.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dbcaja.Size = New System.Drawing.Size(765, 305)
        Me.Dbcaja.TabIndex = 48
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'tlp1
        '
        Me.tlp1.ColumnCount = 3
        Me.tlp1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlp1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 202.0!))
        Me.tlp1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 493.0!))
        Me.tlp1.Controls.Add(Me.Label4, 0, 0)
        Me.tlp1.Controls.Add(Me.Date1, 1, 0)
        Me.tlp1.Controls.Add(Me.ToolStrip2, 2, 0)
        Me.tlp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp1.Location = New System.Drawing.Point(3, 3)
        Me.tlp1.Name = "tlp1"
        Me.tlp1.RowCount = 1
        Me.tlp1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp1.Size = New System.Drawing.Size(765, 41)
        Me.tlp1.TabIndex = 47
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label4.Location = New System.Drawing.Point(3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 41)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "Del día"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Date1
        '
        Me.Date1.Enabled = False
        Me.Date1.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Date1.Location = New System.Drawing.Point(73, 3)
        Me.Date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.Date1.Name = "Date1"
        Me.Date1.Size = New System.Drawing.Size(121, 29)
        Me.Date1.TabIndex = 42
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlSalvar, Me.ToolStripSeparator3, Me.ToolStripSeparator6, Me.tlprint, Me.tlexport})
        Me.ToolStrip2.Location = New System.Drawing.Point(272, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(493, 41)
        Me.ToolStrip2.TabIndex = 345
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'TlSalvar
        '
        Me.TlSalvar.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TlSalvar.Image = My.Resources.Resources.disk
        Me.TlSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlSalvar.Name = "TlSalvar"
        Me.TlSalvar.Size = New System.Drawing.Size(169, 38)
        Me.TlSalvar.Text = "Almacenar Conteo"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 41)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 41)
        '
        'tlprint
        '
        Me.tlprint.Image = My.Resources.Resources.printer_empty
        Me.tlprint.Name = "tlprint"
        Me.tlprint.Size = New System.Drawing.Size(36, 38)
        Me.tlprint.ToolTipText = "Imprimir"
        '
        'tlexport
        '
        Me.tlexport.Image = My.Resources.Resources.arrow_switch
        Me.tlexport.Name = "tlexport"
        Me.tlexport.Size = New System.Drawing.Size(36, 38)
        Me.tlexport.ToolTipText = "Exportar"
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
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ToolStrip3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblOpcionesAcc, Me.ToolStripSeparator1, Me.ToolStripSeparator4, Me.LblTitular})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(771, 39)
        Me.ToolStrip3.Stretch = True
        Me.ToolStrip3.TabIndex = 343
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'lblOpcionesAcc
        '
        Me.lblOpcionesAcc.AutoSize = False
        Me.lblOpcionesAcc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblOpcionesAcc.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblOpcionesAcc.Name = "lblOpcionesAcc"
        Me.lblOpcionesAcc.Size = New System.Drawing.Size(200, 36)
        Me.lblOpcionesAcc.Text = "Productos vendidos hoy"
        Me.lblOpcionesAcc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblTitular
        '
        Me.LblTitular.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblTitular.Name = "LblTitular"
        Me.LblTitular.Size = New System.Drawing.Size(366, 36)
        Me.LblTitular.Text = "Conteo Manual de existencias luego de ventas diarias"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(92, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 23)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "Total Contabilizado"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ContarInventManual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(771, 482)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.ToolStrip3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ContarInventManual"
        Me.Text = "Conteo Diario de Existencias Vendidas"
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.Dbcaja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlp1.ResumeLayout(False)
        Me.tlp1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlp1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Dbcaja As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents TlSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblOpcionesAcc As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlprint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlexport As System.Windows.Forms.ToolStripButton
    Friend WithEvents LblTitular As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblProductoItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlChange As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TxtCantidad As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblitemsall As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTotalContado As System.Windows.Forms.Label
End Class
