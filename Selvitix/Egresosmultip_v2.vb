' Totals the rows of the db1 grid into the saldoschange and DetalleSaldos arrays by payment medium
' and by the Mone, Monex1 or Monex2 value. It also opens the dialog for a chosen payment code,
' then recalculates through SumaPagos. Finally, it checks whether a new amount would go over the
' balance shown in lblsaldoMain. ObtenerValoresRellenos and IsInsuficienteSaldo both read db1 rows
' by matching column 1 against a label built from Esther.DevMedioPagoSTR and one of those values.
' ObtenerValoresRellenos rebuilds both form-level arrays from scratch on every call.
Partial Public Class Egresosmultip
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
#End Region

#Region "Funciones Globales del Formulario - Publicas"
    Public Sub ObtenerValoresRellenos()
        Dim i As Integer
        Dim p As Integer
        ' Both arrays are reset first so the totals reflect only the current grid rows; without
        ' this, each call would add on top of the earlier totals.
        p = UBound(saldoschange)

        For i = 0 To p
            saldoschange(i) = 0
        Next

        p = UBound(DetalleSaldos)
        For i = 0 To p
            DetalleSaldos(i) = ""
        Next

        i = 0
        ' Each row is tested in ElseIf order and only the first matching label counts. A label is
        ' the DevMedioPagoSTR text, a space, then Mone, Monex1 or Monex2. Rows whose label matches
        ' none of these are skipped.
        For i = 0 To Me.db1.Rows.Count - 1
            If (db1.Item(1, i).Value = Esther.DevMedioPagoSTR(1) & " " & Mone.ToString) Then
                ' Medium 1 rows sum column 4. The Monex1 and Monex2 variants also feed a shared
                ' column 5 total in slot 15 and append column 8 to DetalleSaldos(3).
                saldoschange(0) += CDbl(db1.Item(4, i).Value)
            ElseIf (db1.Item(1, i).Value = Esther.DevMedioPagoSTR(1) & " " & Monex1.ToString) Then
                saldoschange(1) += CDbl(db1.Item(4, i).Value)
                DetalleSaldos(3) &= db1.Item(8, i).Value
                saldoschange(15) += CDbl(db1.Item(5, i).Value)
            ElseIf (db1.Item(1, i).Value = Esther.DevMedioPagoSTR(1) & " " & Monex2.ToString) Then
                saldoschange(2) += CDbl(db1.Item(4, i).Value)
                DetalleSaldos(3) &= db1.Item(8, i).Value
                saldoschange(15) += CDbl(db1.Item(5, i).Value)
            ElseIf (db1.Item(1, i).Value = Esther.DevMedioPagoSTR(6) & " " & Mone.ToString) Then
                saldoschange(3) += CDbl(db1.Item(4, i).Value)
                DetalleSaldos(4) &= db1.Item(8, i).Value
            ElseIf (db1.Item(1, i).Value = Esther.DevMedioPagoSTR(2) & " " & Mone.ToString) Then
                ' For media 2, 3, 4 and 9, the Mone, Monex1 and Monex2 variants read columns 9, 10
                ' and 11 respectively. For example, a row labelled with medium 2 and Monex1 adds
                ' column 10 to slot 5 and column 5 to slot 16, and appends column 8 to
                ' DetalleSaldos(0).
                saldoschange(4) += CDbl(db1.Item(9, i).Value)
                DetalleSaldos(0) &= db1.Item(8, i).Value
            ElseIf (db1.Item(1, i).Value = Esther.DevMedioPagoSTR(2) & " " & Monex1.ToString) Then
                saldoschange(5) += CDbl(db1.Item(10, i).Value)
                DetalleSaldos(0) &= db1.Item(8, i).Value
                saldoschange(16) += CDbl(db1.Item(5, i).Value)
            ElseIf (db1.Item(1, i).Value = Esther.DevMedioPagoSTR(2) & " " & Monex2.ToString) Then
                saldoschange(6) += CDbl(db1.Item(11, i).Value)
                DetalleSaldos(0) &= db1.Item(8, i).Value
                saldoschange(16) += CDbl(db1.Item(5, i).Value)
            ElseIf (db1.Item(1, i).Value = Esther.DevMedioPagoSTR(3) & " " & Mone.ToString) Then
                saldoschange(7) += CDbl(db1.Item(9, i).Value)
                DetalleSaldos(1) &= db1.Item(8, i).Value
            ElseIf (db1.Item(1, i).Value = Esther.DevMedioPagoSTR(3) & " " & Monex1.ToString) Then
                saldoschange(8) += CDbl(db1.Item(10, i).Value)
                DetalleSaldos(1) &= db1.Item(8, i).Value
                saldoschange(17) += CDbl(db1.Item(5, i).Value)
            ElseIf (db1.Item(1, i).Value = Esther.DevMedioPagoSTR(3) & " " & Monex2.ToString) Then
                saldoschange(9) += CDbl(db1.Item(11, i).Value)
                DetalleSaldos(1) &= db1.Item(8, i).Value
                saldoschange(17) += CDbl(db1.Item(5, i).Value)
            ElseIf (db1.Item(1, i).Value = Esther.DevMedioPagoSTR(4) & " " & Mone.ToString) Then
                saldoschange(10) += CDbl(db1.Item(9, i).Value)
                DetalleSaldos(2) &= db1.Item(8, i).Value
            ElseIf (db1.Item(1, i).Value = Esther.DevMedioPagoSTR(4) & " " & Monex1.ToString) Then
                saldoschange(11) += CDbl(db1.Item(10, i).Value)
                DetalleSaldos(2) &= db1.Item(8, i).Value
                saldoschange(18) += CDbl(db1.Item(5, i).Value)
            ElseIf (db1.Item(1, i).Value = Esther.DevMedioPagoSTR(4) & " " & Monex2.ToString) Then
                saldoschange(12) += CDbl(db1.Item(11, i).Value)
                DetalleSaldos(2) &= db1.Item(8, i).Value
                saldoschange(18) += CDbl(db1.Item(5, i).Value)
            ElseIf (db1.Item(1, i).Value = Esther.DevMedioPagoSTR(9) & " " & Mone.ToString) Then
                ' Medium 9 uses slots 22 to 24, with its column 5 total in slot 25 and its text in
                ' DetalleSaldos(5).
                saldoschange(22) += CDbl(db1.Item(9, i).Value)
                DetalleSaldos(5) &= db1.Item(8, i).Value
            ElseIf (db1.Item(1, i).Value = Esther.DevMedioPagoSTR(9) & " " & Monex1.ToString) Then
                saldoschange(23) += CDbl(db1.Item(10, i).Value)
                DetalleSaldos(5) &= db1.Item(8, i).Value
                saldoschange(25) += CDbl(db1.Item(5, i).Value)
            ElseIf (db1.Item(1, i).Value = Esther.DevMedioPagoSTR(9) & " " & Monex2.ToString) Then
                saldoschange(24) += CDbl(db1.Item(11, i).Value)
                DetalleSaldos(5) &= db1.Item(8, i).Value
                saldoschange(25) += CDbl(db1.Item(5, i).Value)
            ElseIf (db1.Item(1, i).Value = "Retenciones de " & IVApais.ToString & " " & Mone.ToString) Then
                ' Both withholding labels, the IVApais one and the ISLR one, add their column 4
                ' amount into the same slot 13.
                saldoschange(13) += CDbl(db1.Item(4, i).Value)
            ElseIf (db1.Item(1, i).Value = "Retenciones de ISLR " & Mone.ToString) Then
                saldoschange(13) += CDbl(db1.Item(4, i).Value)
            ElseIf (db1.Item(1, i).Value = Esther.DevMedioPagoSTR(7) & " " & Mone.ToString) Then
                ' Medium 7 stores its Mone, Monex1 and Monex2 column 4 sums in slots 14, 20 and
                ' 21, while all three share slot 19 for column 5.
                saldoschange(14) += CDbl(db1.Item(4, i).Value)
                saldoschange(19) += CDbl(db1.Item(5, i).Value)
            ElseIf (db1.Item(1, i).Value = Esther.DevMedioPagoSTR(7) & " " & Monex1.ToString) Then
                saldoschange(20) += CDbl(db1.Item(4, i).Value)
                saldoschange(19) += CDbl(db1.Item(5, i).Value)
            ElseIf (db1.Item(1, i).Value = Esther.DevMedioPagoSTR(7) & " " & Monex2.ToString) Then
                saldoschange(21) += CDbl(db1.Item(4, i).Value)
                saldoschange(19) += CDbl(db1.Item(5, i).Value)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Loads the dialog that matches code ilo with this form's label texts and shows it. Codes 5
    ''' and 11, or any other unlisted code, open nothing but still reach SumaPagos.
    ''' </summary>
    Private Sub InformarPago(ByVal ilo As Short)
        If ilo = 0 Then
            ' Code 0 passes lblfalta.Text where codes 6, 12 and 13 pass lblfinal.Text; those three
            ' differ only in the last argument, which is 0, 1 or 2.
            checkpaid.GetInfoPaid(ilo, 2, False, "", lblfalta.Text, Esther.DevMedioPagoSTR(1), 0)
            checkpaid.ShowDialog()
        ElseIf ilo = 1 Then
            ' Codes 1 and 2 open the same dialog and differ only in the final argument.
            tpay_moneydif.SerieAcciLocalDepTrans(3, 0, lblfinal.Text, lblpagado.Text, lbldet_todos.Text, 1)
            tpay_moneydif.ShowDialog()
        ElseIf ilo = 2 Then
            tpay_moneydif.SerieAcciLocalDepTrans(3, 0, lblfinal.Text, lblpagado.Text, lbldet_todos.Text, 2)
            tpay_moneydif.ShowDialog()
        ElseIf ilo = 3 Then
            ' Codes 3 and 4 differ only in the first argument. lblentraosale.Text goes through
            ' Val, so text without a leading number gives 0.
            Tpay_CardsAll.SerieAccionesLocales(0, 3, 0, lblfinal.Text, lblpagado.Text, lbldet_todos.Text, Val(lblentraosale.Text), SienlaceVpos, MaintasaA)
            Tpay_CardsAll.ShowDialog()
        ElseIf ilo = 4 Then
            Tpay_CardsAll.SerieAccionesLocales(1, 3, 0, lblfinal.Text, lblpagado.Text, lbldet_todos.Text, Val(lblentraosale.Text), SienlaceVpos, MaintasaA)
            Tpay_CardsAll.ShowDialog()
        ElseIf ilo = 6 Then
            checkpaid.GetInfoPaid(ilo, 2, False, "", lblfinal.Text, Esther.DevMedioPagoSTR(7), 0)
            checkpaid.ShowDialog()
        ElseIf ilo = 7 Then
            ' lblpgo is set before codes 7, 8 and 9 open their dialogs. Codes 8 and 9 both show
            ' medium 4 and differ only in the second argument.
            lblpgo.Text = Esther.DevMedioPagoSTR(6)
            tpay_cheque.SerieAccionesLocales(3, 0, lblfinal.Text, lblpagado.Text, lbldet_todos.Text)
            tpay_cheque.ShowDialog()
        ElseIf ilo = 8 Then
            lblpgo.Text = Esther.DevMedioPagoSTR(4)
            tpay_others.SerieAcciLocalDepTrans(Name, 0, 0, lblfinal.Text, lblpagado.Text, 0, lbldet_todos.Text, LBLTIPO.Text, SienlaceVpos, MaintasaA)
            tpay_others.ShowDialog()
        ElseIf ilo = 9 Then
            lblpgo.Text = Esther.DevMedioPagoSTR(4)
            tpay_others.SerieAcciLocalDepTrans(Name, 1, 0, lblfinal.Text, lblpagado.Text, 0, lbldet_todos.Text, LBLTIPO.Text, SienlaceVpos, MaintasaA)
            tpay_others.ShowDialog()
        ElseIf ilo = 10 Then
            ' Code 10 passes the value DevMonedaValorcambioDeCobroDBL returns for Monex1 as the
            ' last argument.
            Tpay_pmovil.SerieAccionesLocales(2, 0, lblfinal.Text, lblpagado.Text, lbldet_todos.Text, 0, SienlaceVpos, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
            Tpay_pmovil.ShowDialog()
        ElseIf ilo = 12 Then
            checkpaid.GetInfoPaid(ilo, 2, False, "", lblfinal.Text, Esther.DevMedioPagoSTR(7), 1)
            checkpaid.ShowDialog()
        ElseIf ilo = 13 Then
            checkpaid.GetInfoPaid(ilo, 2, False, "", lblfinal.Text, Esther.DevMedioPagoSTR(7), 2)
            checkpaid.ShowDialog()
        End If

        ' ShowDialog blocks until the dialog is dismissed, so totals are recalculated only after
        ' the user leaves it.
        SumaPagos()
    End Sub

    ''' <summary>
    ''' Returns True when ecod is empty, or when the column 4 total already in db1 for the same code
    ''' and label, plus emonto, exceeds lblsaldoMain. Otherwise it returns False.
    ''' </summary>
    Private Function IsInsuficienteSaldo(ByVal ecod As String, ByVal ecod1 As String, ByVal emonto As Double) As Boolean
        IsInsuficienteSaldo = False
        If ecod = "" Then Return True

        Dim fila As Integer
        Dim sumact As Double = 0.0
        fila = 0
        For fila = 0 To Me.db1.Rows.Count - 1
            ' A row counts only when column 0 equals ecod and column 1 equals ecod1; with no
            ' matching rows, sumact stays 0.
            If db1.Item(0, fila).Value = ecod And db1.Item(1, fila).Value = ecod1 Then
                sumact += CDbl(db1.Item(4, fila).Value)
            End If
        Next

        ' The origins "No Determinado" and "Retenciones" skip the balance check, leaving the
        ' result False.
        Dim stika As Short = 0
        If Me.cmborigenaldo.Text = "No Determinado" Then stika += 1
        If Me.cmborigenaldo.Text = "Retenciones" Then stika += 1
        If stika > 0 Then Exit Function

        ' The label text is converted implicitly to a number here. With 300 already recorded and
        ' emonto 250 against a balance of 500, 550 > 500 returns True.
        If sumact + emonto > lblsaldoMain.Text Then
            Return True
        End If

    End Function

#End Region

End Class
