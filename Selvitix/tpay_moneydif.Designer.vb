<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class tpay_moneydif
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
        Me.btnedit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnagree = New System.Windows.Forms.ToolStripButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblFull0 = New System.Windows.Forms.Label()
        Me.lblFull2 = New System.Windows.Forms.Label()
        Me.lblFull1 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbltotalalcambio = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txttasacambio = New System.Windows.Forms.TextBox()
        Me.lbltotalotros = New System.Windows.Forms.Label()
        Me.txtc1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbmoneda = New System.Windows.Forms.ComboBox()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnremove = New System.Windows.Forms.ToolStripButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuadd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuisok = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnedit
        '
        Me.btnedit.Enabled = False
        Me.btnedit.Image = Global.Selvitix.My.Resources.Resources.style_edit
        Me.btnedit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnedit.Name = "btnedit"
        Me.btnedit.Size = New System.Drawing.Size(116, 36)
        Me.btnedit.Text = "Editar registro"
        Me.btnedit.ToolTipText = "Modificar"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'btnagree
        '
        Me.btnagree.Enabled = False
        Me.btnagree.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnagree.Image = Global.Selvitix.My.Resources.Resources.add
        Me.btnagree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnagree.Name = "btnagree"
        Me.btnagree.Size = New System.Drawing.Size(112, 36)
        Me.btnagree.Text = "Agregar (F3)"
        Me.btnagree.ToolTipText = "Agregar a listado"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.DarkGray
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(154, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 25)
        Me.Label5.TabIndex = 168
        Me.Label5.Text = "Monto Valor"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Maroon
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(12, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(137, 25)
        Me.Label8.TabIndex = 167
        Me.Label8.Text = "Valor de Tasa de Cambio"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.DarkGray
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(12, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 25)
        Me.Label7.TabIndex = 166
        Me.Label7.Text = "Moneda"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFull0
        '
        Me.lblFull0.BackColor = System.Drawing.Color.Maroon
        Me.lblFull0.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFull0.ForeColor = System.Drawing.Color.White
        Me.lblFull0.Location = New System.Drawing.Point(94, 307)
        Me.lblFull0.Name = "lblFull0"
        Me.lblFull0.Size = New System.Drawing.Size(28, 25)
        Me.lblFull0.TabIndex = 152
        Me.lblFull0.Text = "0,00"
        Me.lblFull0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFull0.Visible = False
        '
        'lblFull2
        '
        Me.lblFull2.BackColor = System.Drawing.Color.Maroon
        Me.lblFull2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFull2.ForeColor = System.Drawing.Color.White
        Me.lblFull2.Location = New System.Drawing.Point(60, 307)
        Me.lblFull2.Name = "lblFull2"
        Me.lblFull2.Size = New System.Drawing.Size(28, 25)
        Me.lblFull2.TabIndex = 151
        Me.lblFull2.Text = "0,00"
        Me.lblFull2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFull2.Visible = False
        '
        'lblFull1
        '
        Me.lblFull1.BackColor = System.Drawing.Color.Maroon
        Me.lblFull1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFull1.ForeColor = System.Drawing.Color.White
        Me.lblFull1.Location = New System.Drawing.Point(27, 307)
        Me.lblFull1.Name = "lblFull1"
        Me.lblFull1.Size = New System.Drawing.Size(28, 25)
        Me.lblFull1.TabIndex = 150
        Me.lblFull1.Text = "0,00"
        Me.lblFull1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFull1.Visible = False
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.DimGray
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(12, 124)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(178, 22)
        Me.Label35.TabIndex = 147
        Me.Label35.Text = "Bs."
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(12, 146)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(392, 18)
        Me.Label1.TabIndex = 131
        Me.Label1.Text = "Para agregar en la relación de pagos pulse ""Agregar o F3"""
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbltotalalcambio
        '
        Me.lbltotalalcambio.BackColor = System.Drawing.Color.DimGray
        Me.lbltotalalcambio.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalalcambio.ForeColor = System.Drawing.Color.Yellow
        Me.lbltotalalcambio.Location = New System.Drawing.Point(187, 124)
        Me.lbltotalalcambio.Name = "lbltotalalcambio"
        Me.lbltotalalcambio.Size = New System.Drawing.Size(217, 22)
        Me.lbltotalalcambio.TabIndex = 136
        Me.lbltotalalcambio.Text = "0"
        Me.lbltotalalcambio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.DimGray
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(292, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 25)
        Me.Label3.TabIndex = 146
        Me.Label3.Text = "$$$"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttasacambio
        '
        Me.txttasacambio.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.txttasacambio.Location = New System.Drawing.Point(154, 96)
        Me.txttasacambio.MaxLength = 20
        Me.txttasacambio.Name = "txttasacambio"
        Me.txttasacambio.ReadOnly = True
        Me.txttasacambio.Size = New System.Drawing.Size(136, 25)
        Me.txttasacambio.TabIndex = 3
        Me.txttasacambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbltotalotros
        '
        Me.lbltotalotros.BackColor = System.Drawing.Color.Gray
        Me.lbltotalotros.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalotros.ForeColor = System.Drawing.Color.White
        Me.lbltotalotros.Location = New System.Drawing.Point(228, 307)
        Me.lbltotalotros.Name = "lbltotalotros"
        Me.lbltotalotros.Size = New System.Drawing.Size(176, 29)
        Me.lbltotalotros.TabIndex = 139
        Me.lbltotalotros.Text = "0"
        Me.lbltotalotros.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtc1
        '
        Me.txtc1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.txtc1.Location = New System.Drawing.Point(240, 68)
        Me.txtc1.MaxLength = 20
        Me.txtc1.Name = "txtc1"
        Me.txtc1.Size = New System.Drawing.Size(164, 25)
        Me.txtc1.TabIndex = 2
        Me.txtc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gray
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 307)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(217, 29)
        Me.Label2.TabIndex = 137
        Me.Label2.Text = "Total xxx"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbmoneda
        '
        Me.cmbmoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmoneda.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cmbmoneda.FormattingEnabled = True
        Me.cmbmoneda.Location = New System.Drawing.Point(69, 68)
        Me.cmbmoneda.MaxLength = 30
        Me.cmbmoneda.Name = "cmbmoneda"
        Me.cmbmoneda.Size = New System.Drawing.Size(80, 25)
        Me.cmbmoneda.TabIndex = 1
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.db1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.db1.Location = New System.Drawing.Point(12, 167)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(392, 137)
        Me.db1.TabIndex = 4
        '
        'Column6
        '
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'btnremove
        '
        Me.btnremove.Enabled = False
        Me.btnremove.Image = Global.Selvitix.My.Resources.Resources.delete1
        Me.btnremove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnremove.Name = "btnremove"
        Me.btnremove.Size = New System.Drawing.Size(87, 36)
        Me.btnremove.Text = "Remover"
        Me.btnremove.ToolTipText = "Eliminar"
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Button1.Image = Global.Selvitix.My.Resources.Resources.accept
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(0, 339)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(415, 40)
        Me.Button1.TabIndex = 218
        Me.Button1.Text = "Aceptar y Salir (F8)"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.btnedit, Me.ToolStripSeparator3, Me.btnremove, Me.ToolStripSeparator6, Me.btnagree})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 29)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(415, 39)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = Global.Selvitix.My.Resources.Resources.espec
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Definir valor de Cambio"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Olive
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(0, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(415, 5)
        Me.Label17.TabIndex = 221
        Me.Label17.Text = "Apreciación de Cambio"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(415, 24)
        Me.MenuStrip1.TabIndex = 222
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
        'tpay_moneydif
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(415, 379)
        Me.ControlBox = False
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblFull0)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblFull2)
        Me.Controls.Add(Me.lblFull1)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.cmbmoneda)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbltotalalcambio)
        Me.Controls.Add(Me.txtc1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbltotalotros)
        Me.Controls.Add(Me.txttasacambio)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "tpay_moneydif"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Especiales (Otras Monedas)"
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnedit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnagree As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbltotalotros As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbmoneda As System.Windows.Forms.ComboBox
    Friend WithEvents btnremove As System.Windows.Forms.ToolStripButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents txtc1 As System.Windows.Forms.TextBox
    Friend WithEvents lbltotalalcambio As System.Windows.Forms.Label
    Friend WithEvents txttasacambio As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents lblFull2 As System.Windows.Forms.Label
    Friend WithEvents lblFull1 As System.Windows.Forms.Label
    Friend WithEvents lblFull0 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuadd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuisok As System.Windows.Forms.ToolStripMenuItem
End Class
