<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComprasAnalist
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
        Me.Lblnameprovee = New System.Windows.Forms.Label()
        Me.LblIdProveedor = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Lblfrecdesp = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblFrecVisit = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NuDias = New System.Windows.Forms.NumericUpDown()
        Me.BtnCalcular = New System.Windows.Forms.Button()
        Me.BtnExportar = New System.Windows.Forms.Button()
        Me.LblAccion = New System.Windows.Forms.Label()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Proveedor:"
        '
        'Lblnameprovee
        '
        Me.Lblnameprovee.Location = New System.Drawing.Point(95, 12)
        Me.Lblnameprovee.Size = New System.Drawing.Size(330, 20)
        Me.Lblnameprovee.Name = "Lblnameprovee"
        Me.Lblnameprovee.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'LblIdProveedor
        '
        Me.LblIdProveedor.Location = New System.Drawing.Point(430, 12)
        Me.LblIdProveedor.Size = New System.Drawing.Size(60, 20)
        Me.LblIdProveedor.Name = "LblIdProveedor"
        Me.LblIdProveedor.Text = "0"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 40)
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Despacho cada:"
        '
        'Lblfrecdesp
        '
        Me.Lblfrecdesp.Location = New System.Drawing.Point(125, 40)
        Me.Lblfrecdesp.Size = New System.Drawing.Size(70, 20)
        Me.Lblfrecdesp.Name = "Lblfrecdesp"
        Me.Lblfrecdesp.Tag = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(200, 40)
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Visitas cada:"
        '
        'LblFrecVisit
        '
        Me.LblFrecVisit.Location = New System.Drawing.Point(290, 40)
        Me.LblFrecVisit.Size = New System.Drawing.Size(70, 20)
        Me.LblFrecVisit.Name = "LblFrecVisit"
        Me.LblFrecVisit.Tag = 7
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(370, 40)
        Me.Label4.Size = New System.Drawing.Size(130, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Días de ventas:"
        '
        'NuDias
        '
        Me.NuDias.Location = New System.Drawing.Point(500, 38)
        Me.NuDias.Size = New System.Drawing.Size(60, 23)
        Me.NuDias.Name = "NuDias"
        Me.NuDias.Minimum = 1
        Me.NuDias.Maximum = 365
        Me.NuDias.Value = 30
        '
        'BtnCalcular
        '
        Me.BtnCalcular.Location = New System.Drawing.Point(570, 36)
        Me.BtnCalcular.Size = New System.Drawing.Size(90, 26)
        Me.BtnCalcular.Name = "BtnCalcular"
        Me.BtnCalcular.Text = "Calcular"
        '
        'BtnExportar
        '
        Me.BtnExportar.Location = New System.Drawing.Point(665, 36)
        Me.BtnExportar.Size = New System.Drawing.Size(90, 26)
        Me.BtnExportar.Name = "BtnExportar"
        Me.BtnExportar.Text = "Exportar"
        '
        'LblAccion
        '
        Me.LblAccion.Location = New System.Drawing.Point(760, 40)
        Me.LblAccion.Size = New System.Drawing.Size(40, 20)
        Me.LblAccion.Name = "LblAccion"
        Me.LblAccion.Text = "0"
        Me.LblAccion.Visible = False
        '
        'Db1
        '
        Me.Db1.Location = New System.Drawing.Point(12, 70)
        Me.Db1.Size = New System.Drawing.Size(836, 440)
        Me.Db1.Name = "Db1"
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.ReadOnly = True
        Me.Db1.Anchor = CType(15, System.Windows.Forms.AnchorStyles)
        '
        'SaveFileDialog1
        '
        '
        'ComprasAnalist
        '
        Me.ClientSize = New System.Drawing.Size(860, 520)
        Me.Controls.Add(Me.Db1)
        Me.Controls.Add(Me.LblAccion)
        Me.Controls.Add(Me.BtnExportar)
        Me.Controls.Add(Me.BtnCalcular)
        Me.Controls.Add(Me.NuDias)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblFrecVisit)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Lblfrecdesp)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LblIdProveedor)
        Me.Controls.Add(Me.Lblnameprovee)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ComprasAnalist"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Recomendaciones en Compras"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Lblnameprovee As System.Windows.Forms.Label
    Friend WithEvents LblIdProveedor As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Lblfrecdesp As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblFrecVisit As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NuDias As System.Windows.Forms.NumericUpDown
    Friend WithEvents BtnCalcular As System.Windows.Forms.Button
    Friend WithEvents BtnExportar As System.Windows.Forms.Button
    Friend WithEvents LblAccion As System.Windows.Forms.Label
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
