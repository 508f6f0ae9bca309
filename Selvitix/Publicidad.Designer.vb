<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Publicidad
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtRuta = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtTiempo = New System.Windows.Forms.TextBox()
        Me.BtnGuardar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Size = New System.Drawing.Size(776, 470)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        '
        'LblInfo
        '
        Me.LblInfo.Location = New System.Drawing.Point(12, 490)
        Me.LblInfo.Size = New System.Drawing.Size(776, 20)
        Me.LblInfo.Name = "LblInfo"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 522)
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Carpeta:"
        '
        'TxtRuta
        '
        Me.TxtRuta.Location = New System.Drawing.Point(75, 520)
        Me.TxtRuta.Size = New System.Drawing.Size(400, 22)
        Me.TxtRuta.Name = "TxtRuta"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(490, 522)
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Segundos x 2:"
        '
        'TxtTiempo
        '
        Me.TxtTiempo.Location = New System.Drawing.Point(610, 520)
        Me.TxtTiempo.Size = New System.Drawing.Size(50, 22)
        Me.TxtTiempo.Name = "TxtTiempo"
        '
        'BtnGuardar
        '
        Me.BtnGuardar.Location = New System.Drawing.Point(670, 516)
        Me.BtnGuardar.Size = New System.Drawing.Size(118, 28)
        Me.BtnGuardar.Name = "BtnGuardar"
        Me.BtnGuardar.Text = "Guardar"
        '
        'Publicidad
        '
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LblInfo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtRuta)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtTiempo)
        Me.Controls.Add(Me.BtnGuardar)
        Me.KeyPreview = True
        Me.Name = "Publicidad"
        Me.Text = "Publicidad por Pantalla"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtRuta As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtTiempo As System.Windows.Forms.TextBox
    Friend WithEvents BtnGuardar As System.Windows.Forms.Button
End Class
