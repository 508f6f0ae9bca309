Partial Public Class PagoCtrl
    Inherits System.Windows.Forms.Form

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Close runs first so FormClosing and FormClosed fire while the form is still whole.
        Me.Close()
        ' Close does not release a form shown with ShowDialog; after Dispose this form cannot be
        ' shown again.
        Me.Dispose()
    End Sub
End Class
