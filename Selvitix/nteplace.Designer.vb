<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class nteplace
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
        Me.CmbMoneda = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtDetalles = New System.Windows.Forms.TextBox()
        Me.btnaceptar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Moneda de la Nota de Entrega:"
        Me.Label1.Location = New System.Drawing.Point(12, 8)
        Me.Label1.Size = New System.Drawing.Size(360, 18)
        '
        'CmbMoneda
        '
        Me.CmbMoneda.Name = "CmbMoneda"
        Me.CmbMoneda.Location = New System.Drawing.Point(12, 32)
        Me.CmbMoneda.Size = New System.Drawing.Size(200, 23)
        Me.CmbMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Importante (se imprime en la nota):"
        Me.Label2.Location = New System.Drawing.Point(12, 61)
        Me.Label2.Size = New System.Drawing.Size(360, 18)
        '
        'TxtDetalles
        '
        Me.TxtDetalles.Name = "TxtDetalles"
        Me.TxtDetalles.Text = ""
        Me.TxtDetalles.Location = New System.Drawing.Point(12, 85)
        Me.TxtDetalles.Size = New System.Drawing.Size(360, 23)
        Me.TxtDetalles.MaxLength = 150
        '
        'btnaceptar
        '
        Me.btnaceptar.Name = "btnaceptar"
        Me.btnaceptar.Text = "&Aceptar"
        Me.btnaceptar.Location = New System.Drawing.Point(12, 114)
        Me.btnaceptar.Size = New System.Drawing.Size(360, 34)
        '
        'nteplace
        '
        Me.ClientSize = New System.Drawing.Size(400, 210)
        Me.Controls.Add(Me.btnaceptar)
        Me.Controls.Add(Me.TxtDetalles)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmbMoneda)
        Me.Controls.Add(Me.Label1)
        Me.Name = "nteplace"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nota de Entrega"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbMoneda As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtDetalles As System.Windows.Forms.TextBox
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
End Class
