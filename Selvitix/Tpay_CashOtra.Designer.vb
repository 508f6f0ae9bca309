<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tpay_CashOtra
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
        Me.LblTituloTotal = New System.Windows.Forms.Label()
        Me.LblMoneda = New System.Windows.Forms.Label()
        Me.TxtMonto = New System.Windows.Forms.TextBox()
        Me.LblTasa = New System.Windows.Forms.Label()
        Me.LblMontoBase = New System.Windows.Forms.Label()
        Me.LblTituloRef = New System.Windows.Forms.Label()
        Me.TxtReferencia = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ToolHead
        '
        Me.ToolHead.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1})
        Me.ToolHead.Name = "ToolHead"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "&Teclado"
        '
        'LblTituloTotal
        '
        Me.LblTituloTotal.Name = "LblTituloTotal"
        Me.LblTituloTotal.Text = "Total Monto"
        Me.LblTituloTotal.Location = New System.Drawing.Point(12, 30)
        Me.LblTituloTotal.Size = New System.Drawing.Size(300, 18)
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
        'LblTasa
        '
        Me.LblTasa.Name = "LblTasa"
        Me.LblTasa.Text = ""
        Me.LblTasa.Location = New System.Drawing.Point(12, 116)
        Me.LblTasa.Size = New System.Drawing.Size(340, 18)
        '
        'LblMontoBase
        '
        Me.LblMontoBase.Name = "LblMontoBase"
        Me.LblMontoBase.Text = ""
        Me.LblMontoBase.Location = New System.Drawing.Point(12, 140)
        Me.LblMontoBase.Size = New System.Drawing.Size(340, 18)
        '
        'LblTituloRef
        '
        Me.LblTituloRef.Name = "LblTituloRef"
        Me.LblTituloRef.Text = "Referencia"
        Me.LblTituloRef.Location = New System.Drawing.Point(12, 164)
        Me.LblTituloRef.Size = New System.Drawing.Size(300, 18)
        '
        'TxtReferencia
        '
        Me.TxtReferencia.Name = "TxtReferencia"
        Me.TxtReferencia.Text = ""
        Me.TxtReferencia.Location = New System.Drawing.Point(12, 188)
        Me.TxtReferencia.Size = New System.Drawing.Size(340, 23)
        Me.TxtReferencia.MaxLength = 60
        '
        'Button1
        '
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "&Registrar"
        Me.Button1.Location = New System.Drawing.Point(12, 217)
        Me.Button1.Size = New System.Drawing.Size(340, 34)
        '
        'Tpay_CashOtra
        '
        Me.ClientSize = New System.Drawing.Size(380, 267)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TxtReferencia)
        Me.Controls.Add(Me.LblTituloRef)
        Me.Controls.Add(Me.LblMontoBase)
        Me.Controls.Add(Me.LblTasa)
        Me.Controls.Add(Me.TxtMonto)
        Me.Controls.Add(Me.LblMoneda)
        Me.Controls.Add(Me.LblTituloTotal)
        Me.Controls.Add(Me.ToolHead)
        Me.Name = "Tpay_CashOtra"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pago"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ToolHead As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents LblTituloTotal As System.Windows.Forms.Label
    Friend WithEvents LblMoneda As System.Windows.Forms.Label
    Friend WithEvents TxtMonto As System.Windows.Forms.TextBox
    Friend WithEvents LblTasa As System.Windows.Forms.Label
    Friend WithEvents LblMontoBase As System.Windows.Forms.Label
    Friend WithEvents LblTituloRef As System.Windows.Forms.Label
    Friend WithEvents TxtReferencia As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
