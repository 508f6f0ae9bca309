<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TextoGeneral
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
        Me.LblEtiqueta = New System.Windows.Forms.Label()
        Me.TxtTexto = New System.Windows.Forms.TextBox()
        Me.LblAyuda = New System.Windows.Forms.Label()
        Me.btnaceptar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblEtiqueta
        '
        Me.LblEtiqueta.Name = "LblEtiqueta"
        Me.LblEtiqueta.Text = ""
        Me.LblEtiqueta.Location = New System.Drawing.Point(12, 8)
        Me.LblEtiqueta.Size = New System.Drawing.Size(430, 18)
        '
        'TxtTexto
        '
        Me.TxtTexto.Name = "TxtTexto"
        Me.TxtTexto.Text = ""
        Me.TxtTexto.Location = New System.Drawing.Point(12, 32)
        Me.TxtTexto.Size = New System.Drawing.Size(430, 60)
        Me.TxtTexto.Multiline = True
        Me.TxtTexto.MaxLength = 100
        '
        'LblAyuda
        '
        Me.LblAyuda.Name = "LblAyuda"
        Me.LblAyuda.Text = ""
        Me.LblAyuda.Location = New System.Drawing.Point(12, 98)
        Me.LblAyuda.Size = New System.Drawing.Size(430, 18)
        '
        'btnaceptar
        '
        Me.btnaceptar.Name = "btnaceptar"
        Me.btnaceptar.Text = "&Aceptar"
        Me.btnaceptar.Location = New System.Drawing.Point(12, 122)
        Me.btnaceptar.Size = New System.Drawing.Size(430, 34)
        '
        'TextoGeneral
        '
        Me.ClientSize = New System.Drawing.Size(460, 200)
        Me.Controls.Add(Me.btnaceptar)
        Me.Controls.Add(Me.LblAyuda)
        Me.Controls.Add(Me.TxtTexto)
        Me.Controls.Add(Me.LblEtiqueta)
        Me.Name = "TextoGeneral"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mensaje"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents LblEtiqueta As System.Windows.Forms.Label
    Friend WithEvents TxtTexto As System.Windows.Forms.TextBox
    Friend WithEvents LblAyuda As System.Windows.Forms.Label
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
End Class
