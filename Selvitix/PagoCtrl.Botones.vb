Partial Public Class PagoCtrl
    Inherits System.Windows.Forms.Form

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Close runs first so FormClosing and FormClosed fire while the form is still whole.
        Me.Close()
        ' Close does not release a form shown with ShowDialog; after Dispose this form cannot be
        ' shown again.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Aplicar Pago: los medios deben cubrir el monto final; el pago queda aceptado (HrespA) y la
    ''' ventana se cierra.
    ''' </summary>
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        SumaPagos()
        If CDbl(lblpagado.Text) < CDbl(lblfinal.Text) Or CDbl(lblpagado.Text) = 0 Then
            MsgBox("¡El monto pagado no cubre el total!", MsgBoxStyle.Exclamation, "Aplicar Pago")
            Exit Sub
        End If
        HrespA = True
        Me.Close()
    End Sub
End Class
