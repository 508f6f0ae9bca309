''' <summary>
''' A dialog where the user enters amounts to apply from up to three credit balances, each in its
''' own currency, and sends them back to one of three calling forms. GetInfoPaid must run first. It
''' stores the return mode, fills the three available-balance labels and computes the available
''' total and the in-use total. Each keystroke in a focused box recalculates the in-use total
''' through SumaSaldosNow. Button1_Click checks the in-use total against the available total, writes
''' the amounts to PagoCtrl, Egresosmultip or Pagos according to respondoen, and closes the dialog.
''' </summary>
Public Class SaldoaFavAll
    Dim whereim As Short, respondoen As Short
    Dim nmoney As Integer = 0

    ''' <summary>
    ''' The balances must be written to the labels before SumaSaldos and SumaSaldosNow run, because
    ''' both read them back. SumaSaldosNow parses these labels with CDbl without checking them
    ''' first, so they must hold numeric text.
    ''' </summary>
    Friend Sub GetInfoPaid(ilo As Short, inswer As Short, yesu As Boolean, xref As String, cuanto As Double, cuanto1 As Double, cuanto2 As Double, ititul As String)
        respondoen = inswer
        whereim = ilo
        lblafavor.Text = My_Formati(cuanto, DecTot, 1)
        lblafavor1.Text = My_Formati(cuanto1, DecTot, 1)
        lblafavor2.Text = My_Formati(cuanto2, DecTot, 1)
        Me.Text = ititul
        SumaSaldos()
        SumaSaldosNow()
        Label14.Text = "Ingrese los Montos"
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Any box whose text is not numeric, including an empty one, is set to 0 so that the CDbl
        ' calls below can parse it.
        If IsNumeric(txtc1.Text) = False Then
            txtc1.Text = 0
        End If

        If IsNumeric(txtc2.Text) = False Then
            txtc2.Text = 0
        End If

        If IsNumeric(txtc3.Text) = False Then
            txtc3.Text = 0
        End If

        ' Both labels hold text produced by My_Formati and parsed back here. lbltotalsaldos comes
        ' from SumaSaldos and lblutilizado from SumaSaldosNow, and both express the three
        ' currencies as one sum.
        If CDbl(lbltotalsaldos.Text) < CDbl(lblutilizado.Text) Then
            MsgBox("El Monto especificado supera el saldo a Favor actual", MsgBoxStyle.Exclamation, "Saldo a Favor inferior al Monto en " + Mone.ToString)
            Exit Sub
        End If

        ' When respondoen is 1 the amounts go to PagoCtrl, when it is 2 they go to Egresosmultip,
        ' and for any other value they go to Pagos.
        If respondoen = 1 Then
            PagoCtrl.lblafav1.Text = My_Formati(CDbl(txtc1.Text), DecTot, 1)
            PagoCtrl.lblafav2.Text = My_Formati(CDbl(txtc2.Text), DecTot, 1)
            PagoCtrl.lblafav3.Text = My_Formati(CDbl(txtc3.Text), DecTot, 1)
            PagoCtrl.SumaPagos()
        Else
            If respondoen = 2 Then

                ' In mode 2 only the first box is carried over. It is checked against the credit
                ' shown on Egresosmultip itself, not against this dialog's totals.
                If Egresosmultip.lblafavorA.Text < CDbl(txtc1.Text) Then
                    MsgBox("El Monto especificado supera el saldo a Favor actual", MsgBoxStyle.Exclamation, "Saldo a Favor inferior al Monto en " + Mone.ToString)
                    Exit Sub
                End If

                Egresosmultip.lblmontoaplicado.Text = My_Formati(CDbl(txtc1.Text), DecTot, 1)
                Egresosmultip.lblmontoaplicado.Tag = ""
            Else
                Pagos.lblafav1.Text = My_Formati(CDbl(txtc1.Text), DecTot, 1)
                Pagos.lblafav2.Text = My_Formati(CDbl(txtc2.Text), DecTot, 1)
                Pagos.lblafav3.Text = My_Formati(CDbl(txtc3.Text), DecTot, 1)
                Pagos.SumaPagos()
            End If
        End If

        Me.Close()
        MyBase.Dispose()
    End Sub


    Private Sub Txtc1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtc1.KeyPress
        ' Period and comma are first passed through Cambiadecimales. Digits, backspace (8), Enter
        ' (13), comma and period are kept, and every other key is replaced by Chr(0). Enter moves
        ' focus to the next box, and in txtc3 it presses Button1.
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))

        Select Case e.KeyChar
            Case Chr(8), Chr(13), ",", "."
            Case Else
                If e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c Then
                Else
                    e.KeyChar = Chr(0)
                End If
        End Select
        If e.KeyChar = Chr(13) Then
            txtc2.Focus()
        End If
    End Sub
    Private Sub Txtc2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtc2.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))

        Select Case e.KeyChar
            Case Chr(8), Chr(13), ",", "."
            Case Else
                If e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c Then
                Else
                    e.KeyChar = Chr(0)
                End If
        End Select
        If e.KeyChar = Chr(13) Then
            txtc3.Focus()
        End If
    End Sub
    Private Sub Txtc3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtc3.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))

        Select Case e.KeyChar
            Case Chr(8), Chr(13), ",", "."
            Case Else
                If e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c Then
                Else
                    e.KeyChar = Chr(0)
                End If
        End Select
        If e.KeyChar = Chr(13) Then
            Button1.PerformClick()
        End If
    End Sub
    Private Sub Txtc1_GotFocus(sender As Object, e As EventArgs) Handles txtc1.GotFocus
        ' The whole existing text is selected, so typed digits replace it instead of being added
        ' to it.
        If txtc1.Text <> "" Then
            txtc1.SelectionStart = 0
            txtc1.SelectionLength = Len(txtc1.Text)
        End If
    End Sub

    Private Sub Txtc2_GotFocus(sender As Object, e As EventArgs) Handles txtc2.GotFocus
        If txtc2.Text <> "" Then
            txtc2.SelectionStart = 0
            txtc2.SelectionLength = Len(txtc2.Text)
        End If
    End Sub

    Private Sub Txtc3_GotFocus(sender As Object, e As EventArgs) Handles txtc3.GotFocus
        If txtc3.Text <> "" Then
            txtc3.SelectionStart = 0
            txtc3.SelectionLength = Len(txtc3.Text)
        End If
    End Sub

    Private Sub checkpaid_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtc1.Focus()
    End Sub
    Private Sub Txtc1_TextChanged(sender As Object, e As EventArgs) Handles txtc1.TextChanged
        ' The total is recalculated only while this box has focus. When SumaSaldosNow resets a
        ' different, unfocused box to 0, that change does not start another recalculation.
        If txtc1.Focused Then
            SumaSaldosNow()
        End If
    End Sub
    Private Sub Txtc2_TextChanged(sender As Object, e As EventArgs) Handles txtc2.TextChanged
        If txtc2.Focused Then
            SumaSaldosNow()
        End If
    End Sub
    Private Sub Txtc3_TextChanged(sender As Object, e As EventArgs) Handles txtc3.TextChanged
        If txtc3.Focused Then
            SumaSaldosNow()
        End If
    End Sub
    Private Sub checkpaid_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Mone names the first currency, and Monex1 and Monex2 name the second and third.
        Label35.Text = Mone.ToString
        Label4.Text = Monex1.ToString
        Label2.Text = Monex2.ToString
        Label13.Text = "Total a Favor " + Mone.ToString
        Label6.Text = "Total a Usar " + Mone.ToString
    End Sub
    ''' <summary>
    ''' The second and third balances are converted with PriceInDifMoneyUPS, using the rate that
    ''' DevMonedaValorcambioInternaDBL returns for Monex1 or Monex2, and then added to the first. A
    ''' label that is not numeric counts as 0. For example, if only lblafavor holds "100", the total
    ''' is 100.
    ''' </summary>
    Sub SumaSaldos()
        Dim totalt As Double = 0
        Dim totalt1 As Double = 0
        Dim totalt2 As Double = 0

        If IsNumeric(lblafavor.Text) Then
            totalt = CDbl(lblafavor.Text)
        End If

        If IsNumeric(lblafavor1.Text) Then
            totalt1 = PriceInDifMoneyUPS(CDbl(lblafavor1.Text), DevMonedaValorcambioInternaDBL(Monex1.ToString))
        End If


        If IsNumeric(lblafavor2.Text) Then
            totalt2 = PriceInDifMoneyUPS(CDbl(lblafavor2.Text), DevMonedaValorcambioInternaDBL(Monex2.ToString))
        End If

        lbltotalsaldos.Text = My_Formati(totalt + totalt1 + totalt2, DecTot, 1)
    End Sub
    Sub SumaSaldosNow()
        Dim totalt As Double = 0
        Dim totalt1 As Double = 0
        Dim totalt2 As Double = 0

        If IsNumeric(txtc1.Text) Then
            totalt = CDbl(txtc1.Text)
        End If

        If IsNumeric(txtc2.Text) Then
            totalt1 = CDbl(txtc2.Text)
        End If


        If IsNumeric(txtc3.Text) Then
            totalt2 = CDbl(txtc3.Text)
        End If

        ' Each entry is compared with its own balance in that balance's own currency, before any
        ' conversion. An entry that is too large is reset to 0, not reduced to the limit. For
        ' example, with 50 available, typing 60 sets the box to 0 and adds nothing to the total.
        If totalt > CDbl(lblafavor.Text) Then
            txtc1.Text = 0
            totalt = CDbl(txtc1.Text)
        End If

        If totalt1 > CDbl(lblafavor1.Text) Then
            txtc2.Text = 0
            totalt1 = CDbl(txtc2.Text)
        End If

        If totalt2 > CDbl(lblafavor2.Text) Then
            txtc3.Text = 0
            totalt2 = CDbl(txtc3.Text)
        End If

        ' The in-use total is built the same way as in SumaSaldos, so lblutilizado and
        ' lbltotalsaldos can be compared directly in Button1_Click.
        lblutilizado.Text = My_Formati(totalt + PriceInDifMoneyUPS(totalt1, DevMonedaValorcambioInternaDBL(Monex1.ToString)) + PriceInDifMoneyUPS(totalt2, DevMonedaValorcambioInternaDBL(Monex2.ToString)), DecTot, 1)
    End Sub
End Class
