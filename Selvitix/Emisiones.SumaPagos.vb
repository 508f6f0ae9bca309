Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Totals the payment grid (column 4, in Mone; refunds are listed with a minus and count by
    ''' their size) against the note total: LblPagadoDev and LblFalta feed the checks before a
    ''' note or an annulment is issued, lblpgo names the method the document prints.
    ''' </summary>
    Friend Sub SumaPagos()
        Dim npay As Double = 0
        lblpgo.Text = ""
        For i As Integer = 0 To DbPagos.RowCount - 1
            If IsNumeric(DbPagos(4, i).Value) Then npay += Math.Abs(CDbl(DbPagos(4, i).Value))
            lblpgo.Text = DbPagos(9, i).Value
        Next
        If DbPagos.RowCount > 1 Then lblpgo.Text = Esther.DevCategoriaMedioPagoSTR(11)

        Dim nfalta As Double = 0
        If IsNumeric(LblTotalNota.Text) Then nfalta = CDbl(LblTotalNota.Text) - npay
        If nfalta < 0 Then nfalta = 0
        LblPagadoDev.Text = My_Formati(npay, DecTot, 1)
        LblFalta.Text = My_Formati(nfalta, DecTot, 1)
        LblPagadoE.Text = Mone.ToString & " " & LblPagadoDev.Text
        LblFaltaE.Text = Mone.ToString & " " & LblFalta.Text
        LblPagadoEDIV.Text = ""
        LblFaltaEDIV.Text = ""
        If Monex1.ToString <> "" Then
            LblPagadoEDIV.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(npay, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot)
            LblFaltaEDIV.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(nfalta, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot)
        End If
    End Sub
End Class
