<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParkMdlFrm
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtPlaca = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtEntrada = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblSalida = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtTarifa = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CmbTax = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LblHoras = New System.Windows.Forms.Label()
        Me.LblTotal = New System.Windows.Forms.Label()
        Me.BtnCobrar = New System.Windows.Forms.Button()
        Me.BtnSalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(130, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Placa o Ticket:"
        '
        'TxtPlaca
        '
        Me.TxtPlaca.Location = New System.Drawing.Point(150, 12)
        Me.TxtPlaca.Size = New System.Drawing.Size(200, 22)
        Me.TxtPlaca.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPlaca.Name = "TxtPlaca"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 47)
        Me.Label2.Size = New System.Drawing.Size(130, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Hora de entrada:"
        '
        'DtEntrada
        '
        Me.DtEntrada.Location = New System.Drawing.Point(150, 44)
        Me.DtEntrada.Size = New System.Drawing.Size(200, 22)
        Me.DtEntrada.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtEntrada.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.DtEntrada.Name = "DtEntrada"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 79)
        Me.Label3.Size = New System.Drawing.Size(130, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Hora de salida:"
        '
        'LblSalida
        '
        Me.LblSalida.Location = New System.Drawing.Point(150, 79)
        Me.LblSalida.Size = New System.Drawing.Size(200, 20)
        Me.LblSalida.Name = "LblSalida"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 111)
        Me.Label4.Size = New System.Drawing.Size(130, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Tarifa por hora:"
        '
        'TxtTarifa
        '
        Me.TxtTarifa.Location = New System.Drawing.Point(150, 108)
        Me.TxtTarifa.Size = New System.Drawing.Size(120, 22)
        Me.TxtTarifa.Name = "TxtTarifa"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 143)
        Me.Label5.Size = New System.Drawing.Size(130, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Impuesto:"
        '
        'CmbTax
        '
        Me.CmbTax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTax.Location = New System.Drawing.Point(150, 140)
        Me.CmbTax.Size = New System.Drawing.Size(120, 22)
        Me.CmbTax.Name = "CmbTax"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 175)
        Me.Label6.Size = New System.Drawing.Size(130, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Horas a cobrar:"
        '
        'LblHoras
        '
        Me.LblHoras.Location = New System.Drawing.Point(150, 175)
        Me.LblHoras.Size = New System.Drawing.Size(120, 20)
        Me.LblHoras.Name = "LblHoras"
        '
        'LblTotal
        '
        Me.LblTotal.Location = New System.Drawing.Point(12, 205)
        Me.LblTotal.Size = New System.Drawing.Size(338, 30)
        Me.LblTotal.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold)
        Me.LblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblTotal.Name = "LblTotal"
        '
        'BtnCobrar
        '
        Me.BtnCobrar.Location = New System.Drawing.Point(12, 248)
        Me.BtnCobrar.Size = New System.Drawing.Size(160, 30)
        Me.BtnCobrar.Name = "BtnCobrar"
        Me.BtnCobrar.Text = "Cobrar"
        '
        'BtnSalir
        '
        Me.BtnSalir.Location = New System.Drawing.Point(230, 248)
        Me.BtnSalir.Size = New System.Drawing.Size(120, 30)
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.Text = "Salir"
        '
        'ParkMdlFrm
        '
        Me.ClientSize = New System.Drawing.Size(364, 292)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtPlaca)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DtEntrada)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblSalida)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtTarifa)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CmbTax)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LblHoras)
        Me.Controls.Add(Me.LblTotal)
        Me.Controls.Add(Me.BtnCobrar)
        Me.Controls.Add(Me.BtnSalir)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "ParkMdlFrm"
        Me.Text = "Cobro de Estacionamiento"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtPlaca As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DtEntrada As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblSalida As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtTarifa As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CmbTax As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LblHoras As System.Windows.Forms.Label
    Friend WithEvents LblTotal As System.Windows.Forms.Label
    Friend WithEvents BtnCobrar As System.Windows.Forms.Button
    Friend WithEvents BtnSalir As System.Windows.Forms.Button
End Class
