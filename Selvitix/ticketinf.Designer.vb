<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ticketinf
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
        Me.lblmensaje = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblmensaje
        '
        Me.lblmensaje.Name = "lblmensaje"
        Me.lblmensaje.Text = "¡Buscando Ticket en Datos!"
        Me.lblmensaje.Location = New System.Drawing.Point(12, 8)
        Me.lblmensaje.Size = New System.Drawing.Size(430, 40)
        Me.lblmensaje.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblmensaje.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ticketinf
        '
        Me.ClientSize = New System.Drawing.Size(460, 90)
        Me.Controls.Add(Me.lblmensaje)
        Me.Name = "ticketinf"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ticket"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblmensaje As System.Windows.Forms.Label
End Class
