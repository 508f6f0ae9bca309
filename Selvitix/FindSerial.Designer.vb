<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindSerial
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
        Me.btnbuscar = New System.Windows.Forms.ToolStripButton()
        Me.btnexit = New System.Windows.Forms.ToolStripButton()
        Me.lblquien = New System.Windows.Forms.ToolStripLabel()
        Me.lblestado = New System.Windows.Forms.ToolStripLabel()
        Me.Txtpedidito = New System.Windows.Forms.TextBox()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnbuscar, Me.btnexit, Me.lblquien, Me.lblestado})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'btnbuscar
        '
        Me.btnbuscar.Name = "btnbuscar"
        Me.btnbuscar.Text = "&Buscar"
        '
        'btnexit
        '
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Text = "&Salir"
        '
        'lblquien
        '
        Me.lblquien.Name = "lblquien"
        Me.lblquien.Text = "Seriales"
        '
        'lblestado
        '
        Me.lblestado.Name = "lblestado"
        Me.lblestado.Text = "Todos"
        Me.lblestado.Visible = False
        '
        'Txtpedidito
        '
        Me.Txtpedidito.Name = "Txtpedidito"
        Me.Txtpedidito.Text = ""
        Me.Txtpedidito.Location = New System.Drawing.Point(12, 30)
        Me.Txtpedidito.Size = New System.Drawing.Size(300, 23)
        '
        'db1
        '
        Me.db1.Name = "db1"
        Me.db1.Location = New System.Drawing.Point(12, 59)
        Me.db1.Size = New System.Drawing.Size(870, 360)
        Me.db1.AllowUserToAddRows = False
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Columns.Add("Fecha", "Fecha")
        Me.db1.Columns.Add("Tipo", "Tipo")
        Me.db1.Columns.Add("Doc", "N. Doc.")
        Me.db1.Columns.Add("Cliente", "Razon Social")
        Me.db1.Columns.Add("Codigo", "Código")
        Me.db1.Columns.Add("Descripcion", "Descripción")
        Me.db1.Columns.Add("Cantidad", "Cantidad")
        Me.db1.Columns.Add("Seriales", "Seriales")
        Me.db1.Columns.Add("Lote", "Lote")
        '
        'FindSerial
        '
        Me.ClientSize = New System.Drawing.Size(900, 460)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.Txtpedidito)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "FindSerial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Busqueda de Seriales"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnbuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnexit As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblquien As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblestado As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Txtpedidito As System.Windows.Forms.TextBox
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
End Class
