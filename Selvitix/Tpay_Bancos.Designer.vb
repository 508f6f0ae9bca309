<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tpay_Bancos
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
        Me.LblTituloRef = New System.Windows.Forms.Label()
        Me.TxtReferencia = New System.Windows.Forms.TextBox()
        Me.LblFecha = New System.Windows.Forms.Label()
        Me.DateFecha = New System.Windows.Forms.DateTimePicker()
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
        'LblTituloRef
        '
        Me.LblTituloRef.Name = "LblTituloRef"
        Me.LblTituloRef.Text = "Referencia"
        Me.LblTituloRef.Location = New System.Drawing.Point(12, 116)
        Me.LblTituloRef.Size = New System.Drawing.Size(300, 18)
        '
        'TxtReferencia
        '
        Me.TxtReferencia.Name = "TxtReferencia"
        Me.TxtReferencia.Text = ""
        Me.TxtReferencia.Location = New System.Drawing.Point(12, 140)
        Me.TxtReferencia.Size = New System.Drawing.Size(340, 23)
        Me.TxtReferencia.MaxLength = 60
        '
        'LblFecha
        '
        Me.LblFecha.Name = "LblFecha"
        Me.LblFecha.Text = "Fecha de la operación"
        Me.LblFecha.Location = New System.Drawing.Point(12, 169)
        Me.LblFecha.Size = New System.Drawing.Size(300, 18)
        '
        'DateFecha
        '
        Me.DateFecha.Name = "DateFecha"
        Me.DateFecha.Location = New System.Drawing.Point(12, 193)
        Me.DateFecha.Size = New System.Drawing.Size(200, 23)
        Me.DateFecha.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Button1
        '
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "&Registrar"
        Me.Button1.Location = New System.Drawing.Point(12, 222)
        Me.Button1.Size = New System.Drawing.Size(340, 34)
        '
        'Tpay_Bancos
        '
        Me.ClientSize = New System.Drawing.Size(380, 280)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DateFecha)
        Me.Controls.Add(Me.LblFecha)
        Me.Controls.Add(Me.TxtReferencia)
        Me.Controls.Add(Me.LblTituloRef)
        Me.Controls.Add(Me.TxtMonto)
        Me.Controls.Add(Me.LblMoneda)
        Me.Controls.Add(Me.LblTituloTotal)
        Me.Controls.Add(Me.ToolHead)
        Me.Name = "Tpay_Bancos"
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
    Friend WithEvents LblTituloRef As System.Windows.Forms.Label
    Friend WithEvents TxtReferencia As System.Windows.Forms.TextBox
    Friend WithEvents LblFecha As System.Windows.Forms.Label
    Friend WithEvents DateFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
