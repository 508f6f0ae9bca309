<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErrorProcesos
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
        Me.LblProceso = New System.Windows.Forms.Label()
        Me.btnreintentar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblProceso
        '
        Me.LblProceso.Name = "LblProceso"
        Me.LblProceso.Text = ""
        Me.LblProceso.Location = New System.Drawing.Point(12, 8)
        Me.LblProceso.Size = New System.Drawing.Size(390, 50)
        '
        'btnreintentar
        '
        Me.btnreintentar.Name = "btnreintentar"
        Me.btnreintentar.Text = "&Reintentar"
        Me.btnreintentar.Location = New System.Drawing.Point(12, 64)
        Me.btnreintentar.Size = New System.Drawing.Size(390, 34)
        '
        'ErrorProcesos
        '
        Me.ClientSize = New System.Drawing.Size(420, 130)
        Me.Controls.Add(Me.btnreintentar)
        Me.Controls.Add(Me.LblProceso)
        Me.Name = "ErrorProcesos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Error en el proceso"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents LblProceso As System.Windows.Forms.Label
    Friend WithEvents btnreintentar As System.Windows.Forms.Button
End Class
