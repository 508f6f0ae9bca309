<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataTicketServer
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
        Me.Txtserver = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txtdatabase = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtRutPass = New System.Windows.Forms.TextBox()
        Me.BtnAceptar = New System.Windows.Forms.Button()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Servidor:"
        '
        'Txtserver
        '
        Me.Txtserver.Location = New System.Drawing.Point(125, 12)
        Me.Txtserver.Size = New System.Drawing.Size(280, 22)
        Me.Txtserver.Name = "Txtserver"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 44)
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Base de Datos:"
        '
        'Txtdatabase
        '
        Me.Txtdatabase.Location = New System.Drawing.Point(125, 42)
        Me.Txtdatabase.Size = New System.Drawing.Size(280, 22)
        Me.Txtdatabase.Name = "Txtdatabase"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 74)
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Clave o Ruta:"
        '
        'TxtRutPass
        '
        Me.TxtRutPass.Location = New System.Drawing.Point(125, 72)
        Me.TxtRutPass.Size = New System.Drawing.Size(280, 22)
        Me.TxtRutPass.Name = "TxtRutPass"
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Location = New System.Drawing.Point(175, 120)
        Me.BtnAceptar.Size = New System.Drawing.Size(110, 30)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Text = "Aceptar"
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Location = New System.Drawing.Point(295, 120)
        Me.BtnCancelar.Size = New System.Drawing.Size(110, 30)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Text = "Cancelar"
        '
        'DataTicketServer
        '
        Me.ClientSize = New System.Drawing.Size(420, 170)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Txtserver)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Txtdatabase)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtRutPass)
        Me.Controls.Add(Me.BtnAceptar)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Name = "DataTicketServer"
        Me.Text = "Servidor de Tickets"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txtserver As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txtdatabase As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtRutPass As System.Windows.Forms.TextBox
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
End Class
