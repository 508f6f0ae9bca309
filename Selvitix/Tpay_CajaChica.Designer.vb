<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tpay_CajaChica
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
        Me.ToolHead = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.LblPedido = New System.Windows.Forms.ToolStripLabel()
        Me.LblSaldo = New System.Windows.Forms.Label()
        Me.LblMoneda = New System.Windows.Forms.Label()
        Me.TxtMonto = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ToolHead
        '
        Me.ToolHead.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.LblPedido})
        Me.ToolHead.Name = "ToolHead"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "&Teclado"
        '
        'LblPedido
        '
        Me.LblPedido.Name = "LblPedido"
        Me.LblPedido.Text = "0"
        Me.LblPedido.Visible = False
        '
        'LblSaldo
        '
        Me.LblSaldo.Name = "LblSaldo"
        Me.LblSaldo.Text = ""
        Me.LblSaldo.Location = New System.Drawing.Point(12, 30)
        Me.LblSaldo.Size = New System.Drawing.Size(340, 18)
        '
        'LblMoneda
        '
        Me.LblMoneda.Name = "LblMoneda"
        Me.LblMoneda.Text = ""
        Me.LblMoneda.Location = New System.Drawing.Point(12, 54)
        Me.LblMoneda.Size = New System.Drawing.Size(120, 18)
        '
        'TxtMonto
        '
        Me.TxtMonto.Name = "TxtMonto"
        Me.TxtMonto.Text = ""
        Me.TxtMonto.Location = New System.Drawing.Point(12, 78)
        Me.TxtMonto.Size = New System.Drawing.Size(340, 32)
        Me.TxtMonto.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.TxtMonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button1
        '
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "&Registrar"
        Me.Button1.Location = New System.Drawing.Point(12, 116)
        Me.Button1.Size = New System.Drawing.Size(340, 34)
        '
        'Tpay_CajaChica
        '
        Me.ClientSize = New System.Drawing.Size(380, 230)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TxtMonto)
        Me.Controls.Add(Me.LblMoneda)
        Me.Controls.Add(Me.LblSaldo)
        Me.Controls.Add(Me.ToolHead)
        Me.Name = "Tpay_CajaChica"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Caja Chica"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ToolHead As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents LblPedido As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LblSaldo As System.Windows.Forms.Label
    Friend WithEvents LblMoneda As System.Windows.Forms.Label
    Friend WithEvents TxtMonto As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
