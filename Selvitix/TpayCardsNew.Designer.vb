<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TpayCardsNew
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
        Me.btnpagar = New System.Windows.Forms.ToolStripButton()
        Me.btnconsulta = New System.Windows.Forms.ToolStripButton()
        Me.btnpin = New System.Windows.Forms.ToolStripButton()
        Me.btnexit = New System.Windows.Forms.ToolStripButton()
        Me.LblMonto = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtCedula = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtTarjeta = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtVence = New System.Windows.Forms.TextBox()
        Me.CmbTipo = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'ToolHead
        '
        Me.ToolHead.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnpagar, Me.btnconsulta, Me.btnpin, Me.btnexit})
        Me.ToolHead.Name = "ToolHead"
        '
        'btnpagar
        '
        Me.btnpagar.Name = "btnpagar"
        Me.btnpagar.Text = "&Pagar"
        '
        'btnconsulta
        '
        Me.btnconsulta.Name = "btnconsulta"
        Me.btnconsulta.Text = "&Consultar"
        '
        'btnpin
        '
        Me.btnpin.Name = "btnpin"
        Me.btnpin.Text = "Cambiar PI&N"
        '
        'btnexit
        '
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Text = "&Salir"
        '
        'LblMonto
        '
        Me.LblMonto.Name = "LblMonto"
        Me.LblMonto.Text = ""
        Me.LblMonto.Location = New System.Drawing.Point(12, 30)
        Me.LblMonto.Size = New System.Drawing.Size(340, 24)
        Me.LblMonto.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Cédula del titular:"
        Me.Label1.Location = New System.Drawing.Point(12, 60)
        Me.Label1.Size = New System.Drawing.Size(300, 18)
        '
        'TxtCedula
        '
        Me.TxtCedula.Name = "TxtCedula"
        Me.TxtCedula.Text = ""
        Me.TxtCedula.Location = New System.Drawing.Point(12, 84)
        Me.TxtCedula.Size = New System.Drawing.Size(200, 23)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Número de tarjeta:"
        Me.Label2.Location = New System.Drawing.Point(12, 113)
        Me.Label2.Size = New System.Drawing.Size(300, 18)
        '
        'TxtTarjeta
        '
        Me.TxtTarjeta.Name = "TxtTarjeta"
        Me.TxtTarjeta.Text = ""
        Me.TxtTarjeta.Location = New System.Drawing.Point(12, 137)
        Me.TxtTarjeta.Size = New System.Drawing.Size(340, 23)
        Me.TxtTarjeta.MaxLength = 19
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Vencimiento (MM/AA):"
        Me.Label3.Location = New System.Drawing.Point(12, 166)
        Me.Label3.Size = New System.Drawing.Size(300, 18)
        '
        'TxtVence
        '
        Me.TxtVence.Name = "TxtVence"
        Me.TxtVence.Text = ""
        Me.TxtVence.Location = New System.Drawing.Point(12, 190)
        Me.TxtVence.Size = New System.Drawing.Size(100, 23)
        Me.TxtVence.MaxLength = 5
        '
        'CmbTipo
        '
        Me.CmbTipo.Name = "CmbTipo"
        Me.CmbTipo.Location = New System.Drawing.Point(12, 219)
        Me.CmbTipo.Size = New System.Drawing.Size(200, 23)
        Me.CmbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'TpayCardsNew
        '
        Me.ClientSize = New System.Drawing.Size(380, 300)
        Me.Controls.Add(Me.CmbTipo)
        Me.Controls.Add(Me.TxtVence)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtTarjeta)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtCedula)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblMonto)
        Me.Controls.Add(Me.ToolHead)
        Me.Name = "TpayCardsNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tarjetas Prepago"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ToolHead As System.Windows.Forms.ToolStrip
    Friend WithEvents btnpagar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnconsulta As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnpin As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnexit As System.Windows.Forms.ToolStripButton
    Friend WithEvents LblMonto As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtCedula As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtTarjeta As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtVence As System.Windows.Forms.TextBox
    Friend WithEvents CmbTipo As System.Windows.Forms.ComboBox
End Class
