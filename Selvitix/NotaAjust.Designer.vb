<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NotaAjust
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
        Me.lfact = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblpedido = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtConcepto = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtMonto = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbiva = New System.Windows.Forms.ComboBox()
        Me.btnaceptar = New System.Windows.Forms.Button()
        Me.btncancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Documento:"
        Me.Label1.Location = New System.Drawing.Point(12, 10)
        Me.Label1.Size = New System.Drawing.Size(110, 18)
        '
        'lfact
        '
        Me.lfact.Name = "lfact"
        Me.lfact.Text = ""
        Me.lfact.Location = New System.Drawing.Point(125, 10)
        Me.lfact.Size = New System.Drawing.Size(120, 18)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Pedido:"
        Me.Label2.Location = New System.Drawing.Point(250, 10)
        Me.Label2.Size = New System.Drawing.Size(60, 18)
        '
        'lblpedido
        '
        Me.lblpedido.Name = "lblpedido"
        Me.lblpedido.Text = ""
        Me.lblpedido.Location = New System.Drawing.Point(310, 10)
        Me.lblpedido.Size = New System.Drawing.Size(80, 18)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Total Venta:"
        Me.Label3.Location = New System.Drawing.Point(12, 34)
        Me.Label3.Size = New System.Drawing.Size(110, 18)
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "0"
        Me.Label5.Location = New System.Drawing.Point(125, 34)
        Me.Label5.Size = New System.Drawing.Size(120, 18)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Total Acreditado:"
        Me.Label4.Location = New System.Drawing.Point(12, 58)
        Me.Label4.Size = New System.Drawing.Size(110, 18)
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "0"
        Me.Label8.Location = New System.Drawing.Point(125, 58)
        Me.Label8.Size = New System.Drawing.Size(120, 18)
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Concepto:"
        Me.Label7.Location = New System.Drawing.Point(12, 86)
        Me.Label7.Size = New System.Drawing.Size(110, 18)
        '
        'TxtConcepto
        '
        Me.TxtConcepto.Name = "TxtConcepto"
        Me.TxtConcepto.MaxLength = 200
        Me.TxtConcepto.Location = New System.Drawing.Point(125, 84)
        Me.TxtConcepto.Size = New System.Drawing.Size(263, 23)
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Monto:"
        Me.Label9.Location = New System.Drawing.Point(12, 116)
        Me.Label9.Size = New System.Drawing.Size(110, 18)
        '
        'TxtMonto
        '
        Me.TxtMonto.Name = "TxtMonto"
        Me.TxtMonto.MaxLength = 15
        Me.TxtMonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtMonto.Location = New System.Drawing.Point(125, 114)
        Me.TxtMonto.Size = New System.Drawing.Size(150, 23)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Text = ""
        Me.Label6.Location = New System.Drawing.Point(280, 116)
        Me.Label6.Size = New System.Drawing.Size(100, 18)
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Impuesto:"
        Me.Label10.Location = New System.Drawing.Point(12, 146)
        Me.Label10.Size = New System.Drawing.Size(110, 18)
        '
        'cmbiva
        '
        Me.cmbiva.Name = "cmbiva"
        Me.cmbiva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbiva.Location = New System.Drawing.Point(125, 144)
        Me.cmbiva.Size = New System.Drawing.Size(150, 23)
        '
        'btnaceptar
        '
        Me.btnaceptar.Name = "btnaceptar"
        Me.btnaceptar.Text = "&Aceptar"
        Me.btnaceptar.Location = New System.Drawing.Point(125, 186)
        Me.btnaceptar.Size = New System.Drawing.Size(125, 34)
        '
        'btncancelar
        '
        Me.btncancelar.Name = "btncancelar"
        Me.btncancelar.Text = "&Cancelar"
        Me.btncancelar.Location = New System.Drawing.Point(263, 186)
        Me.btncancelar.Size = New System.Drawing.Size(125, 34)
        '
        'NotaAjust
        '
        Me.ClientSize = New System.Drawing.Size(400, 250)
        Me.Controls.Add(Me.btncancelar)
        Me.Controls.Add(Me.btnaceptar)
        Me.Controls.Add(Me.cmbiva)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtMonto)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtConcepto)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblpedido)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lfact)
        Me.Controls.Add(Me.Label1)
        Me.AcceptButton = Me.btnaceptar
        Me.CancelButton = Me.btncancelar
        Me.Name = "NotaAjust"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nota de Crédito de Ajuste"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lfact As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblpedido As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtConcepto As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtMonto As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbiva As System.Windows.Forms.ComboBox
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
    Friend WithEvents btncancelar As System.Windows.Forms.Button
End Class
