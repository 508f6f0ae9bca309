<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Entradasinv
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
        Me.txtdeposito3 = New System.Windows.Forms.TextBox()
        Me.txtdeposito2 = New System.Windows.Forms.TextBox()
        Me.txtdeposito1 = New System.Windows.Forms.TextBox()
        Me.txtexistencia = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtdeposito6 = New System.Windows.Forms.TextBox()
        Me.txtdeposito5 = New System.Windows.Forms.TextBox()
        Me.txtdeposito4 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtdeposito9 = New System.Windows.Forms.TextBox()
        Me.txtdeposito8 = New System.Windows.Forms.TextBox()
        Me.txtdeposito7 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtdeposito10 = New System.Windows.Forms.TextBox()
        Me.ToolHead = New System.Windows.Forms.ToolStrip()
        Me.tlmodif = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.LblTitulo = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.lblcostofullMain = New System.Windows.Forms.Label()
        Me.LblTotalQty = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolHead.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtdeposito3
        '
        Me.txtdeposito3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito3.Location = New System.Drawing.Point(112, 144)
        Me.txtdeposito3.MaxLength = 9
        Me.txtdeposito3.Name = "txtdeposito3"
        Me.txtdeposito3.Size = New System.Drawing.Size(117, 25)
        Me.txtdeposito3.TabIndex = 3
        Me.txtdeposito3.Tag = "."
        '
        'txtdeposito2
        '
        Me.txtdeposito2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito2.Location = New System.Drawing.Point(112, 118)
        Me.txtdeposito2.MaxLength = 9
        Me.txtdeposito2.Name = "txtdeposito2"
        Me.txtdeposito2.Size = New System.Drawing.Size(117, 25)
        Me.txtdeposito2.TabIndex = 2
        Me.txtdeposito2.Tag = "."
        '
        'txtdeposito1
        '
        Me.txtdeposito1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito1.Location = New System.Drawing.Point(112, 92)
        Me.txtdeposito1.MaxLength = 9
        Me.txtdeposito1.Name = "txtdeposito1"
        Me.txtdeposito1.Size = New System.Drawing.Size(117, 25)
        Me.txtdeposito1.TabIndex = 1
        Me.txtdeposito1.Tag = "."
        '
        'txtexistencia
        '
        Me.txtexistencia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtexistencia.Location = New System.Drawing.Point(112, 66)
        Me.txtexistencia.MaxLength = 9
        Me.txtexistencia.Name = "txtexistencia"
        Me.txtexistencia.Size = New System.Drawing.Size(117, 25)
        Me.txtexistencia.TabIndex = 0
        Me.txtexistencia.Tag = "."
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(464, 24)
        Me.MenuStrip1.TabIndex = 101
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(50, 20)
        Me.ToolStripMenuItem1.Text = "Archivo"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DimGray
        Me.Label11.Location = New System.Drawing.Point(166, 268)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(166, 20)
        Me.Label11.TabIndex = 109
        Me.Label11.Text = "Precio de Costo"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DimGray
        Me.Label26.Location = New System.Drawing.Point(16, 145)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(92, 20)
        Me.Label26.TabIndex = 108
        Me.Label26.Text = "Deposito 3"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DimGray
        Me.Label25.Location = New System.Drawing.Point(16, 119)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(92, 20)
        Me.Label25.TabIndex = 107
        Me.Label25.Text = "Deposito 2"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DimGray
        Me.Label24.Location = New System.Drawing.Point(16, 93)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(92, 20)
        Me.Label24.TabIndex = 106
        Me.Label24.Text = "Deposito 1"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DimGray
        Me.Label17.Location = New System.Drawing.Point(16, 67)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(92, 20)
        Me.Label17.TabIndex = 105
        Me.Label17.Text = "Exist. Local"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(238, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 20)
        Me.Label2.TabIndex = 115
        Me.Label2.Text = "Deposito 6"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(16, 197)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 20)
        Me.Label3.TabIndex = 114
        Me.Label3.Text = "Deposito 5"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Location = New System.Drawing.Point(16, 171)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 20)
        Me.Label4.TabIndex = 113
        Me.Label4.Text = "Deposito 4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito6
        '
        Me.txtdeposito6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito6.Location = New System.Drawing.Point(336, 92)
        Me.txtdeposito6.MaxLength = 9
        Me.txtdeposito6.Name = "txtdeposito6"
        Me.txtdeposito6.Size = New System.Drawing.Size(117, 25)
        Me.txtdeposito6.TabIndex = 6
        Me.txtdeposito6.Tag = "."
        '
        'txtdeposito5
        '
        Me.txtdeposito5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito5.Location = New System.Drawing.Point(112, 196)
        Me.txtdeposito5.MaxLength = 9
        Me.txtdeposito5.Name = "txtdeposito5"
        Me.txtdeposito5.Size = New System.Drawing.Size(117, 25)
        Me.txtdeposito5.TabIndex = 5
        Me.txtdeposito5.Tag = "."
        '
        'txtdeposito4
        '
        Me.txtdeposito4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito4.Location = New System.Drawing.Point(112, 170)
        Me.txtdeposito4.MaxLength = 9
        Me.txtdeposito4.Name = "txtdeposito4"
        Me.txtdeposito4.Size = New System.Drawing.Size(117, 25)
        Me.txtdeposito4.TabIndex = 4
        Me.txtdeposito4.Tag = "."
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(238, 171)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 20)
        Me.Label5.TabIndex = 121
        Me.Label5.Text = "Deposito 9"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(238, 145)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 20)
        Me.Label6.TabIndex = 120
        Me.Label6.Text = "Deposito 8"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(238, 119)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 20)
        Me.Label7.TabIndex = 119
        Me.Label7.Text = "Deposito 7"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito9
        '
        Me.txtdeposito9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito9.Location = New System.Drawing.Point(336, 170)
        Me.txtdeposito9.MaxLength = 9
        Me.txtdeposito9.Name = "txtdeposito9"
        Me.txtdeposito9.Size = New System.Drawing.Size(117, 25)
        Me.txtdeposito9.TabIndex = 9
        Me.txtdeposito9.Tag = "."
        '
        'txtdeposito8
        '
        Me.txtdeposito8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito8.Location = New System.Drawing.Point(336, 144)
        Me.txtdeposito8.MaxLength = 9
        Me.txtdeposito8.Name = "txtdeposito8"
        Me.txtdeposito8.Size = New System.Drawing.Size(117, 25)
        Me.txtdeposito8.TabIndex = 8
        Me.txtdeposito8.Tag = "."
        '
        'txtdeposito7
        '
        Me.txtdeposito7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito7.Location = New System.Drawing.Point(336, 118)
        Me.txtdeposito7.MaxLength = 9
        Me.txtdeposito7.Name = "txtdeposito7"
        Me.txtdeposito7.Size = New System.Drawing.Size(117, 25)
        Me.txtdeposito7.TabIndex = 7
        Me.txtdeposito7.Tag = "."
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(236, 197)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 20)
        Me.Label8.TabIndex = 123
        Me.Label8.Text = "Deposito 10"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito10
        '
        Me.txtdeposito10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito10.Location = New System.Drawing.Point(336, 196)
        Me.txtdeposito10.MaxLength = 9
        Me.txtdeposito10.Name = "txtdeposito10"
        Me.txtdeposito10.Size = New System.Drawing.Size(117, 25)
        Me.txtdeposito10.TabIndex = 10
        Me.txtdeposito10.Tag = "."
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
        Me.ToolHead.Size = New System.Drawing.Size(464, 39)
        Me.ToolHead.TabIndex = 320
        '
        'tlmodif
        '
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
        'LblTitulo
        '
        Me.LblTitulo.AutoSize = False
        Me.LblTitulo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblTitulo.ForeColor = System.Drawing.Color.White
        Me.LblTitulo.Name = "LblTitulo"
        Me.LblTitulo.Size = New System.Drawing.Size(300, 36)
        Me.LblTitulo.Text = "Procesando parametros"
        Me.LblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.door_out
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton2.ToolTipText = "Cerrar esta Ventana"
        '
        'lblcostofullMain
        '
        Me.lblcostofullMain.BackColor = System.Drawing.Color.Gray
        Me.lblcostofullMain.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblcostofullMain.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblcostofullMain.ForeColor = System.Drawing.Color.White
        Me.lblcostofullMain.Location = New System.Drawing.Point(336, 267)
        Me.lblcostofullMain.Name = "lblcostofullMain"
        Me.lblcostofullMain.Size = New System.Drawing.Size(117, 23)
        Me.lblcostofullMain.TabIndex = 397
        Me.lblcostofullMain.Text = "0"
        Me.lblcostofullMain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotalQty
        '
        Me.LblTotalQty.BackColor = System.Drawing.Color.Gray
        Me.LblTotalQty.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblTotalQty.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblTotalQty.ForeColor = System.Drawing.Color.White
        Me.LblTotalQty.Location = New System.Drawing.Point(336, 234)
        Me.LblTotalQty.Name = "LblTotalQty"
        Me.LblTotalQty.Size = New System.Drawing.Size(117, 23)
        Me.LblTotalQty.TabIndex = 399
        Me.LblTotalQty.Text = "0"
        Me.LblTotalQty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DimGray
        Me.Label9.Location = New System.Drawing.Point(117, 235)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(213, 20)
        Me.Label9.TabIndex = 398
        Me.Label9.Text = "Total Cantidades a Ingresar"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Entradasinv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 305)
        Me.Controls.Add(Me.LblTotalQty)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblcostofullMain)
        Me.Controls.Add(Me.ToolHead)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtdeposito10)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtdeposito9)
        Me.Controls.Add(Me.txtdeposito8)
        Me.Controls.Add(Me.txtdeposito7)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtdeposito6)
        Me.Controls.Add(Me.txtdeposito5)
        Me.Controls.Add(Me.txtdeposito4)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.txtdeposito3)
        Me.Controls.Add(Me.txtdeposito2)
        Me.Controls.Add(Me.txtdeposito1)
        Me.Controls.Add(Me.txtexistencia)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "Entradasinv"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Entradas de Existencia"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolHead.ResumeLayout(False)
        Me.ToolHead.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtdeposito3 As System.Windows.Forms.TextBox
    Friend WithEvents txtdeposito2 As System.Windows.Forms.TextBox
    Friend WithEvents txtdeposito1 As System.Windows.Forms.TextBox
    Friend WithEvents txtexistencia As System.Windows.Forms.TextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtdeposito6 As System.Windows.Forms.TextBox
    Friend WithEvents txtdeposito5 As System.Windows.Forms.TextBox
    Friend WithEvents txtdeposito4 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtdeposito9 As System.Windows.Forms.TextBox
    Friend WithEvents txtdeposito8 As System.Windows.Forms.TextBox
    Friend WithEvents txtdeposito7 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtdeposito10 As System.Windows.Forms.TextBox
    Friend WithEvents ToolHead As System.Windows.Forms.ToolStrip
    Friend WithEvents tlmodif As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LblTitulo As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblcostofullMain As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents LblTotalQty As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
