<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Pedidos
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
        Me.btnabrir = New System.Windows.Forms.ToolStripButton()
        Me.btnrefresh = New System.Windows.Forms.ToolStripButton()
        Me.btnexit = New System.Windows.Forms.ToolStripButton()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnabrir, Me.btnrefresh, Me.btnexit})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'btnabrir
        '
        Me.btnabrir.Name = "btnabrir"
        Me.btnabrir.Text = "&Abrir en Ventas"
        '
        'btnrefresh
        '
        Me.btnrefresh.Name = "btnrefresh"
        Me.btnrefresh.Text = "Ac&tualizar"
        '
        'btnexit
        '
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Text = "&Salir"
        '
        'db1
        '
        Me.db1.Name = "db1"
        Me.db1.Location = New System.Drawing.Point(12, 30)
        Me.db1.Size = New System.Drawing.Size(870, 390)
        Me.db1.AllowUserToAddRows = False
        Me.db1.ReadOnly = True
        Me.db1.MultiSelect = False
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Columns.Add("Pedido", "Pedido")
        Me.db1.Columns.Add("Fecha", "Fecha")
        Me.db1.Columns.Add("Tipo", "Tipo")
        Me.db1.Columns.Add("Estado", "Estado")
        Me.db1.Columns.Add("Cliente", "Cliente")
        Me.db1.Columns.Add("Rif", "RIF")
        Me.db1.Columns.Add("Total", "Total")
        Me.db1.Columns.Add("Equipo", "Equipo")
        Me.db1.Columns.Add("IdCliente", "IdCliente")
        Me.db1.Columns.Add("Direccion", "Dirección")
        Me.db1.Columns.Add("Telefono", "Teléfono")
        Me.db1.Columns.Add("Mensaje", "Mensaje")
        Me.db1.Columns.Add("IdVende", "IdVende")
        Me.db1.Columns(4).Width = 250
        Me.db1.Columns(8).Visible = False
        Me.db1.Columns(12).Visible = False
        '
        'Pedidos
        '
        Me.ClientSize = New System.Drawing.Size(900, 460)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "Pedidos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pedidos"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnabrir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnrefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnexit As System.Windows.Forms.ToolStripButton
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
End Class
