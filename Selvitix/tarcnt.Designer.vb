<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class tarcnt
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(tarcnt))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AvanzadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CrearCuentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EiminarTarjetaDeCuentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Butok = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(149, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(218, 21)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Escriba el código de Tarjeta"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.TextBox1.Location = New System.Drawing.Point(149, 84)
        Me.TextBox1.MaxLength = 15
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(302, 34)
        Me.TextBox1.TabIndex = 1
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.AvanzadoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(473, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'AvanzadoToolStripMenuItem
        '
        Me.AvanzadoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CrearCuentasToolStripMenuItem, Me.EiminarTarjetaDeCuentasToolStripMenuItem})
        Me.AvanzadoToolStripMenuItem.Name = "AvanzadoToolStripMenuItem"
        Me.AvanzadoToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.AvanzadoToolStripMenuItem.Text = "&Avanzado"
        Me.AvanzadoToolStripMenuItem.Visible = False
        '
        'CrearCuentasToolStripMenuItem
        '
        Me.CrearCuentasToolStripMenuItem.Name = "CrearCuentasToolStripMenuItem"
        Me.CrearCuentasToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.CrearCuentasToolStripMenuItem.Text = "&Crear Tarjeta de Cuentas"
        '
        'EiminarTarjetaDeCuentasToolStripMenuItem
        '
        Me.EiminarTarjetaDeCuentasToolStripMenuItem.Name = "EiminarTarjetaDeCuentasToolStripMenuItem"
        Me.EiminarTarjetaDeCuentasToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.EiminarTarjetaDeCuentasToolStripMenuItem.Text = "Eliminar Tarjeta de Cuenta"
        '
        'List1
        '
        Me.List1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.List1.FormattingEnabled = True
        Me.List1.ItemHeight = 21
        Me.List1.Location = New System.Drawing.Point(12, 143)
        Me.List1.MultiColumn = True
        Me.List1.Name = "List1"
        Me.List1.ScrollAlwaysVisible = True
        Me.List1.Size = New System.Drawing.Size(449, 277)
        Me.List1.Sorted = True
        Me.List1.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.door_out
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(12, 426)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(178, 53)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "&Salir F8"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Butok
        '
        Me.Butok.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Butok.Image = My.Resources.Resources.accept
        Me.Butok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Butok.Location = New System.Drawing.Point(211, 426)
        Me.Butok.Name = "Butok"
        Me.Butok.Size = New System.Drawing.Size(250, 53)
        Me.Butok.TabIndex = 4
        Me.Butok.Text = "&Aceptar"
        Me.Butok.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(121, 110)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'tarcnt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(473, 489)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Butok)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(489, 528)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(489, 528)
        Me.Name = "tarcnt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tarjetas de Cuenta"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AvanzadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CrearCuentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EiminarTarjetaDeCuentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Butok As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
