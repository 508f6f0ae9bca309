<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class web1
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(web1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.wbro1 = New System.Windows.Forms.WebBrowser()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.Tlgo = New System.Windows.Forms.ToolStripButton()
        Me.Tlnavigate = New System.Windows.Forms.ToolStrip()
        Me.Tlt1 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuStrip1.SuspendLayout()
        Me.Tlnavigate.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(657, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirToolStripMenuItem, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ImprimirToolStripMenuItem.Text = "Imprimir"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'wbro1
        '
        Me.wbro1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbro1.Location = New System.Drawing.Point(0, 63)
        Me.wbro1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbro1.Name = "wbro1"
        Me.wbro1.Size = New System.Drawing.Size(657, 376)
        Me.wbro1.TabIndex = 4
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(57, 36)
        Me.ToolStripLabel1.Text = "Dirección"
        '
        'Tlgo
        '
        Me.Tlgo.Image = My.Resources.Resources.accept
        Me.Tlgo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tlgo.Name = "Tlgo"
        Me.Tlgo.Size = New System.Drawing.Size(50, 36)
        Me.Tlgo.Text = "Ir"
        '
        'Tlnavigate
        '
        Me.Tlnavigate.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.Tlnavigate.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.Tlt1, Me.Tlgo, Me.ToolStripSeparator1, Me.ToolStripButton2})
        Me.Tlnavigate.Location = New System.Drawing.Point(0, 24)
        Me.Tlnavigate.Name = "Tlnavigate"
        Me.Tlnavigate.Size = New System.Drawing.Size(657, 39)
        Me.Tlnavigate.TabIndex = 3
        Me.Tlnavigate.Text = "ToolStrip1"
        '
        'Tlt1
        '
        Me.Tlt1.Name = "Tlt1"
        Me.Tlt1.Size = New System.Drawing.Size(320, 39)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.door_out
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(65, 36)
        Me.ToolStripButton2.Text = "Salir"
        Me.ToolStripButton2.ToolTipText = "Cerrar esta Ventana"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'web1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(657, 439)
        Me.Controls.Add(Me.wbro1)
        Me.Controls.Add(Me.Tlnavigate)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "web1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Notificaciones, Alertas y Ayuda del Producto"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Tlnavigate.ResumeLayout(False)
        Me.Tlnavigate.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents wbro1 As System.Windows.Forms.WebBrowser
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Tlgo As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tlnavigate As System.Windows.Forms.ToolStrip
    Friend WithEvents Tlt1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ImprimirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
End Class
