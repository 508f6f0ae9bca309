<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TiqketQR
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
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuisok = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtref = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblproductos = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblcantidades = New System.Windows.Forms.Label()
        Me.lbltoread = New System.Windows.Forms.Label()
        Me.lblque = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.SystemColors.ButtonShadow
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.GridColor = System.Drawing.SystemColors.ButtonShadow
        Me.db1.Location = New System.Drawing.Point(16, 137)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(67, 36)
        Me.db1.TabIndex = 9
        Me.db1.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(370, 24)
        Me.MenuStrip1.TabIndex = 225
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuisok})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'mnuisok
        '
        Me.mnuisok.Name = "mnuisok"
        Me.mnuisok.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnuisok.Size = New System.Drawing.Size(176, 22)
        Me.mnuisok.Text = "Vincular Ticket y Salir"
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.DarkGray
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(0, 30)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(151, 25)
        Me.Label35.TabIndex = 226
        Me.Label35.Text = "Lectura del Ticket"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Olive
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(0, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(370, 5)
        Me.Label17.TabIndex = 227
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtref
        '
        Me.txtref.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtref.Location = New System.Drawing.Point(157, 31)
        Me.txtref.MaxLength = 1500
        Me.txtref.Name = "txtref"
        Me.txtref.Size = New System.Drawing.Size(210, 25)
        Me.txtref.TabIndex = 228
        Me.txtref.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.DimGray
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(0, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(367, 22)
        Me.Label5.TabIndex = 230
        Me.Label5.Text = "Productos en Ticket"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblproductos
        '
        Me.lblproductos.BackColor = System.Drawing.Color.DimGray
        Me.lblproductos.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblproductos.ForeColor = System.Drawing.Color.Gold
        Me.lblproductos.Location = New System.Drawing.Point(0, 81)
        Me.lblproductos.Name = "lblproductos"
        Me.lblproductos.Size = New System.Drawing.Size(367, 43)
        Me.lblproductos.TabIndex = 229
        Me.lblproductos.Text = "3 Productos"
        Me.lblproductos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DimGray
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 124)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(367, 22)
        Me.Label1.TabIndex = 231
        Me.Label1.Text = "Cantidades totales"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcantidades
        '
        Me.lblcantidades.BackColor = System.Drawing.Color.DimGray
        Me.lblcantidades.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblcantidades.ForeColor = System.Drawing.Color.Gold
        Me.lblcantidades.Location = New System.Drawing.Point(0, 146)
        Me.lblcantidades.Name = "lblcantidades"
        Me.lblcantidades.Size = New System.Drawing.Size(367, 43)
        Me.lblcantidades.TabIndex = 232
        Me.lblcantidades.Text = "3 Pcs"
        Me.lblcantidades.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbltoread
        '
        Me.lbltoread.BackColor = System.Drawing.Color.Maroon
        Me.lbltoread.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lbltoread.ForeColor = System.Drawing.Color.White
        Me.lbltoread.Location = New System.Drawing.Point(12, 81)
        Me.lbltoread.Name = "lbltoread"
        Me.lbltoread.Size = New System.Drawing.Size(40, 22)
        Me.lbltoread.TabIndex = 233
        Me.lbltoread.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbltoread.Visible = False
        '
        'lblque
        '
        Me.lblque.BackColor = System.Drawing.Color.DimGray
        Me.lblque.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Bold)
        Me.lblque.ForeColor = System.Drawing.Color.Gold
        Me.lblque.Location = New System.Drawing.Point(0, 189)
        Me.lblque.Name = "lblque"
        Me.lblque.Size = New System.Drawing.Size(367, 43)
        Me.lblque.TabIndex = 234
        Me.lblque.Text = "..."
        Me.lblque.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Button1.Image = My.Resources.Resources.accept
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(0, 232)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(370, 40)
        Me.Button1.TabIndex = 235
        Me.Button1.Text = "Aceptar y vincular (F8)"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TiqketQR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(370, 272)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblque)
        Me.Controls.Add(Me.lbltoread)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.lblcantidades)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblproductos)
        Me.Controls.Add(Me.txtref)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "TiqketQR"
        Me.Text = "Lectura de Tickets QR"
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuisok As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtref As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblproductos As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblcantidades As System.Windows.Forms.Label
    Friend WithEvents lbltoread As System.Windows.Forms.Label
    Friend WithEvents lblque As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
