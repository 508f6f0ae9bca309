<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class tpay_cheque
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtdetails = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblcta = New System.Windows.Forms.Label()
        Me.cmbcuenta = New System.Windows.Forms.ComboBox()
        Me.lblbanco = New System.Windows.Forms.Label()
        Me.lblidbanco = New System.Windows.Forms.Label()
        Me.pncheck = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnedit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnremove = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnprintcheque = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnendoso = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnagree = New System.Windows.Forms.ToolStripButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuadd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuisok = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grpendoso = New System.Windows.Forms.GroupBox()
        Me.lblbeneficia = New System.Windows.Forms.Label()
        Me.lbltotalcheq = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbbanco = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtc1 = New System.Windows.Forms.TextBox()
        Me.btnload = New System.Windows.Forms.Button()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pncheck.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.grpendoso.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(42, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 17)
        Me.Label1.TabIndex = 123
        Me.Label1.Text = "Cheque Nro. "
        '
        'txtdetails
        '
        Me.txtdetails.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdetails.Location = New System.Drawing.Point(134, 56)
        Me.txtdetails.MaxLength = 40
        Me.txtdetails.Name = "txtdetails"
        Me.txtdetails.Size = New System.Drawing.Size(177, 25)
        Me.txtdetails.TabIndex = 1
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = Global.Selvitix.My.Resources.Resources.accept
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(0, 416)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(427, 42)
        Me.Button3.TabIndex = 132
        Me.Button3.Text = "Aceptar y Salir (F8)"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(17, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 17)
        Me.Label4.TabIndex = 123
        Me.Label4.Text = "Cuenta"
        '
        'lblcta
        '
        Me.lblcta.AutoSize = True
        Me.lblcta.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblcta.Location = New System.Drawing.Point(16, 82)
        Me.lblcta.Name = "lblcta"
        Me.lblcta.Size = New System.Drawing.Size(121, 14)
        Me.lblcta.TabIndex = 128
        Me.lblcta.Text = "0000-00-0000-0000000"
        '
        'cmbcuenta
        '
        Me.cmbcuenta.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcuenta.FormattingEnabled = True
        Me.cmbcuenta.Location = New System.Drawing.Point(70, 41)
        Me.cmbcuenta.Name = "cmbcuenta"
        Me.cmbcuenta.Size = New System.Drawing.Size(328, 21)
        Me.cmbcuenta.TabIndex = 4
        '
        'lblbanco
        '
        Me.lblbanco.AutoSize = True
        Me.lblbanco.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbanco.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblbanco.Location = New System.Drawing.Point(16, 65)
        Me.lblbanco.Name = "lblbanco"
        Me.lblbanco.Size = New System.Drawing.Size(121, 14)
        Me.lblbanco.TabIndex = 125
        Me.lblbanco.Text = "0000-00-0000-0000000"
        '
        'lblidbanco
        '
        Me.lblidbanco.AutoSize = True
        Me.lblidbanco.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidbanco.ForeColor = System.Drawing.Color.Blue
        Me.lblidbanco.Location = New System.Drawing.Point(143, 82)
        Me.lblidbanco.Name = "lblidbanco"
        Me.lblidbanco.Size = New System.Drawing.Size(38, 14)
        Me.lblidbanco.TabIndex = 124
        Me.lblidbanco.Text = "Banco"
        '
        'pncheck
        '
        Me.pncheck.Controls.Add(Me.ToolStrip1)
        Me.pncheck.Controls.Add(Me.Label3)
        Me.pncheck.Controls.Add(Me.MenuStrip1)
        Me.pncheck.Controls.Add(Me.Label2)
        Me.pncheck.Controls.Add(Me.grpendoso)
        Me.pncheck.Controls.Add(Me.lbltotalcheq)
        Me.pncheck.Controls.Add(Me.GroupBox1)
        Me.pncheck.Controls.Add(Me.db1)
        Me.pncheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pncheck.Location = New System.Drawing.Point(0, 0)
        Me.pncheck.Name = "pncheck"
        Me.pncheck.Size = New System.Drawing.Size(427, 416)
        Me.pncheck.TabIndex = 134
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnedit, Me.ToolStripSeparator1, Me.btnremove, Me.ToolStripSeparator2, Me.btnprintcheque, Me.ToolStripSeparator6, Me.btnendoso, Me.ToolStripSeparator5, Me.ToolStripSeparator3, Me.btnagree})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 29)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(427, 39)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 215
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnedit
        '
        Me.btnedit.Enabled = False
        Me.btnedit.Image = Global.Selvitix.My.Resources.Resources.style_edit
        Me.btnedit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnedit.Name = "btnedit"
        Me.btnedit.Size = New System.Drawing.Size(36, 36)
        Me.btnedit.ToolTipText = "Modificar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btnremove
        '
        Me.btnremove.Enabled = False
        Me.btnremove.Image = Global.Selvitix.My.Resources.Resources.delete1
        Me.btnremove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnremove.Name = "btnremove"
        Me.btnremove.Size = New System.Drawing.Size(36, 36)
        Me.btnremove.ToolTipText = "Eliminar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'btnprintcheque
        '
        Me.btnprintcheque.Enabled = False
        Me.btnprintcheque.Image = Global.Selvitix.My.Resources.Resources.printer_empty
        Me.btnprintcheque.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnprintcheque.Name = "btnprintcheque"
        Me.btnprintcheque.Size = New System.Drawing.Size(83, 36)
        Me.btnprintcheque.Text = "Cheque"
        Me.btnprintcheque.ToolTipText = "Imprimr Cheque"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'btnendoso
        '
        Me.btnendoso.Enabled = False
        Me.btnendoso.Image = Global.Selvitix.My.Resources.Resources.printer_empty
        Me.btnendoso.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnendoso.Name = "btnendoso"
        Me.btnendoso.Size = New System.Drawing.Size(82, 36)
        Me.btnendoso.Text = "Endoso"
        Me.btnendoso.ToolTipText = "Imprimr Endoso de Cheque"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'btnagree
        '
        Me.btnagree.Enabled = False
        Me.btnagree.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnagree.Image = Global.Selvitix.My.Resources.Resources.add
        Me.btnagree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnagree.Name = "btnagree"
        Me.btnagree.Size = New System.Drawing.Size(112, 36)
        Me.btnagree.Text = "Agregar (F3)"
        Me.btnagree.ToolTipText = "Agregar a listado"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Olive
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(0, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(427, 5)
        Me.Label3.TabIndex = 130
        Me.Label3.Text = "Cheques y Operaciones"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(427, 24)
        Me.MenuStrip1.TabIndex = 223
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuadd, Me.mnuisok})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'mnuadd
        '
        Me.mnuadd.Enabled = False
        Me.mnuadd.Name = "mnuadd"
        Me.mnuadd.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuadd.Size = New System.Drawing.Size(146, 22)
        Me.mnuadd.Text = "Agregar"
        '
        'mnuisok
        '
        Me.mnuisok.Name = "mnuisok"
        Me.mnuisok.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnuisok.Size = New System.Drawing.Size(146, 22)
        Me.mnuisok.Text = "Aceptar y Salir"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gray
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 384)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(231, 29)
        Me.Label2.TabIndex = 140
        Me.Label2.Text = "Total xxx"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpendoso
        '
        Me.grpendoso.Controls.Add(Me.lblbeneficia)
        Me.grpendoso.Controls.Add(Me.Label4)
        Me.grpendoso.Controls.Add(Me.lblcta)
        Me.grpendoso.Controls.Add(Me.cmbcuenta)
        Me.grpendoso.Controls.Add(Me.lblbanco)
        Me.grpendoso.Controls.Add(Me.lblidbanco)
        Me.grpendoso.Enabled = False
        Me.grpendoso.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpendoso.Location = New System.Drawing.Point(12, 189)
        Me.grpendoso.Name = "grpendoso"
        Me.grpendoso.Size = New System.Drawing.Size(404, 99)
        Me.grpendoso.TabIndex = 129
        Me.grpendoso.TabStop = False
        Me.grpendoso.Text = "Detalles de Cuentas del Receptor del Cheque"
        '
        'lblbeneficia
        '
        Me.lblbeneficia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbeneficia.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblbeneficia.Location = New System.Drawing.Point(16, 21)
        Me.lblbeneficia.Name = "lblbeneficia"
        Me.lblbeneficia.Size = New System.Drawing.Size(328, 20)
        Me.lblbeneficia.TabIndex = 123
        Me.lblbeneficia.Text = "Beneficiario"
        '
        'lbltotalcheq
        '
        Me.lbltotalcheq.BackColor = System.Drawing.Color.Gray
        Me.lbltotalcheq.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalcheq.ForeColor = System.Drawing.Color.White
        Me.lbltotalcheq.Location = New System.Drawing.Point(242, 384)
        Me.lbltotalcheq.Name = "lbltotalcheq"
        Me.lbltotalcheq.Size = New System.Drawing.Size(174, 29)
        Me.lbltotalcheq.TabIndex = 136
        Me.lbltotalcheq.Text = "0"
        Me.lbltotalcheq.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbbanco)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtdetails)
        Me.GroupBox1.Controls.Add(Me.txtc1)
        Me.GroupBox1.Controls.Add(Me.btnload)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 71)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(404, 112)
        Me.GroupBox1.TabIndex = 127
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Obtener Datos del Cheque"
        '
        'cmbbanco
        '
        Me.cmbbanco.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbbanco.FormattingEnabled = True
        Me.cmbbanco.Location = New System.Drawing.Point(134, 84)
        Me.cmbbanco.Name = "cmbbanco"
        Me.cmbbanco.Size = New System.Drawing.Size(264, 25)
        Me.cmbbanco.TabIndex = 128
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(81, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 17)
        Me.Label5.TabIndex = 127
        Me.Label5.Text = "Banco "
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(6, 24)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(205, 29)
        Me.Label35.TabIndex = 125
        Me.Label35.Text = "Monto en Bs."
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtc1
        '
        Me.txtc1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtc1.Location = New System.Drawing.Point(217, 24)
        Me.txtc1.MaxLength = 20
        Me.txtc1.Name = "txtc1"
        Me.txtc1.Size = New System.Drawing.Size(181, 29)
        Me.txtc1.TabIndex = 124
        Me.txtc1.Text = "0"
        Me.txtc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnload
        '
        Me.btnload.Enabled = False
        Me.btnload.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnload.Location = New System.Drawing.Point(311, 56)
        Me.btnload.Name = "btnload"
        Me.btnload.Size = New System.Drawing.Size(87, 25)
        Me.btnload.TabIndex = 2
        Me.btnload.Text = "Leer en Slip"
        Me.btnload.UseVisualStyleBackColor = True
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.db1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.db1.Location = New System.Drawing.Point(12, 292)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(410, 89)
        Me.db1.TabIndex = 135
        '
        'Column6
        '
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'tpay_cheque
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(427, 458)
        Me.ControlBox = False
        Me.Controls.Add(Me.pncheck)
        Me.Controls.Add(Me.Button3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "tpay_cheque"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cheques"
        Me.pncheck.ResumeLayout(False)
        Me.pncheck.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.grpendoso.ResumeLayout(False)
        Me.grpendoso.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtdetails As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblcta As System.Windows.Forms.Label
    Friend WithEvents cmbcuenta As System.Windows.Forms.ComboBox
    Friend WithEvents lblbanco As System.Windows.Forms.Label
    Friend WithEvents lblidbanco As System.Windows.Forms.Label
    Friend WithEvents pncheck As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grpendoso As System.Windows.Forms.GroupBox
    Friend WithEvents lblbeneficia As Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnload As System.Windows.Forms.Button
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtc1 As System.Windows.Forms.TextBox
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbltotalcheq As Label
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents btnedit As ToolStripButton
    Friend WithEvents btnremove As ToolStripButton
    Friend WithEvents btnprintcheque As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents btnagree As ToolStripButton
    Friend WithEvents btnendoso As ToolStripButton
    Friend WithEvents cmbbanco As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents Label2 As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuadd As ToolStripMenuItem
    Friend WithEvents mnuisok As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
End Class
