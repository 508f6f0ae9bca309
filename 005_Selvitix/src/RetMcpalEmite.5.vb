Partial Public Class RetMcpalEmite

    ''' <summary>
    ''' Total a retener = monto base (txtb1) por el porcentaje (txtPorcent) / 100; un campo que no
    ''' es número cuenta como 0. Por ejemplo, base 1000 al 3% retiene 30.
    ''' </summary>
    Private Sub MeSumar()
        Dim montoBase As Double = 0
        Dim porcentaje As Double = 0
        If IsNumeric(txtb1.Text) Then montoBase = CDbl(txtb1.Text)
        If IsNumeric(txtPorcent.Text) Then porcentaje = CDbl(txtPorcent.Text)
        lblTotaRetiene.Text = My_Formati(montoBase * porcentaje / 100, DecTot, 1)
    End Sub

End Class
