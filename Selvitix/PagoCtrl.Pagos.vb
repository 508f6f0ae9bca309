' Collects a sale's payment across several payment methods and keeps a running paid total. Each
' method's amount is held as formatted text in its own label, and its details sit in a matching
' lbldet_ label or in the label's Tag. A payment button passes a selector code to InformarPago,
' which prepares and opens a modal dialog for that method and then calls SumaPagos. SumaPagos
' rebuilds the balance totals, the paid total, the summary caption and the other-currency figures
' from those labels. CobrarConTarjetas and MakePagoProtocolsNew read the same labels later to run
' the card and mobile operations and to save the payment breakdown.
Partial Public Class PagoCtrl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tries every card and mobile operation whose amount is positive and whose details text is
    ''' longer than 5 characters, so cleared details skip the call. A failure does not stop the
    ''' later calls. Example: if debit and mobile both fail, ilo is 2 and the user is asked; Yes
    ''' returns True and No returns False. With no failures it returns True without asking.
    ''' </summary>
    Private Function CobrarConTarjetas(ByVal rifcliente As String) As Boolean
        Dim ilo As Integer = 0
        Dim ZlePayPosck As New MchSePotocols
        If CDbl(lbltdebit.Text) > 0 And lbldet_tdebit.Text.Length > 5 Then
            If ZlePayPosck.LeerCardsVposN(YesVpos, lbldet_tdebit, 0, rifcliente, 0, txtndoc.Text) = False Then ilo += 1
        End If
        If CDbl(lbltcredit.Text) > 0 And lbldet_tcredit.Text.Length > 5 Then
            If ZlePayPosck.LeerCardsVposN(YesVpos, lbldet_tcredit, 1, rifcliente, 0, txtndoc.Text) = False Then ilo += 1
        End If
        If CDbl(lblpmovil.Text) > 0 And lbldet_pmovil.Text.Length > 5 Then
            If ZlePayPosck.LeerPagoMovil(YesVpos, lbldet_pmovil, rifcliente, txtndoc.Text) = False Then ilo += 1
        End If

        If ilo > 0 Then
            ' MsgBox returns a MsgBoxResult, which is stored in a Short and compared with vbYes.
            Dim resb As Short = MsgBox("No todas las operaciones se efectuaron correctamente" & vbNewLine & "¿Desea continuar con el proceso a pesar del inconveniente?", vbQuestion + vbYesNo, "Fallo en los Cobros por Tarjetas")
            If resb = vbYes Then Return True Else Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' The order matters here: ClearPagos must run before SumaPagos, because SumaPagos applies CDbl
    ''' to every amount label and needs numeric text in each of them.
    ''' </summary>
    Private Sub PagoCtrl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LBLTIPO.BackColor = MyColorDordaBex
        lblpgo.BackColor = MyColorDordaBex
        Label14.BackColor = MyColorDordaBex
        RellenarBotonesText()
        txtemite.Text = Main.LblFecaja.Text
        lblpagado.Text = 0
        ' The profile is read from lblpagoperfil, so it has to be set before the form loads.
        CargarProfilePagos(lblpagoperfil.Text)
        ClearPagos()
        ClearParametros()
        ' SienlaceVpos is only raised to 1 here, never lowered. It is passed on to the card,
        ' mobile and transfer dialogs.
        If YesVpos > 0 Then SienlaceVpos = 1
        SumaPagos()
        InformaCambioOtrasMonedas()
    End Sub

    ''' <summary>
    ''' Shows or hides each method's panel according to a per-profile setting, looked up by a
    ''' numeric key and the profile name.
    ''' </summary>
    Public Sub CargarProfilePagos(ByVal Elperfil As String)
        pnlcash.Visible = DevuelveParametroCobroyPago(1, Elperfil)
        pnlotrmon.Visible = DevuelveParametroCobroyPago(12, Elperfil)
        pnltrans.Visible = DevuelveParametroCobroyPago(9, Elperfil)
        pnlpmovil.Visible = DevuelveParametroCobroyPago(11, Elperfil)
        pnltdebit.Visible = DevuelveParametroCobroyPago(2, Elperfil)
        pnltcredit.Visible = DevuelveParametroCobroyPago(3, Elperfil)
        pnlcheques.Visible = DevuelveParametroCobroyPago(8, Elperfil)
        pnlsaldoafav.Visible = DevuelveParametroCobroyPago(7, Elperfil)
        pnlretenciones.Visible = DevuelveParametroCobroyPago(10, Elperfil)
        pnlinternacional.Visible = DevuelveParametroCobroyPago(5, Elperfil)
    End Sub

    ''' <summary>
    ''' The leading "&amp;" makes the first character of each caption the button's Alt-key mnemonic
    ''' in WinForms.
    ''' </summary>
    Public Sub RellenarBotonesText()
        btncash.Text = "&" & esther.DevMedioPagoSTR(1)
        btndebit.Text = "&" & esther.DevMedioPagoSTR(2)
        btnvisa.Text = "&" & esther.DevMedioPagoSTR(3)
        btnothers.Text = "&" & esther.DevMedioPagoSTR(4)
        btnespecial.Text = "&" & esther.DevMedioPagoSTR(5)
        btncheque.Text = "&" & esther.DevMedioPagoSTR(6)
        btnsaldo.Text = "&" & esther.DevMedioPagoSTR(7)
        btnrettax.Text = "&" & esther.DevMedioPagoSTR(8)
        btnpmovil.Text = "&" & esther.DevMedioPagoSTR(9)
        btninternacional.Text = "&" & esther.DevMedioPagoSTR(12)
    End Sub

    Private Sub PagoCtrl_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Cash gets the initial focus, so Enter or Space opens the cash dialog first.
        btncash.Focus()
    End Sub

    ''' <summary>
    ''' The selector codes are set by the button handlers and are not the same numbers as the
    ''' DevMedioPagoSTR codes (for example, 7 opens cheques, whose name comes from code 6). Codes
    ''' with no branch open nothing and only recompute the totals. Because ShowDialog is modal,
    ''' SumaPagos runs after the dialog closes and picks up whatever the dialog left in the labels.
    ''' </summary>
    Private Sub InformarPago(ByVal ilo As Short)
        If ilo = 0 Then 'chekpaid efectivo
            checkpaid.GetInfoPaid(ilo, 1, False, "", CDbl(lblcash.Text), esther.DevMedioPagoSTR(1), 0)
            checkpaid.ShowDialog()
        ElseIf ilo = 1 Then 'punto debito
            Tpay_CardsAll.SerieAccionesLocales(0, 1, 0, CDbl(lblfinal.Text), CDbl(lblpagado.Text), lbldet_tdebit.Text, Val(lblentraosale.Text), SienlaceVpos, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
            Tpay_CardsAll.ShowDialog()
        ElseIf ilo = 2 Then   'punto credito
            Tpay_CardsAll.SerieAccionesLocales(1, 1, 0, CDbl(lblfinal.Text), CDbl(lblpagado.Text), lbldet_tcredit.Text, Val(lblentraosale.Text), SienlaceVpos, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
            Tpay_CardsAll.ShowDialog()
        ElseIf ilo = 6 Then 'vales regalo
            SaldoaFavAll.GetInfoPaid(ilo, 1, False, "", CDbl(lblafavorA.Text), CDbl(lblafavorB.Text), CDbl(lblafavorC.Text), esther.DevMedioPagoSTR(7))
            SaldoaFavAll.ShowDialog()
        ElseIf ilo = 7 Then 'cheques
            ' This caption only lasts while the dialog is open, since SumaPagos rewrites lblpgo
            ' afterwards.
            lblpgo.Text = esther.DevMedioPagoSTR(6)
            tpay_cheque.SerieAccionesLocales(2, 0, CDbl(lblfinal.Text), CDbl(lblpagado.Text), lbldet_cheques.Text)
            tpay_cheque.ShowDialog()
        ElseIf ilo = 8 Then 'transferencia y otros
            lblpgo.Text = esther.DevMedioPagoSTR(4)
            ' The same transfer dialog is used for code 12 below. Here it gets mode 0, the
            ' lblotros amount and the domestic details; code 12 passes mode 1 with the
            ' international amount and details.
            tpay_others.SerieAcciLocalDepTrans(Me.Name, 0, 0, CDbl(lblfinal.Text), CDbl(lblpagado.Text), CDbl(lblotros.Text), lbldet_otrnacional.Text, LBLTIPO.Text, SienlaceVpos, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
            tpay_others.ShowDialog()
        ElseIf ilo = 9 Then 'chekpaid Retencion IVA
            checkpaid.GetInfoPaid(ilo, 1, False, lblreteniva.Tag, CDbl(lblreteniva.Text), esther.DevMedioPagoSTR(8), 0)
            checkpaid.ShowDialog()
        ElseIf ilo = 10 Then 'pago Movil
            ' The mobile amount is preset to the full final amount before the dialog opens. If the
            ' dialog leaves it unchanged, SumaPagos counts the whole amount as paid by mobile.
            lblpmovil.Text = lblfinal.Text
            lblpgo.Text = esther.DevMedioPagoSTR(9)
            Tpay_pmovil.SerieAccionesLocales(1, 0, CDbl(lblfinal.Text), CDbl(lblpagado.Text), lbldet_pmovil.Text, 0, SienlaceVpos, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
            Tpay_pmovil.ShowDialog()
        ElseIf ilo = 11 Then ' pago internacionall
            lblpgo.Text = esther.DevMedioPagoSTR(5)
            tpay_moneydif.SerieAcciLocalDepTrans(2, 0, CDbl(lblfinal.Text), CDbl(lblpagado.Text), lbldet_especial.Text, 0)
            tpay_moneydif.ShowDialog()
        ElseIf ilo = 12 Then 'transferencia y otros
            lblpgo.Text = esther.DevMedioPagoSTR(4)
            tpay_others.SerieAcciLocalDepTrans(Me.Name, 1, 0, CDbl(lblfinal.Text), CDbl(lblpagado.Text), CDbl(lblinternacional.Text), lbldet_internacional.Text, LBLTIPO.Text, SienlaceVpos, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
            tpay_others.ShowDialog()
        End If
        SumaPagos()
    End Sub

    ''' <summary>
    ''' Builds two totals from three currency slots each. The first slot is taken as is, the second
    ''' is converted with the Monex1 rate and the third with the Monex2 rate. Any text that is not
    ''' numeric counts as 0. The available balance goes to lbltotalafavor and the used balance goes
    ''' to lblutilizado.
    ''' </summary>
    Public Sub SumaSaldosafav()
        Dim a As Double = 0, b As Double = 0, c As Double = 0
        If IsNumeric(lblafavorA.Text) Then a = CDbl(lblafavorA.Text)
        If IsNumeric(lblafavorB.Text) Then b = PriceInDifMoneyUPS(CDbl(lblafavorB.Text), DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
        If IsNumeric(lblafavorC.Text) Then c = PriceInDifMoneyUPS(CDbl(lblafavorC.Text), DevMonedaValorcambioDeCobroDBL(Monex2.ToString))
        lbltotalafavor.Text = My_Formati(a + b + c, DecTot, 1)

        a = 0
        b = 0
        c = 0
        If IsNumeric(lblafav1.Text) Then a = CDbl(lblafav1.Text)
        If IsNumeric(lblafav2.Text) Then b = PriceInDifMoneyUPS(CDbl(lblafav2.Text), DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
        If IsNumeric(lblafav3.Text) Then c = PriceInDifMoneyUPS(CDbl(lblafav3.Text), DevMonedaValorcambioDeCobroDBL(Monex2.ToString))
        lblutilizado.Text = My_Formati(a + b + c, DecTot, 1)

    End Sub

    ''' <summary>
    ''' Counts the methods with a positive amount and leaves lblpgo showing the last one found in
    ''' check order. Example: only cheque 3 gives code 6's name; cash 5 plus cheque 3 gives a count
    ''' of 2, so the name for code 10 is shown. With no payments it shows code 20's name in red. The
    ''' gray reset at the start clears the red from an earlier empty state.
    ''' </summary>
    Public Sub SumaPagos()
        Dim ilo As Integer = 0
        lblpgo.BackColor = Color.Gray
        ' This must run first, because lblutilizado is both counted and summed below.
        SumaSaldosafav()
        If CDbl(lblcash.Text) > 0 Then
            lblpgo.Text = esther.DevMedioPagoSTR(1)
            ilo += 1
        End If

        If CDbl(lbltdebit.Text) > 0 Then
            lblpgo.Text = esther.DevMedioPagoSTR(2)
            ilo += 1
        End If
        If CDbl(lbltcredit.Text) > 0 Then
            lblpgo.Text = esther.DevMedioPagoSTR(3)
            ilo += 1
        End If

        If CDbl(lblotros.Text) > 0 Then
            lblpgo.Text = esther.DevMedioPagoSTR(4)
            ilo += 1
        End If
        If CDbl(lblpmovil.Text) > 0 Then
            lblpgo.Text = esther.DevMedioPagoSTR(9)
            ilo += 1
        End If
        If CDbl(lblinternacional.Text) > 0 Then
            lblpgo.Text = esther.DevMedioPagoSTR(12)
            ilo += 1
        End If
        If CDbl(lblespecial.Text) > 0 Then
            lblpgo.Text = esther.DevMedioPagoSTR(5)
            ilo += 1
        End If
        If CDbl(lblcheque.Text) > 0 Then
            lblpgo.Text = esther.DevMedioPagoSTR(6)
            ilo += 1
        End If
        If CDbl(lblutilizado.Text) > 0 Then
            lblpgo.Text = esther.DevMedioPagoSTR(7)
            ilo += 1
        End If
        If CDbl(lblreteniva.Text) > 0 Then
            lblpgo.Text = esther.DevMedioPagoSTR(8)
            ilo += 1
        End If

        If ilo = 0 Then
            lblpgo.Text = esther.DevMedioPagoSTR(20)
            lblpgo.BackColor = Color.Red
        Else
            If ilo > 1 Then lblpgo.Text = esther.DevMedioPagoSTR(10)
        End If
        ' The Tag is looked up from the displayed name, so the names from DevMedioPagoSTR must be
        ' ones DevMedioPagoINT recognises.
        lblpgo.Tag = esther.DevMedioPagoINT(lblpgo.Text)
        Dim pus As Double

        ' The paid total is the sum of all ten method amounts, with the used balance standing in
        ' for the balance-in-favour method. Every label must hold text that CDbl can parse, or
        ' CDbl throws an exception.
        pus = CDbl(lblcash.Text) + CDbl(lbltdebit.Text) + CDbl(lbltcredit.Text) + CDbl(lblutilizado.Text) +
               CDbl(lblcheque.Text) + CDbl(lblotros.Text) + CDbl(lblreteniva.Text) + CDbl(lblespecial.Text) +
               CDbl(lblpmovil.Text) + CDbl(lblinternacional.Text)
        lblpagado.Text = My_Formati(pus, DecTot, 1)
        InformaCambioOtrasMonedas()

    End Sub

    ''' <summary>
    ''' Resets every amount label and its currency sub-labels to a formatted zero. The lblpm labels
    ''' get a plain 0 instead. Label6 and Label10 are blanked again by InformaCambioOtrasMonedas
    ''' whenever SumaPagos runs.
    ''' </summary>
    Public Sub ClearPagos()
        lblcash.Text = My_Formati(0, DecTot, 1)

        lbltdebit.Text = My_Formati(0, DecTot, 1)
        lbltdebit0.Text = My_Formati(0, DecTot, 1)
        lbltdebit1.Text = My_Formati(0, DecTot, 1)
        lbltdebit2.Text = My_Formati(0, DecTot, 1)

        lbltcredit.Text = My_Formati(0, DecTot, 1)
        lbltcredit0.Text = My_Formati(0, DecTot, 1)
        lbltcredit1.Text = My_Formati(0, DecTot, 1)
        lbltcredit2.Text = My_Formati(0, DecTot, 1)

        lblutilizado.Text = My_Formati(0, DecTot, 1)
        lblafav1.Text = My_Formati(0, DecTot, 1)
        lblafav2.Text = My_Formati(0, DecTot, 1)
        lblafav3.Text = My_Formati(0, DecTot, 1)

        lblpmovil.Text = My_Formati(0, DecTot, 1)
        lblpm1.Text = 0
        lblpm0.Text = 0
        lblpm2.Text = 0
        lblcheque.Text = My_Formati(0, DecTot, 1)
        lblotros.Text = My_Formati(0, DecTot, 1)
        lblinternacional.Text = My_Formati(0, DecTot, 1)
        lblotr1.Text = My_Formati(0, DecTot, 1)
        lblotr2.Text = My_Formati(0, DecTot, 1)

        lblreteniva.Text = My_Formati(0, DecTot, 1)


        lblespecial.Text = My_Formati(0, DecTot, 1)
        lblespecial1.Text = My_Formati(0, DecTot, 1)
        lblespecial2.Text = My_Formati(0, DecTot, 1)

        lblpagado.Text = My_Formati(0, DecTot, 1)
        Label6.Text = My_Formati(0, DecTot, 1)
        Label10.Text = My_Formati(0, DecTot, 1)
    End Sub
    ''' <summary>
    ''' Emptying the details makes the length check in CobrarConTarjetas skip card and mobile calls
    ''' until a dialog fills them in. The Tags of the retention and mobile labels feed the saved
    ''' details in MakePagoProtocolsNew.
    ''' </summary>
    Public Sub ClearParametros()
        lbldet_especial.Text = ""
        lbldet_otrnacional.Text = ""
        lbldet_internacional.Text = ""
        lbldet_cheques.Text = ""
        lbldet_tdebit.Text = ""
        lbldet_tcredit.Text = ""
        lbldet_pmovil.Text = ""
        lbltdebit.Tag = ""
        lbltcredit.Tag = ""
        lblcheque.Tag = ""
        lblotros.Tag = ""
        lblreteniva.Tag = ""
        lblespecial.Tag = ""
        lblpmovil.Tag = ""
    End Sub

    Private Sub InformaCambioOtrasMonedas()
        Label6.Text = ""
        Label10.Text = ""
        ' When prices are also shown in another currency, the final and paid amounts are converted
        ' down with the Monex1 rate. This uses the DownS conversion, while the balances use the
        ' UPS one. Otherwise both labels stay blank.
        If PvpEnOtraMOneda Then

            Label6.Text = My_Formati(PriceInDifMoneyDownS(CDbl(lblfinal.Text),
                                     DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 1)

            Label10.Text = My_Formati(PriceInDifMoneyDownS(CDbl(lblpagado.Text),
                                      DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 1)
        End If
    End Sub

    ''' <summary>
    ''' Builds 14 parallel slots of amounts and detail strings, indexed by payment code, and hands
    ''' them to PayProtocoloDetails_saved. Slots 1 to 8 hold the same amounts that SumaPagos checks
    ''' under codes 1 to 8, mobile and international sit in slots 10 and 11, and slots 0, 9, 12 and
    ''' 13 stay zero and empty.
    ''' </summary>
    Private Sub MakePagoProtocolsNew(ByVal nway As Short, ByVal nfilemon As String, ByVal NtipoDoc As String)

        Dim elset(13) As Double
        Dim elpar(13) As String

        elset(0) = 0
        elset(1) = CDbl(lblcash.Text)
        elset(2) = CDbl(lbltdebit.Text)
        elset(3) = CDbl(lbltcredit.Text)
        elset(4) = CDbl(lblotros.Text)
        elset(5) = CDbl(lblespecial.Text)
        elset(6) = CDbl(lblcheque.Text)
        elset(7) = CDbl(lblutilizado.Text)
        elset(8) = CDbl(lblreteniva.Text)
        elset(9) = 0
        elset(10) = CDbl(lblpmovil.Text)
        elset(11) = CDbl(lblinternacional.Text)
        elset(12) = 0
        elset(13) = 0

        elpar(0) = ""
        elpar(1) = ""
        elpar(2) = lbldet_tdebit.Text
        elpar(3) = lbldet_tcredit.Text
        elpar(4) = lbldet_otrnacional.Text
        elpar(5) = lbldet_especial.Text

        elpar(6) = lbldet_cheques.Text

        elpar(7) = ""
        ' Tag is an Object and is converted to String implicitly here. The mobile slot below
        ' converts explicitly with CStr.
        elpar(8) = lblreteniva.Tag
        elpar(9) = ""
        elpar(10) = CStr(lblpmovil.Tag)
        elpar(11) = lbldet_internacional.Text
        elpar(12) = ""
        elpar(13) = ""

        ' The last argument is the last four characters of the cashier label followed by a
        ' backslash. For example, text ending in "WXYZ" gives "WXYZ\".
        PayProtocoloDetails_saved(nway, elset, elpar, nfilemon, NtipoDoc, Strings.Right(Main.LblFecaja.Text, 4) & "\")

    End Sub
    Private Sub btncash_Click(sender As Object, e As EventArgs) Handles btncash.Click
        InformarPago(0)
    End Sub

    Private Sub btndebit_Click(sender As Object, e As EventArgs) Handles btndebit.Click
        InformarPago(1)
    End Sub

    Private Sub btnvisa_Click(sender As Object, e As EventArgs) Handles btnvisa.Click
        InformarPago(2)
    End Sub

    Private Sub btnsaldo_Click(sender As Object, e As EventArgs) Handles btnsaldo.Click
        ' The balance dialog opens only when the available balance is numeric and not exactly
        ' zero.
        If Not IsNumeric(lbltotalafavor.Text) Then Exit Sub
        If CDbl(lbltotalafavor.Text) = 0 Then Exit Sub
        InformarPago(6)
    End Sub
    Private Sub btnpmovil_Click(sender As Object, e As EventArgs) Handles btnpmovil.Click
        InformarPago(10)
    End Sub

    Private Sub btncheque_Click(sender As Object, e As EventArgs) Handles btncheque.Click
        InformarPago(7)
    End Sub

    Private Sub btnothers_Click(sender As Object, e As EventArgs) Handles btnothers.Click
        InformarPago(8)
    End Sub

    Private Sub btnrettax_Click(sender As Object, e As EventArgs) Handles btnrettax.Click
        InformarPago(9)
    End Sub

    Private Sub btnespecial_Click(sender As Object, e As EventArgs) Handles btnespecial.Click
        InformarPago(11)
    End Sub

    Private Sub btninternacional_Click(sender As Object, e As EventArgs) Handles btninternacional.Click
        InformarPago(12)
    End Sub

    ''' <summary>
    ''' Each payment button turns maroon while focused and goes back to black when it loses focus,
    ''' marking the keyboard position.
    ''' </summary>
    Private Sub btncash_GotFocus(sender As Object, e As EventArgs) Handles btncash.GotFocus
        btncash.ForeColor = Color.Maroon
    End Sub
    Private Sub btndebit_GotFocus(sender As Object, e As EventArgs) Handles btndebit.GotFocus
        btndebit.ForeColor = Color.Maroon
    End Sub

    Private Sub btnvisa_GotFocus(sender As Object, e As EventArgs) Handles btnvisa.GotFocus
        btnvisa.ForeColor = Color.Maroon
    End Sub

    Private Sub btnsaldo_GotFocus(sender As Object, e As EventArgs) Handles btnsaldo.GotFocus
        btnsaldo.ForeColor = Color.Maroon
    End Sub

    Private Sub btncheque_GotFocus(sender As Object, e As EventArgs) Handles btncheque.GotFocus
        btncheque.ForeColor = Color.Maroon
    End Sub

    Private Sub btnothers_GotFocus(sender As Object, e As EventArgs) Handles btnothers.GotFocus
        btnothers.ForeColor = Color.Maroon
    End Sub

    Private Sub btnrettax_GotFocus(sender As Object, e As EventArgs) Handles btnrettax.GotFocus
        btnrettax.ForeColor = Color.Maroon
    End Sub

    Private Sub btnespecial_GotFocus(sender As Object, e As EventArgs) Handles btnespecial.GotFocus
        btnespecial.ForeColor = Color.Maroon
    End Sub

    Private Sub btnpmovil_GotFocus(sender As Object, e As EventArgs) Handles btnpmovil.GotFocus
        btnpmovil.ForeColor = Color.Maroon
    End Sub

    Private Sub btninternacional_GotFocus(sender As Object, e As EventArgs) Handles btninternacional.GotFocus
        btninternacional.ForeColor = Color.Maroon
    End Sub

    Private Sub btncash_LostFocus(sender As Object, e As EventArgs) Handles btncash.LostFocus
        btncash.ForeColor = System.Drawing.Color.Black
    End Sub
    Private Sub btndebit_LostFocus(sender As Object, e As EventArgs) Handles btndebit.LostFocus
        btndebit.ForeColor = System.Drawing.Color.Black
    End Sub
    Private Sub btnvisa_LostFocus(sender As Object, e As EventArgs) Handles btnvisa.LostFocus
        btnvisa.ForeColor = System.Drawing.Color.Black
    End Sub

    Private Sub btnsaldo_LostFocus(sender As Object, e As EventArgs) Handles btnsaldo.LostFocus
        btnsaldo.ForeColor = System.Drawing.Color.Black

    End Sub

    Private Sub btncheque_LostFocus(sender As Object, e As EventArgs) Handles btncheque.LostFocus
        btncheque.ForeColor = System.Drawing.Color.Black
    End Sub

    Private Sub btnothers_LostFocus(sender As Object, e As EventArgs) Handles btnothers.LostFocus
        btnothers.ForeColor = System.Drawing.Color.Black
    End Sub
    Private Sub btnrettax_LostFocus(sender As Object, e As EventArgs) Handles btnrettax.LostFocus
        btnrettax.ForeColor = System.Drawing.Color.Black
    End Sub
    Private Sub btnespecial_LostFocus(sender As Object, e As EventArgs) Handles btnespecial.LostFocus
        btnespecial.ForeColor = System.Drawing.Color.Black
    End Sub
    Private Sub btnpmovil_LostFocus(sender As Object, e As EventArgs) Handles btnpmovil.LostFocus
        btnpmovil.ForeColor = System.Drawing.Color.Black
    End Sub
    Private Sub btninternacional_LostFocus(sender As Object, e As EventArgs) Handles btninternacional.LostFocus
        btninternacional.ForeColor = System.Drawing.Color.Black
    End Sub

End Class
