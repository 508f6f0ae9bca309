<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RperoMain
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
        Me.TxtClave = New System.Windows.Forms.TextBox()
        Me.BtnActivar = New System.Windows.Forms.Button()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Size = New System.Drawing.Size(130, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Clave de activación:"
        '
        'TxtClave
        '
        Me.TxtClave.Location = New System.Drawing.Point(145, 12)
        Me.TxtClave.Size = New System.Drawing.Size(260, 22)
        Me.TxtClave.Name = "TxtClave"
        '
        'BtnActivar
        '
        Me.BtnActivar.Location = New System.Drawing.Point(175, 90)
        Me.BtnActivar.Size = New System.Drawing.Size(110, 30)
        Me.BtnActivar.Name = "BtnActivar"
        Me.BtnActivar.Text = "Activar"
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Location = New System.Drawing.Point(295, 90)
        Me.BtnCancelar.Size = New System.Drawing.Size(110, 30)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Text = "Cancelar"
        '
        'RperoMain
        '
        Me.ClientSize = New System.Drawing.Size(420, 140)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtClave)
        Me.Controls.Add(Me.BtnActivar)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Name = "RperoMain"
        Me.Text = "Activar Programa"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtClave As System.Windows.Forms.TextBox
    Friend WithEvents BtnActivar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
End Class
