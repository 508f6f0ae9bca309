<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ndebito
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
        Me.lblidcl = New System.Windows.Forms.Label()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtrif = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtConcepto = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtMonto = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbiva = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtAfecta = New System.Windows.Forms.TextBox()
        Me.dateafecta = New System.Windows.Forms.DateTimePicker()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.btnaceptar = New System.Windows.Forms.Button()
        Me.btncancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Cliente:"
        Me.Label1.Location = New System.Drawing.Point(12, 10)
        Me.Label1.Size = New System.Drawing.Size(110, 18)
        '
        'lblidcl
        '
        Me.lblidcl.Name = "lblidcl"
        Me.lblidcl.Text = "0"
        Me.lblidcl.Location = New System.Drawing.Point(125, 10)
        Me.lblidcl.Size = New System.Drawing.Size(80, 18)
        '
        'txtnombre
        '
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.ReadOnly = True
        Me.txtnombre.Location = New System.Drawing.Point(125, 32)
        Me.txtnombre.Size = New System.Drawing.Size(280, 23)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Rif / Cédula:"
        Me.Label2.Location = New System.Drawing.Point(12, 64)
        Me.Label2.Size = New System.Drawing.Size(110, 18)
        '
        'txtrif
        '
        Me.txtrif.Name = "txtrif"
        Me.txtrif.ReadOnly = True
        Me.txtrif.Location = New System.Drawing.Point(125, 62)
        Me.txtrif.Size = New System.Drawing.Size(150, 23)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Concepto:"
        Me.Label3.Location = New System.Drawing.Point(12, 94)
        Me.Label3.Size = New System.Drawing.Size(110, 18)
        '
        'TxtConcepto
        '
        Me.TxtConcepto.Name = "TxtConcepto"
        Me.TxtConcepto.MaxLength = 200
        Me.TxtConcepto.Location = New System.Drawing.Point(125, 92)
        Me.TxtConcepto.Size = New System.Drawing.Size(280, 23)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Monto:"
        Me.Label4.Location = New System.Drawing.Point(12, 124)
        Me.Label4.Size = New System.Drawing.Size(110, 18)
        '
        'TxtMonto
        '
        Me.TxtMonto.Name = "TxtMonto"
        Me.TxtMonto.MaxLength = 15
        Me.TxtMonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtMonto.Location = New System.Drawing.Point(125, 122)
        Me.TxtMonto.Size = New System.Drawing.Size(150, 23)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Text = ""
        Me.Label6.Location = New System.Drawing.Point(280, 124)
        Me.Label6.Size = New System.Drawing.Size(100, 18)
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Impuesto:"
        Me.Label5.Location = New System.Drawing.Point(12, 154)
        Me.Label5.Size = New System.Drawing.Size(110, 18)
        '
        'cmbiva
        '
        Me.cmbiva.Name = "cmbiva"
        Me.cmbiva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbiva.Location = New System.Drawing.Point(125, 152)
        Me.cmbiva.Size = New System.Drawing.Size(150, 23)
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Doc. Afectado:"
        Me.Label7.Location = New System.Drawing.Point(12, 184)
        Me.Label7.Size = New System.Drawing.Size(110, 18)
        '
        'TxtAfecta
        '
        Me.TxtAfecta.Name = "TxtAfecta"
        Me.TxtAfecta.MaxLength = 20
        Me.TxtAfecta.Location = New System.Drawing.Point(125, 182)
        Me.TxtAfecta.Size = New System.Drawing.Size(120, 23)
        '
        'dateafecta
        '
        Me.dateafecta.Name = "dateafecta"
        Me.dateafecta.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dateafecta.Location = New System.Drawing.Point(255, 182)
        Me.dateafecta.Size = New System.Drawing.Size(150, 23)
        '
        'Db1
        '
        Me.Db1.Name = "Db1"
        Me.Db1.Visible = False
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.Location = New System.Drawing.Point(12, 220)
        Me.Db1.Size = New System.Drawing.Size(10, 10)
        '
        'btnaceptar
        '
        Me.btnaceptar.Name = "btnaceptar"
        Me.btnaceptar.Text = "&Procesar"
        Me.btnaceptar.Location = New System.Drawing.Point(142, 250)
        Me.btnaceptar.Size = New System.Drawing.Size(125, 34)
        '
        'btncancelar
        '
        Me.btncancelar.Name = "btncancelar"
        Me.btncancelar.Text = "&Cancelar"
        Me.btncancelar.Location = New System.Drawing.Point(280, 250)
        Me.btncancelar.Size = New System.Drawing.Size(125, 34)
        '
        'Ndebito
        '
        Me.ClientSize = New System.Drawing.Size(420, 300)
        Me.Controls.Add(Me.btncancelar)
        Me.Controls.Add(Me.btnaceptar)
        Me.Controls.Add(Me.Db1)
        Me.Controls.Add(Me.dateafecta)
        Me.Controls.Add(Me.TxtAfecta)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbiva)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtMonto)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtConcepto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtrif)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtnombre)
        Me.Controls.Add(Me.lblidcl)
        Me.Controls.Add(Me.Label1)
        Me.CancelButton = Me.btncancelar
        Me.Name = "Ndebito"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nota de Débito"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblidcl As System.Windows.Forms.Label
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtrif As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtConcepto As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtMonto As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbiva As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtAfecta As System.Windows.Forms.TextBox
    Friend WithEvents dateafecta As System.Windows.Forms.DateTimePicker
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
    Friend WithEvents btncancelar As System.Windows.Forms.Button
End Class
