' Collects a single money amount in a small dialog and writes it, formatted, into a label on
' another form. A caller first calls GetInfoPaid, which stores two routing codes and sets the
' starting amount, title, currency label and a reference value. While the user types, Asiii
' refreshes a formatted preview in lblcosita. Button1_Click, reached by the button or by Enter,
' uses respondoen to pick the target form and whereim to pick the field on it. It copies the
' amount there, usually with the reference value as the label's Tag, and then closes the dialog.
Imports DTPDFiscalCOM

Public Class checkpaid
    ''' <summary>
    ''' Picks the field on the target form; both codes stay 0 unless GetInfoPaid sets them, which
    ''' routes the amount to Pagos.lblcash.
    ''' </summary>
    Dim whereim As Int16
    ''' <summary>
    ''' Picks the form to write to: 1 PagoCtrl, 2 Egresosmultip, 3 Clientes, 4 proveedor, any other
    ''' value Pagos.
    ''' </summary>
    Dim respondoen As Int16
    Dim nmoney As Integer = 0
    Friend Sub GetInfoPaid(ilo As Int16, inswer As Int16, yesu As Boolean, xref As String, cuanto As Double, ititul As String, nmonedal As Int16)
        whereim = ilo
        respondoen = inswer
        ' The reference value is kept untouched until Button1_Click copies it to the target
        ' label's Tag.
        Me.lblcosita.Tag = xref
        Me.txtc1.Text = cuanto
        Me.Text = ititul
        ' Called directly because Txtc1_TextChanged ignores changes while the box is unfocused, so
        ' setting the text above does not refresh the preview.
        Asiii()
        Me.Label35.Text = DevMonedaSTR(nmonedal)
        Me.Label14.Text = "Ingrese el monto en " + Me.Label35.Text
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Turns non-numeric input into zero, so the CDbl comparisons and formatting below always
        ' get a number; an empty box writes 0.
        If Not IsNumeric(Me.txtc1.Text) Then Me.txtc1.Text = "0"
        If respondoen = 1 Then
            If whereim = 0 Then
                PagoCtrl.lblcash.Text = My_Formati(txtc1.Text, DecTot, 1)
                PagoCtrl.lblcash.Tag = lblcosita.Tag
            ElseIf whereim = 9 Then
                PagoCtrl.lblreteniva.Text = My_Formati(txtc1.Text, DecTot, 1)
                PagoCtrl.lblreteniva.Tag = lblcosita.Tag
            End If
        ElseIf respondoen = 2 Then
            If whereim = 0 Then
                Egresosmultip.lblmontoaplicado.Text = My_Formati(txtc1.Text, DecTot, 1)
                Egresosmultip.lblmontoaplicado.Tag = lblcosita.Tag
            ElseIf whereim = 1 Then
                Egresosmultip.lblmontoaplicado.Text = My_Formati(txtc1.Text, DecTot, 1)
                Egresosmultip.lblmontoaplicado.Tag = lblcosita.Tag
            ElseIf whereim = 2 Then
                Egresosmultip.lblmontoaplicado.Text = My_Formati(txtc1.Text, DecTot, 1)
                Egresosmultip.lblmontoaplicado.Tag = lblcosita.Tag
            ElseIf whereim = 6 Then
                ' A balance smaller than the amount is rejected, and Exit Sub keeps the dialog
                ' open for correction. With a balance of 50, an entry of 60 is refused while 50 is
                ' accepted.
                If CDbl(Egresosmultip.lblafavorA.Text) < CDbl(txtc1.Text) Then
                    MsgBox("El Monto especificado supera el saldo a Favor actual", MsgBoxStyle.Exclamation, "Saldo a Favor inferior al Monto en " + Mone.ToString)
                    Exit Sub
                End If
                Egresosmultip.lblmontoaplicado.Text = My_Formati(txtc1.Text, DecTot, 1)
                Egresosmultip.lblmontoaplicado.Tag = lblcosita.Tag
            ElseIf whereim = 9 Then
                Egresosmultip.lblmontoaplicado.Text = My_Formati(txtc1.Text, DecTot, 1)
                Egresosmultip.lblmontoaplicado.Tag = lblcosita.Tag
            ElseIf whereim = 12 Then
                If CDbl(Egresosmultip.lblafavorB.Text) < CDbl(txtc1.Text) Then
                    MsgBox("El Monto especificado supera el saldo a Favor actual", MsgBoxStyle.Exclamation, "Saldo a Favor inferior al Monto en " + Monex1.ToString)
                    Exit Sub
                End If
                Egresosmultip.lblmontoaplicado.Text = My_Formati(txtc1.Text, DecTot, 1)
                Egresosmultip.lblmontoaplicado.Tag = lblcosita.Tag
                ' This code also copies the amount into lblotr1; code 13 uses lblotr2.
                Egresosmultip.lblotr1.Text = My_Formati(txtc1.Text, DecTot, 1)
            ElseIf whereim = 13 Then
                If CDbl(Egresosmultip.lblafavorC.Text) < CDbl(txtc1.Text) Then
                    MsgBox("El Monto especificado supera el saldo a Favor actual", MsgBoxStyle.Exclamation, "Saldo a Favor inferior al Monto en " + Monex2.ToString)
                    Exit Sub
                End If
                Egresosmultip.lblmontoaplicado.Text = My_Formati(txtc1.Text, DecTot, 1)
                Egresosmultip.lblmontoaplicado.Tag = lblcosita.Tag
                Egresosmultip.lblotr2.Text = My_Formati(txtc1.Text, DecTot, 1)
            End If
        ElseIf respondoen = 3 Then
            If whereim = 0 Then
                ' Codes 3 and 4 store the amount in a Tag rather than Text and do not carry the
                ' reference value.
                Clientes.LblTasaCambioDeuda.Tag = My_Formati(txtc1.Text, DecTot, 1)
            End If
        ElseIf respondoen = 4 Then
            If whereim = 0 Then
                proveedor.LblTasaCambioDeuda.Tag = My_Formati(txtc1.Text, DecTot, 1)
            End If
        Else
            If whereim = 0 Then
                Pagos.lblcash.Text = My_Formati(txtc1.Text, DecTot, 1)
                Pagos.lblcash.Tag = lblcosita.Tag
            ElseIf whereim = 5 Then
                ' The retiro amount goes to ventas, and then the totals on ventas and Pagos are
                ' recomputed so that they include it.
                ventas.lblretiroefec.Text = My_Formati(txtc1.Text, DecTot, 1)
                ventas.AutosumaFac()
                Pagos.IClonInf()
                Pagos.SumaPagos()
            ElseIf whereim = 9 Then
                Pagos.lblreteniva.Text = My_Formati(txtc1.Text, DecTot, 1)
                Pagos.lblreteniva.Tag = lblcosita.Tag
            ElseIf whereim = 11 Then
                Pagos.lblespecial.Text = My_Formati(txtc1.Text, DecTot, 1)
                Pagos.lblespecial.Tag = lblcosita.Tag
            End If
        End If
        ' Code combinations that match no branch still reach this point and close without writing
        ' anything.
        Me.Close()
        MyBase.Dispose()
    End Sub
    Private Sub Txtc1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtc1.KeyPress
        ' Either decimal key is replaced by the character from CambiaDecimales; the Select then
        ' clears every key except digits, separators, Delete, Backspace and Enter.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(CambiaDecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(Keys.Delete), Chr(Keys.Back), Chr(Keys.Enter), ",", "."
            Case "0" To "9"
            Case Else : e.KeyChar = ""
        End Select
        ' Enter submits the amount just like the button.
        If e.KeyChar = Chr(Keys.Enter) Then Button1.PerformClick()
    End Sub
    Private Sub Txtc1_GotFocus(sender As Object, e As EventArgs) Handles txtc1.GotFocus
        ' Selects the whole amount so the first keystroke replaces it instead of appending.
        If txtc1.Text <> "" Then
            txtc1.SelectionStart = 0
            txtc1.SelectionLength = Len(txtc1.Text)
        End If
    End Sub

    Private Sub checkpaid_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focusing the box here is what lets later typing update the preview through
        ' Txtc1_TextChanged.
        txtc1.Focus()
    End Sub

    Private Sub Txtc1_TextChanged(sender As Object, e As EventArgs) Handles txtc1.TextChanged
        If Not txtc1.Focused Then Return
        Asiii()
    End Sub

    Sub Asiii()
        Dim monto As Double = 0.0
        ' Text that is not numeric shows as a formatted zero.
        If IsNumeric(txtc1.Text) Then monto = CDbl(txtc1.Text)
        lblcosita.Text = My_Formati(monto, DecTot, 1)
    End Sub

    Private Sub checkpaid_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

End Class
