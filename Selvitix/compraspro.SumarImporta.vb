' Recalculates a purchase form's totals from its text boxes and labels. sumarImporta computes an
' import value, converts it with the rate in lbltcambio unless the currency matches Mone, and
' applies a tax rate picked from a combo box. It then writes base, tax, subtotal and cost figures,
' and finally calls SumarValorLocal. sumarexis adds stock across eleven boxes and multiplies the
' sum by a factor. Both routines overwrite non-numeric inputs with defaults, so every call changes
' the visible text. Later steps parse values that earlier steps write, so the order of the steps
' matters.
Partial Public Class compraspro
    Inherits System.Windows.Forms.Form

#Region "IMPORTACION"
    Sub sumarImporta()
        If Not IsNumeric(txtfobi.Text) Then txtfobi.Text = 0
        If Not IsNumeric(txtfletei.Text) Then txtfletei.Text = 0
        If Not IsNumeric(txtseguroi.Text) Then txtseguroi.Text = 0
        If Not IsNumeric(txtajusti.Text) Then txtajusti.Text = 0
        If Not IsNumeric(txtotri.Text) Then txtotri.Text = 0
        ' The routine exits after the first five boxes are zeroed but before any total is written,
        ' so old totals stay on screen when LoDevAmbitoINT returns 0.
        If LoDevAmbitoINT(cmbambito.Text) = 0 Then Exit Sub

        ' For example, 100 + 10 + 5 + 0 + 0 gives 115 before formatting.
        Dim TotcifI As Double = My_Formati(CDbl(txtfobi.Text) + CDbl(txtfletei.Text) + CDbl(txtseguroi.Text) + CDbl(txtajusti.Text) + CDbl(txtotri.Text), DecTot, 0)
        If Not IsNumeric(lbltcambio.Text) Then lbltcambio.Text = 0
        Dim cambio As Double = CDbl(lbltcambio.Text)

        ' When the combo text equals Mone the total is kept as is; otherwise it is multiplied by
        ' the rate, so 115 at a rate of 2 gives 230.
        If cmbtipomenda.Text = Mone.ToString Then
            txtvcifi.Text = My_Formati(TotcifI, DecTot, 1)
        Else
            txtvcifi.Text = My_Formati(TotcifI * cambio, DecTot, 1)
        End If

        If Not IsNumeric(txtderi.Text) Then txtderi.Text = 0
        If Not IsNumeric(txtnaci.Text) Then txtnaci.Text = 0
        If Not IsNumeric(txtajus2i.Text) Then txtajus2i.Text = 0
        If Not IsNumeric(txtivadeimp.Text) Then txtivadeimp.Text = 0


        Dim coef As Double
        ' The rate is chosen by matching the combo text against tax names 1 to 3; any other text
        ' gives a rate of 0 and the exempt caption.
        If cmbivaImporta1.Text = DevTaxNameSTR(1) Then
            coef = Iva1
        ElseIf cmbivaImporta1.Text = DevTaxNameSTR(2) Then
            coef = Iva2
        ElseIf cmbivaImporta1.Text = DevTaxNameSTR(3) Then
            coef = Iva3
        Else
            coef = 0
            Label102.Text = "EXENTO DE " & IVApais.ToString
        End If

        ' The rate caption is written only when one of the listed tax options is chosen.
        If cmbivaImporta1.Text = DevTaxNameSTR(1) OrElse cmbivaImporta1.Text = DevTaxNameSTR(2) OrElse cmbivaImporta1.Text = DevTaxNameSTR(3) Then
            Label102.Text = IVApais.ToString & " a " & My_Formati(coef, DecTot, 0)
        End If

        lblbaseimporta.Tag = My_Formati(CDbl(txtvcifi.Text) + CDbl(txtderi.Text) + CDbl(txtnaci.Text) + CDbl(txtajus2i.Text), DecTot, 1)
        ' Tax is base times rate over 100, so a base of 250 at a rate of 12 gives 30.
        txtivadeimp.Text = My_Formati((CDbl(lblbaseimporta.Tag) * CDbl(Format(coef, "00.00"))) / 100, DecTot, 1)
        lblbaseimporta.Text = "Total Base Imponible " & Mone.ToString & " " & lblbaseimporta.Tag
        lblivaimporta.Text = My_Formati(coef, DecTot, 0)
        lbltotalgravemnes.Tag = My_Formati(CDbl(txtderi.Text) + CDbl(txtnaci.Text) + CDbl(txtajus2i.Text) + CDbl(txtivadeimp.Text), DecTot, 1)
        lbltotalgravemnes.Text = "Total Gravamenes " & Mone.ToString & " " & lbltotalgravemnes.Tag

        If Not IsNumeric(TextBox4.Text) Then TextBox4.Text = 0
        ' The same rate is applied to the separate amount in TextBox4.
        TextBox5.Text = My_Formati((CDbl(TextBox4.Text) * CDbl(Format(coef, "00.00"))) / 100, DecTot, 1)
        lblutotal.Text = My_Formati(CDbl(TextBox4.Text) + CDbl(TextBox5.Text), DecTot, 1)
        If Not IsNumeric(txtotr1.Text) Then txtotr1.Text = 0
        If Not IsNumeric(txtotr2.Text) Then txtotr2.Text = 0
        lblanother.Text = My_Formati(CDbl(txtotr1.Text) + CDbl(txtotr2.Text), DecTot, 1)
        lblgt1.Text = My_Formati(CDbl(lblbaseimporta.Tag) + CDbl(txtivadeimp.Text), DecTot, 1)
        Label81.Text = My_Formati(CDbl(lblutotal.Text) + CDbl(lbltotalgravemnes.Tag), DecTot, 1)
        Label120.Text = My_Formati(CDbl(lblanother.Text), DecTot, 1)
        ' The grand total is base plus tax, plus the TextBox4 subtotal with its tax, plus the two
        ' extra charges.
        Label118.Text = My_Formati(CDbl(lblgt1.Text) + CDbl(lblutotal.Text) + CDbl(lblanother.Text), DecTot, 1)


        txtprobase.Text = My_Formati(CDbl(txtvcifi.Text), DecTot, 1)
        lblTcostosdirectos.Text = My_Formati(0, DecTot, 1)
        lblTcostosindirectos.Text = My_Formati(CDbl(Label120.Text), DecTot, 1)
        ' The import cost leaves out both taxes by subtracting txtivadeimp and TextBox5.
        lbltTcostoimport.Text = My_Formati(CDbl(Label81.Text) + CDbl(Label120.Text) - (CDbl(txtivadeimp.Text) + CDbl(TextBox5.Text)), DecTot, 1)
        ' This call comes last so it reads the fields refreshed above.
        SumarValorLocal()
    End Sub

    Sub sumarexis()
        If Not IsNumeric(txtexistencia.Text) Then txtexistencia.Text = 0
        If Not IsNumeric(txtdeposito1.Text) Then txtdeposito1.Text = 0
        If Not IsNumeric(txtdeposito2.Text) Then txtdeposito2.Text = 0
        If Not IsNumeric(txtdeposito3.Text) Then txtdeposito3.Text = 0
        If Not IsNumeric(txtdeposito4.Text) Then txtdeposito4.Text = 0
        If Not IsNumeric(txtdeposito5.Text) Then txtdeposito5.Text = 0
        If Not IsNumeric(txtdeposito6.Text) Then txtdeposito6.Text = 0
        If Not IsNumeric(txtdeposito7.Text) Then txtdeposito7.Text = 0
        If Not IsNumeric(txtdeposito8.Text) Then txtdeposito8.Text = 0
        If Not IsNumeric(txtdeposito9.Text) Then txtdeposito9.Text = 0
        If Not IsNumeric(txtdeposito10.Text) Then txtdeposito10.Text = 0
        ' A non-numeric factor defaults to 1, not 0, so the product falls back to the plain stock
        ' total.
        If Not IsNumeric(lblderiva.Text) Then lblderiva.Text = 1
        lbltotexis.Text = CDbl(txtexistencia.Text) + CDbl(txtdeposito1.Text) + CDbl(txtdeposito2.Text) + CDbl(txtdeposito3.Text) + CDbl(txtdeposito4.Text) + CDbl(txtdeposito5.Text) + CDbl(txtdeposito6.Text) + CDbl(txtdeposito7.Text) + CDbl(txtdeposito8.Text) + CDbl(txtdeposito9.Text) + CDbl(txtdeposito10.Text)
        ' For example, a total of 40 units with a factor of 2.5 gives 100.
        lblalinvent.Text = CDbl(lbltotexis.Text) * CDbl(lblderiva.Text)
    End Sub
#End Region
End Class
