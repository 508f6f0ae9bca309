<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class listaClientes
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
        Me.btnadd = New System.Windows.Forms.ToolStripButton()
        Me.btnexit = New System.Windows.Forms.ToolStripButton()
        Me.chkopcion = New System.Windows.Forms.CheckBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnadd, Me.btnexit})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'btnadd
        '
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Text = "&Agregar"
        '
        'btnexit
        '
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Text = "&Salir"
        '
        'chkopcion
        '
        Me.chkopcion.Name = "chkopcion"
        Me.chkopcion.Text = "Listado de clientes"
        Me.chkopcion.Location = New System.Drawing.Point(12, 30)
        Me.chkopcion.Size = New System.Drawing.Size(300, 23)
        Me.chkopcion.Checked = True
        '
        'TextBox1
        '
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Text = ""
        Me.TextBox1.Location = New System.Drawing.Point(12, 59)
        Me.TextBox1.Size = New System.Drawing.Size(300, 23)
        Me.TextBox1.TabIndex = 0
        '
        'db1
        '
        Me.db1.Name = "db1"
        Me.db1.Location = New System.Drawing.Point(12, 88)
        Me.db1.Size = New System.Drawing.Size(730, 340)
        Me.db1.AllowUserToAddRows = False
        Me.db1.ReadOnly = True
        Me.db1.MultiSelect = False
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Columns.Add("Id", "ID")
        Me.db1.Columns.Add("Nombre", "Nombre o Razón Social")
        Me.db1.Columns.Add("Rif", "RIF")
        Me.db1.Columns.Add("Telefono", "Teléfono")
        Me.db1.Columns.Add("Direccion", "Dirección")
        Me.db1.Columns(1).Width = 250
        '
        'listaClientes
        '
        Me.ClientSize = New System.Drawing.Size(760, 460)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.chkopcion)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "listaClientes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lista de Clientes"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnadd As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnexit As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkopcion As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
End Class
