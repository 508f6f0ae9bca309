<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TraslaLocal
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
        Me.ToolHead = New System.Windows.Forms.ToolStrip()
        Me.LblTitulo = New System.Windows.Forms.ToolStripLabel()
        Me.tlmodif = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.TxtCantidad = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmborigenA = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbdestino = New System.Windows.Forms.ComboBox()
        Me.lbltotalOrigen = New System.Windows.Forms.Label()
        Me.lbltotaldestino = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblFinsumado = New System.Windows.Forms.Label()
        Me.pirecargo = New System.Windows.Forms.PictureBox()
        Me.ToolHead.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.pirecargo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolHead
        '
        Me.ToolHead.BackColor = System.Drawing.Color.SlateGray
        Me.ToolHead.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolHead.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolHead.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolHead.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LblTitulo, Me.tlmodif, Me.ToolStripSeparator2, Me.ToolStripButton2})
        Me.ToolHead.Location = New System.Drawing.Point(0, 24)
        Me.ToolHead.Name = "ToolHead"
        Me.ToolHead.Size = New System.Drawing.Size(499, 39)
        Me.ToolHead.TabIndex = 424
        '
        'LblTitulo
        '
        Me.LblTitulo.AutoSize = False
        Me.LblTitulo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblTitulo.ForeColor = System.Drawing.Color.White
        Me.LblTitulo.Name = "LblTitulo"
        Me.LblTitulo.Size = New System.Drawing.Size(320, 36)
        Me.LblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlmodif
        '
        Me.tlmodif.Enabled = False
        Me.tlmodif.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlmodif.ForeColor = System.Drawing.Color.White
        Me.tlmodif.Image = My.Resources.Resources.disk
        Me.tlmodif.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlmodif.Name = "tlmodif"
        Me.tlmodif.Size = New System.Drawing.Size(95, 36)
        Me.tlmodif.Text = "Guardar"
        Me.tlmodif.ToolTipText = "Guarda los cambios"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.door_out
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton2.ToolTipText = "Cerrar esta Ventana"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DimGray
        Me.Label17.Location = New System.Drawing.Point(22, 178)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(78, 20)
        Me.Label17.TabIndex = 412
        Me.Label17.Text = "Cantidad"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(50, 20)
        Me.ToolStripMenuItem1.Text = "Archivo"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(499, 24)
        Me.MenuStrip1.TabIndex = 411
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'TxtCantidad
        '
        Me.TxtCantidad.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.TxtCantidad.Location = New System.Drawing.Point(106, 174)
        Me.TxtCantidad.MaxLength = 9
        Me.TxtCantidad.Name = "TxtCantidad"
        Me.TxtCantidad.Size = New System.Drawing.Size(117, 29)
        Me.TxtCantidad.TabIndex = 400
        Me.TxtCantidad.Tag = "."
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(0, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(499, 20)
        Me.Label1.TabIndex = 428
        Me.Label1.Text = "Trasladar Existencia Local"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmborigenA
        '
        Me.cmborigenA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmborigenA.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cmborigenA.FormattingEnabled = True
        Me.cmborigenA.Location = New System.Drawing.Point(106, 104)
        Me.cmborigenA.MaxLength = 70
        Me.cmborigenA.Name = "cmborigenA"
        Me.cmborigenA.Size = New System.Drawing.Size(146, 28)
        Me.cmborigenA.TabIndex = 429
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(34, 108)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 20)
        Me.Label10.TabIndex = 430
        Me.Label10.Text = "Desde"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DimGray
        Me.Label12.Location = New System.Drawing.Point(258, 108)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 20)
        Me.Label12.TabIndex = 432
        Me.Label12.Text = "Hasta"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbdestino
        '
        Me.cmbdestino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdestino.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cmbdestino.FormattingEnabled = True
        Me.cmbdestino.Location = New System.Drawing.Point(330, 104)
        Me.cmbdestino.MaxLength = 70
        Me.cmbdestino.Name = "cmbdestino"
        Me.cmbdestino.Size = New System.Drawing.Size(146, 28)
        Me.cmbdestino.TabIndex = 431
        '
        'lbltotalOrigen
        '
        Me.lbltotalOrigen.BackColor = System.Drawing.Color.Gray
        Me.lbltotalOrigen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbltotalOrigen.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lbltotalOrigen.ForeColor = System.Drawing.Color.White
        Me.lbltotalOrigen.Location = New System.Drawing.Point(106, 135)
        Me.lbltotalOrigen.Name = "lbltotalOrigen"
        Me.lbltotalOrigen.Size = New System.Drawing.Size(146, 23)
        Me.lbltotalOrigen.TabIndex = 433
        Me.lbltotalOrigen.Text = "0"
        Me.lbltotalOrigen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotaldestino
        '
        Me.lbltotaldestino.BackColor = System.Drawing.Color.Gray
        Me.lbltotaldestino.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbltotaldestino.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lbltotaldestino.ForeColor = System.Drawing.Color.White
        Me.lbltotaldestino.Location = New System.Drawing.Point(330, 135)
        Me.lbltotaldestino.Name = "lbltotaldestino"
        Me.lbltotaldestino.Size = New System.Drawing.Size(146, 23)
        Me.lbltotaldestino.TabIndex = 434
        Me.lbltotaldestino.Text = "0"
        Me.lbltotaldestino.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(48, 213)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(276, 20)
        Me.Label3.TabIndex = 435
        Me.Label3.Text = "Total Existencias despues del traslado"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFinsumado
        '
        Me.lblFinsumado.BackColor = System.Drawing.Color.DimGray
        Me.lblFinsumado.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFinsumado.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblFinsumado.ForeColor = System.Drawing.Color.White
        Me.lblFinsumado.Location = New System.Drawing.Point(330, 206)
        Me.lblFinsumado.Name = "lblFinsumado"
        Me.lblFinsumado.Size = New System.Drawing.Size(146, 29)
        Me.lblFinsumado.TabIndex = 436
        Me.lblFinsumado.Text = "0"
        Me.lblFinsumado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pirecargo
        '
        Me.pirecargo.Location = New System.Drawing.Point(229, 177)
        Me.pirecargo.Name = "pirecargo"
        Me.pirecargo.Size = New System.Drawing.Size(28, 26)
        Me.pirecargo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pirecargo.TabIndex = 437
        Me.pirecargo.TabStop = False
        '
        'TraslaLocal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(499, 248)
        Me.Controls.Add(Me.pirecargo)
        Me.Controls.Add(Me.lblFinsumado)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbltotaldestino)
        Me.Controls.Add(Me.lbltotalOrigen)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmbdestino)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cmborigenA)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolHead)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TxtCantidad)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "TraslaLocal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TraslaLocal"
        Me.ToolHead.ResumeLayout(False)
        Me.ToolHead.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.pirecargo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolHead As System.Windows.Forms.ToolStrip
    Friend WithEvents LblTitulo As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tlmodif As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents TxtCantidad As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmborigenA As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbdestino As System.Windows.Forms.ComboBox
    Friend WithEvents lbltotalOrigen As System.Windows.Forms.Label
    Friend WithEvents lbltotaldestino As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblFinsumado As System.Windows.Forms.Label
    Friend WithEvents pirecargo As System.Windows.Forms.PictureBox
End Class
