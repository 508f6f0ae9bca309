<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Busqueda
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tLadd = New System.Windows.Forms.ToolStripButton()
        Me.tlconfig = New System.Windows.Forms.ToolStripButton()
        Me.tlexit = New System.Windows.Forms.ToolStripButton()
        Me.lblllamada = New System.Windows.Forms.ToolStripLabel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tLadd, Me.tlconfig, Me.tlexit, Me.lblllamada})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tLadd
        '
        Me.tLadd.Name = "tLadd"
        Me.tLadd.Text = "&Agregar"
        '
        'tlconfig
        '
        Me.tlconfig.Name = "tlconfig"
        Me.tlconfig.Text = "&Columnas"
        '
        'tlexit
        '
        Me.tlexit.Name = "tlexit"
        Me.tlexit.Text = "&Salir"
        '
        'lblllamada
        '
        Me.lblllamada.Name = "lblllamada"
        Me.lblllamada.Text = "General"
        Me.lblllamada.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox1.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.TabIndex = 0
        '
        'Db1
        '
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.AllowUserToDeleteRows = False
        Me.Db1.Columns.Add("Codigo", "Código")
        Me.Db1.Columns.Add("Descripcion", "Descripción")
        Me.Db1.Columns.Add("Referencia", "Referencia")
        Me.Db1.Columns.Add("Existencia", "Existencia")
        Me.Db1.Columns.Add("Precio", "Precio")
        Me.Db1.Columns.Add("Impuesto", "Impuesto")
        Me.Db1.Columns.Add("Departamento", "Departamento")
        Me.Db1.Columns.Add("Marca", "Marca")
        Me.Db1.Columns.Add("DspEr", "DspEr")
        Me.Db1.Columns(1).Width = 300
        Me.Db1.Columns(8).Visible = False
        Me.Db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Db1.MultiSelect = False
        Me.Db1.Name = "Db1"
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.TabIndex = 1
        '
        'Busqueda
        '
        Me.ClientSize = New System.Drawing.Size(900, 480)
        Me.Controls.Add(Me.Db1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "Busqueda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Búsqueda de Productos"
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tLadd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlconfig As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlexit As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblllamada As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
End Class
