' Shows or hides the payment-method panels and shortcut menu items according to a profile,
' counting how many are enabled. It labels the buttons and menu items, fills the seller combo from
' the database, and keeps the cash/credit sale type and credit due date in step with the tabs and
' radios. Menu items call ClickEnBotton, which clicks a button, and each button calls InformarPago
' with a method code. InformarPago either gives the whole final amount to one method (exact mode)
' or opens a dialog for a partial amount (multiple mode). State shared between calls lives in
' controls: lbltipodevenTa.Text holds the sale type, LblUltimoPago.Tag holds the last method code,
' and AlertadePagoPrevio blocks mode changes once it is 1.
Partial Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills cmbvende with one "id-name" entry per row of vendedores; for example vidvende 7 and
    ''' vnombre Norte give "7-Norte". If ConectaLe does not return True, nothing is queried and the
    ''' combo is left untouched.
    ''' </summary>
    Private Sub Llamarvende()
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = True Then
            MyData = New DataTable

            MyCommand.Connection = CoN
            MyCommand.CommandText = "select vidvende, vnombre from vendedores;"
            MyAdapter.SelectCommand = MyCommand

            Try
                MyAdapter.Fill(MyData)

                ' Rows.Count compared with Nothing is a comparison with 0, so an empty table
                ' empties the combo and closes the connection before returning.
                If MyData.Rows.Count = Nothing Then
                    CN_Close(CoN)
                    Me.cmbvende.Items.Clear()
                    Exit Sub
                End If

                ' Clearing before the loop means calling this method again replaces the entries
                ' instead of appending duplicates.
                Me.cmbvende.Items.Clear()
                Dim cuentafa As Integer
                For cuentafa = 0 To MyData.Rows.Count - 1
                    Me.cmbvende.Items.Add(MyData.Rows(cuentafa).Item("vidvende").ToString + "-" + MyData.Rows(cuentafa).Item("vnombre").ToString)
                Next


                CN_Close(CoN)
            Catch ex As Exception
                ' A failed query closes the connection and shows the error. The combo keeps its
                ' previous items because Clear has not run yet.
                CN_Close(CoN)
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Each profile parameter code is looked up once through DevuelveParametroCobroyPago, and its
    ''' result drives a panel and usually a menu item together. These parameter codes (1, 12, 9, 11,
    ''' 2, 3, 8, 7, 10, 4, 5) are a different numbering from the label indices and the InformarPago
    ''' codes used below. eretoro counts the enabled methods; for example, if only codes 1 and 9
    ''' return True it ends at 2 and the error panel is not touched.
    ''' </summary>
    Public Sub CargarProfilePagos(ByVal Elperfil As String)
        ' mnumedio1 is shown for every profile; its click goes to ClickEnBotton(0), which opens
        ' tab 1 and focuses r5 instead of clicking a payment button.
        mnumedio1.Visible = True

        Dim eretoro As Int16

        Dim Jresul As Boolean

        '1-Efectivo
        Jresul = DevuelveParametroCobroyPago(1, Elperfil)

        pnlcash.Visible = CBool(Jresul)
        mnumedio2.Visible = CBool(Jresul)
        If CBool(Jresul) = True Then eretoro = eretoro + 1

        '12- Efectivo MONEDA EXTRANJERA
        Jresul = DevuelveParametroCobroyPago(12, Elperfil)

        pnlotrmon.Visible = CBool(Jresul)
        mnumedio3.Visible = CBool(Jresul)
        If CBool(Jresul) = True Then eretoro = eretoro + 1

        '9-transferencia
        Jresul = DevuelveParametroCobroyPago(9, Elperfil)

        pnltrans.Visible = CBool(Jresul)
        mnumedio4.Visible = CBool(Jresul)
        If CBool(Jresul) = True Then eretoro = eretoro + 1


        '11 Punto de Pago Movil
        Jresul = DevuelveParametroCobroyPago(11, Elperfil)
        pnlpmovil.Visible = CBool(Jresul)
        mnumedio5.Visible = CBool(Jresul)
        If CBool(Jresul) = True Then eretoro = eretoro + 1

        '2 Tarjeta de Debito
        Jresul = DevuelveParametroCobroyPago(2, Elperfil)
        pnltdebit.Visible = CBool(Jresul)
        mnumedio6.Visible = CBool(Jresul)
        If CBool(Jresul) = True Then eretoro = eretoro + 1

        '3 Tarjeta de Credito
        Jresul = DevuelveParametroCobroyPago(3, Elperfil)
        pnltcredit.Visible = CBool(Jresul)
        mnumedio7.Visible = CBool(Jresul)
        If CBool(Jresul) = True Then eretoro = eretoro + 1

        Jresul = DevuelveParametroCobroyPago(8, Elperfil)
        pnlcheques.Visible = CBool(Jresul)
        mnumedio8.Visible = CBool(Jresul)
        If CBool(Jresul) = True Then eretoro = eretoro + 1

        '7 Saldo a Favor
        Jresul = DevuelveParametroCobroyPago(7, Elperfil)
        pnlsaldoafav.Visible = CBool(Jresul)
        mnumedio9.Visible = CBool(Jresul)
        If CBool(Jresul) = True Then eretoro = eretoro + 1

        Jresul = DevuelveParametroCobroyPago(10, Elperfil)
        pnlretenciones.Visible = CBool(Jresul)
        mnumedio10.Visible = CBool(Jresul)
        If CBool(Jresul) = True Then eretoro = eretoro + 1

        '4 Retencion
        Jresul = DevuelveParametroCobroyPago(4, Elperfil)
        ' Code 4 drives only a panel, with no matching menu item, yet it still counts toward
        ' eretoro.
        pnlretcash.Visible = CBool(Jresul)
        If CBool(Jresul) = True Then eretoro = eretoro + 1

        Jresul = DevuelveParametroCobroyPago(5, Elperfil)
        pnlinternacional.Visible = CBool(Jresul)
        mnumedio11.Visible = CBool(Jresul)
        If CBool(Jresul) = True Then eretoro = eretoro + 1

        ' The error panel appears only when all eleven lookups returned False; this method never
        ' hides it.
        If eretoro = 0 Then
            pnlerrorpagos.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Each menu item gets the same DevMedioPagoSTR index as the button that ClickEnBotton clicks
    ''' for it; for example mnumedio3 calls ClickEnBotton(2), which clicks btnespecial, and both use
    ''' index 5. Keep the two lists paired when adding a method.
    ''' </summary>
    Public Sub RellenarBotonesText()
        Me.btncash.Text = DevMedioPagoSTR(1)
        Me.btnespecial.Text = DevMedioPagoSTR(5)
        Me.btnothers.Text = DevMedioPagoSTR(4)
        Me.btnpmovil.Text = DevMedioPagoSTR(9)
        Me.btndebit.Text = DevMedioPagoSTR(2)
        Me.btnvisa.Text = DevMedioPagoSTR(3)
        Me.btncheque.Text = DevMedioPagoSTR(6)
        Me.btnsaldo.Text = DevMedioPagoSTR(7)
        Me.btnrettax.Text = DevMedioPagoSTR(8)
        Me.btninternacional.Text = DevMedioPagoSTR(12)

        Me.mnumedio1.Text = DevMedioPagoSTR(0)
        Me.mnumedio2.Text = DevMedioPagoSTR(1)
        Me.mnumedio3.Text = DevMedioPagoSTR(5)
        Me.mnumedio4.Text = DevMedioPagoSTR(4)
        Me.mnumedio5.Text = DevMedioPagoSTR(9)
        Me.mnumedio6.Text = DevMedioPagoSTR(2)
        Me.mnumedio7.Text = DevMedioPagoSTR(3)
        Me.mnumedio8.Text = DevMedioPagoSTR(6)
        Me.mnumedio9.Text = DevMedioPagoSTR(7)
        Me.mnumedio10.Text = DevMedioPagoSTR(8)
        Me.mnumedio11.Text = DevMedioPagoSTR(12)
    End Sub

    ''' <summary>
    ''' The mnumedioN handlers pass N minus 1, so mnumedio1 through mnumedio11 map to cases 0
    ''' through 10 of ClickEnBotton.
    ''' </summary>
    Private Sub mnumedio1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnumedio1.Click
        ClickEnBotton(0)
    End Sub

    Private Sub mnumedio2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnumedio2.Click
        ClickEnBotton(1)
    End Sub

    Private Sub mnumedio3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnumedio3.Click
        ClickEnBotton(2)
    End Sub

    Private Sub mnumedio4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnumedio4.Click
        ClickEnBotton(3)
    End Sub

    Private Sub mnumedio5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnumedio5.Click
        ClickEnBotton(4)
    End Sub

    Private Sub mnumedio6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnumedio6.Click
        ClickEnBotton(5)
    End Sub

    Private Sub mnumedio7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnumedio7.Click
        ClickEnBotton(6)
    End Sub

    Private Sub mnumedio8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnumedio8.Click
        ClickEnBotton(7)
    End Sub

    Private Sub mnumedio9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnumedio9.Click
        ClickEnBotton(8)
    End Sub

    Private Sub mnumedio10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnumedio10.Click
        ClickEnBotton(9)
    End Sub

    Private Sub mnumedio11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnumedio11.Click
        ClickEnBotton(10)
    End Sub

    ''' <summary>
    ''' Focusing the button and then calling PerformClick runs that button's Click handler, so a
    ''' menu shortcut goes through the same InformarPago path as a mouse click. Values outside 0–10
    ''' match no case and do nothing beyond the tab check.
    ''' </summary>
    Public Sub ClickEnBotton(ByVal nnumber As Int16)
        ' In a credit sale, any shortcut other than 0 first moves TabFormasp to its first tab.
        ' Case 0 itself goes to tab 1.
        If nnumber <> 0 And lbltipodevenTa.Text = "Venta a Credito" Then
            Me.TabFormasp.SelectTab(0)
        End If
        Select Case nnumber
            Case 0
                Me.TabFormasp.SelectTab(1)
                r5.Focus()
            Case 1
                Me.btncash.Focus()
                Me.btncash.PerformClick()
            Case 2
                Me.btnespecial.Focus()
                Me.btnespecial.PerformClick()
            Case 3
                Me.btnothers.Focus()
                Me.btnothers.PerformClick()
            Case 4
                Me.btnpmovil.Focus()
                Me.btnpmovil.PerformClick()
            Case 5
                Me.btndebit.Focus()
                Me.btndebit.PerformClick()
            Case 6
                Me.btnvisa.Focus()
                Me.btnvisa.PerformClick()
            Case 7
                Me.btncheque.Focus()
                Me.btncheque.PerformClick()
            Case 8
                Me.btnsaldo.Focus()
                Me.btnsaldo.PerformClick()
            Case 9
                Me.btnrettax.Focus()
                Me.btnrettax.PerformClick()
            Case 10
                Me.btninternacional.Focus()
                Me.btninternacional.PerformClick()
        End Select

    End Sub

    ''' <summary>
    ''' The four due-date radios r5, r2, r3 and r4 select modes 0 to 3 of ChanguesFechistas in that
    ''' order.
    ''' </summary>
    Private Sub r5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles r5.CheckedChanged
        ChanguesFechistas(0)
    End Sub

    Private Sub r2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles r2.CheckedChanged
        ChanguesFechistas(1)
    End Sub

    Private Sub r3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles r3.CheckedChanged
        ChanguesFechistas(2)
    End Sub

    Private Sub r4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles r4.CheckedChanged
        ChanguesFechistas(3)
    End Sub

    Private Sub Nu1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nu1.ValueChanged
        ' The due date is the date parsed from Main.LblFecaja through EformatTime and CDate, plus
        ' Nu1.Value days; a value of 45 puts the label 45 days after that date. The Date result is
        ' converted to text on assignment.
        lblfechavence.Text = DateAdd(DateInterval.Day, Convert.ToDouble(Nu1.Value), CDate(EformatTime(Main.LblFecaja.Text)))

    End Sub

    Private Sub TabPage3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage3.Enter
        ' The guard makes re-entering the tab while the sale is already cash a no-op, so payments
        ' are cleared only on a real switch from credit to cash.
        If lbltipodevenTa.Text = "Venta de Contado" Then Exit Sub
        lbltipodevenTa.Text = "Venta de Contado"

        ClearPagos()
        SumaPagos()
    End Sub

    Private Sub TabPage4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage4.Enter
        ' Switching to credit resets the due date through mode 0, which re-enables Nu1. Unlike the
        ' cash tab, it does not call ClearPagos, so existing payments are kept.
        If lbltipodevenTa.Text = "Venta a Credito" Then Exit Sub
        lbltipodevenTa.Text = "Venta a Credito"

        ChanguesFechistas(0)
        SumaPagos()
    End Sub

    ''' <summary>
    ''' Nu1 is disabled first, and only mode 0 enables it again, so custom days can be typed only in
    ''' that mode. Modes 1, 2 and 3 fix 10, 15 and 30 days. Any other value leaves Nu1 disabled and
    ''' the label unchanged.
    ''' </summary>
    Public Sub ChanguesFechistas(ByVal al1 As Int16)
        Nu1.Enabled = False
        If al1 = 0 Then
            Nu1.Enabled = True
            lblfechavence.Text = DateAdd(DateInterval.Day, Convert.ToDouble(Nu1.Value), CDate(EformatTime(Main.LblFecaja.Text)))
            Exit Sub
        End If

        If al1 = 1 Then
            ' The label is written before Nu1.Value changes. If the value does change,
            ' Nu1_ValueChanged recomputes the same date from it, so both paths agree.
            lblfechavence.Text = DateAdd(DateInterval.Day, 10, CDate(EformatTime(Main.LblFecaja.Text)))
            Nu1.Value = 10
            Exit Sub
        End If

        If al1 = 2 Then
            lblfechavence.Text = DateAdd(DateInterval.Day, 15, CDate(EformatTime(Main.LblFecaja.Text)))
            Nu1.Value = 15
            Exit Sub
        End If

        If al1 = 3 Then
            lblfechavence.Text = DateAdd(DateInterval.Day, 30, CDate(EformatTime(Main.LblFecaja.Text)))
            Nu1.Value = 30
            Exit Sub
        End If
    End Sub

    Private Sub rbexacto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbexacto.CheckedChanged
        ' Only a check made while the radio has focus gets through, so setting Checked from code,
        ' as the toggle menu does, skips this clearing.
        If rbexacto.Focused = False Or rbexacto.Checked = False Then Exit Sub
        If AlertadePagoPrevio = 1 Then
            MsgBox("¡Existe un pago previo aprovado no se pueden cambiar las formas de pago!", MsgBoxStyle.Exclamation, "Medios de pagos aprobados parcialmente")
            ' Switching back to multiple also fires rbmultiple's handler, but rbexacto holds focus
            ' at that point, so that handler exits at its Focused test.
            rbmultiple.Checked = True
            Exit Sub
        End If
        'Primero hay que limpiar todo
        ClearPagos()
        ClearParametros()

        SumaPagos()
        Me.btncash.Focus()
    End Sub

    Private Sub rbmultiple_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbmultiple.CheckedChanged
        ' There is no Checked test here, so the handler also runs on uncheck while focused. With a
        ' prior approved payment it only warns; the mode change stands and the totals are
        ' recomputed.
        If rbmultiple.Focused = False Then Exit Sub
        If AlertadePagoPrevio = 1 Then
            MsgBox("¡Existe un pago previo aprovado no se pueden cambiar las formas de pago!", MsgBoxStyle.Exclamation, "Medios de pagos aprobados parcialmente")
        Else
            ClearPagos()
            ClearParametros()
        End If
        SumaPagos()
        Me.btncash.Focus()
    End Sub

    ''' <summary>
    ''' This toggle stops when AlertadePagoPrevio is 1 and does not call ClearParametros. Its own
    ''' ClearPagos runs after the radio change, whatever the radio handlers did.
    ''' </summary>
    Private Sub AlternarPagoExactoPagoMultipleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlternarPagoExactoPagoMultipleToolStripMenuItem.Click
        If AlertadePagoPrevio = 1 Then
            MsgBox("¡Existe un pago previo aprovado no se pueden cambiar las formas de pago!", MsgBoxStyle.Exclamation, "Medios de pagos aprobados parcialmente")
            Exit Sub
        End If
        If rbexacto.Checked = True Then
            rbmultiple.Checked = True
        Else
            rbexacto.Checked = True
        End If
        ClearPagos()
        SumaPagos()
        Me.btncash.Focus()
    End Sub

    ''' <summary>
    ''' The button handlers pass InformarPago codes that differ from the label indices: cash 0,
    ''' debit 1, credit 2, balance 6, cheque 7, others 8, retention 9, mobile 10, especial 11,
    ''' international 12. No handler in this file passes 3, 4 or 5, and those values would skip
    ''' every branch and run only the closing bookkeeping.
    ''' </summary>
    Private Sub btncash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncash.Click
        InformarPago(0)
    End Sub

    Private Sub btndebit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndebit.Click
        InformarPago(1)
    End Sub

    Private Sub btnvisa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnvisa.Click
        InformarPago(2)
    End Sub

    Private Sub btnsaldo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsaldo.Click
        ' An empty, non-numeric or zero balance makes the button do nothing, so InformarPago(6)
        ' never reads a bad value from lbltotalafavor.
        If IsNumeric(lbltotalafavor.Text) = False Then Exit Sub
        If CDbl(lbltotalafavor.Text) = 0.0 Then Exit Sub
        InformarPago(6)
    End Sub

    Private Sub btnpmovil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpmovil.Click
        InformarPago(10)
    End Sub

    Private Sub btncheque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncheque.Click
        InformarPago(7)
    End Sub

    Private Sub btnothers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnothers.Click
        InformarPago(8)
    End Sub

    Private Sub btnrettax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrettax.Click
        InformarPago(9)
    End Sub

    Private Sub btnespecial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnespecial.Click
        InformarPago(11)
    End Sub

    Private Sub btninternacional_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btninternacional.Click
        InformarPago(12)
    End Sub

    ''' <summary>
    ''' Each payment button turns maroon while it has focus, and its LostFocus handler below turns
    ''' it black again.
    ''' </summary>
    Private Sub btncash_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btncash.GotFocus
        Me.btncash.ForeColor = Drawing.Color.Maroon
    End Sub

    Private Sub btndebit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndebit.GotFocus
        Me.btndebit.ForeColor = Drawing.Color.Maroon
    End Sub

    Private Sub btnvisa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnvisa.GotFocus
        Me.btnvisa.ForeColor = Drawing.Color.Maroon
    End Sub

    Private Sub btnsaldo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnsaldo.GotFocus
        Me.btnsaldo.ForeColor = Drawing.Color.Maroon
    End Sub

    Private Sub btncheque_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btncheque.GotFocus
        Me.btncheque.ForeColor = Drawing.Color.Maroon
    End Sub

    Private Sub btnothers_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnothers.GotFocus
        Me.btnothers.ForeColor = Drawing.Color.Maroon
    End Sub

    Private Sub btnrettax_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnrettax.GotFocus
        Me.btnrettax.ForeColor = Drawing.Color.Maroon
    End Sub

    Private Sub btnespecial_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnespecial.GotFocus
        Me.btnespecial.ForeColor = Drawing.Color.Maroon
    End Sub

    Private Sub btnpmovil_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnpmovil.GotFocus
        Me.btnpmovil.ForeColor = Drawing.Color.Maroon
    End Sub

    Private Sub btninternacional_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btninternacional.GotFocus
        Me.btninternacional.ForeColor = Drawing.Color.Maroon
    End Sub

    Private Sub btncash_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btncash.LostFocus
        Me.btncash.ForeColor = Drawing.Color.Black
    End Sub

    Private Sub btndebit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndebit.LostFocus
        Me.btndebit.ForeColor = Drawing.Color.Black
    End Sub

    Private Sub btnvisa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnvisa.LostFocus
        Me.btnvisa.ForeColor = Drawing.Color.Black
    End Sub

    Private Sub btnsaldo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnsaldo.LostFocus
        Me.btnsaldo.ForeColor = Drawing.Color.Black
    End Sub

    Private Sub btncheque_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btncheque.LostFocus
        Me.btncheque.ForeColor = Drawing.Color.Black
    End Sub

    Private Sub btnothers_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnothers.LostFocus
        Me.btnothers.ForeColor = Drawing.Color.Black
    End Sub

    Private Sub btnrettax_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnrettax.LostFocus
        Me.btnrettax.ForeColor = Drawing.Color.Black
    End Sub

    Private Sub btnespecial_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnespecial.LostFocus
        Me.btnespecial.ForeColor = Drawing.Color.Black
    End Sub

    Private Sub btnpmovil_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnpmovil.LostFocus
        Me.btnpmovil.ForeColor = Drawing.Color.Black
    End Sub

    Private Sub btninternacional_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btninternacional.LostFocus
        Me.btninternacional.ForeColor = Drawing.Color.Black
    End Sub

    ''' <summary>
    ''' In exact mode the chosen method receives the whole lblfinal amount; debit, credit, cheque,
    ''' others, mobile, especial and international also open their detail dialog with a mode
    ''' argument of 1. In multiple mode nothing is cleared, and each method opens its dialog with 0
    ''' in that position to record a part payment. Debit and credit share Tpay_CardsAll and differ
    ''' only in its first argument (0 or 1), and others and international share tpay_others the same
    ''' way.
    ''' </summary>
    Private Sub InformarPago(ByVal ilo As Int16)
        'Si es exacto
        If rbexacto.Checked = True Then

            'Si es el mismo medio que ya se uso no hay que puedo borrar el anterior

            If LblUltimoPago.Tag <> ilo Then
                ' This clear runs only when the method differs from the one stored in
                ' LblUltimoPago.Tag. Choosing the same method again keeps its previously entered
                ' details.
                ClearPagos()
                ClearParametros()
            End If
            ' CheckIGTF and SumaPagos run before any branch reads lblfinal, and every exact branch
            ' copies that value.
            CheckIGTF()
            SumaPagos()

            'Efectivo
            If ilo = 0 Then
                FuncionesEspecialesByCountry()
                lblcash.Text = Me.lblfinal.Text
                lblpgo.Text = DevMedioPagoSTR(1)
            End If

            '1 Debito
            If ilo = 1 Then
                FuncionesEspecialesByCountry()
                lbltdebit.Text = Me.lblfinal.Text
                lblpgo.Text = DevMedioPagoSTR(2)
                Tpay_CardsAll.SerieAccionesLocales(0, 0, 1, CDbl(lblfinal.Text), CDbl(lblpagado.Text), lbldet_tdebit.Text, 0, SienlaceVpos, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                Tpay_CardsAll.ShowDialog()
            End If

            '2 credito
            If ilo = 2 Then
                FuncionesEspecialesByCountry()
                lbltcredit.Text = Me.lblfinal.Text
                lblpgo.Text = DevMedioPagoSTR(3)

                Tpay_CardsAll.SerieAccionesLocales(1, 0, 1, CDbl(lblfinal.Text), CDbl(lblpagado.Text), lbldet_tcredit.Text, 0, SienlaceVpos, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                Tpay_CardsAll.ShowDialog()
            End If

            '6 saldo a favor

            If ilo = 6 Then
                FuncionesEspecialesByCountry()
                ' The total balance must cover the final amount. If part A alone covers it,
                ' lblafav1 takes the amount with no dialog; otherwise the dialog splits it across
                ' parts A, B and C. For example, with total 100, A 60 and final 80, A falls short
                ' and the dialog opens. If the total is short, only a warning is shown and lblpgo
                ' keeps its old text.
                If CDbl(Me.lbltotalafavor.Text) >= CDbl(Me.lblfinal.Text) Then
                    If CDbl(Me.lblafavorA.Text) >= CDbl(Me.lblfinal.Text) Then
                        lblafav1.Text = Me.lblfinal.Text
                    Else
                        SaldoaFavAll.GetInfoPaid(ilo, 0, False, "", CDbl(lblafavorA.Text), CDbl(lblafavorB.Text), CDbl(lblafavorC.Text), DevMedioPagoSTR(7))
                        SaldoaFavAll.ShowDialog()
                    End If
                    lblpgo.Text = DevMedioPagoSTR(7)
                Else
                    MsgBox("¡No hay suficiente saldo a Favor para cubrir todo el pago!", MsgBoxStyle.Exclamation, "Saldo a Favor inferior al total en " & Mone.ToString)
                End If
            End If

            'cheque
            If ilo = 7 Then
                FuncionesEspecialesByCountry()
                lblcheque.Text = Me.lblfinal.Text
                lblpgo.Text = DevMedioPagoSTR(6)
                tpay_cheque.SerieAccionesLocales(0, 1, CDbl(lblfinal.Text), CDbl(lblpagado.Text), lbldet_cheques.Text)
                tpay_cheque.ShowDialog()
            End If

            'otros
            If ilo = 8 Then
                FuncionesEspecialesByCountry()
                lblpgo.Text = DevMedioPagoSTR(4)
                lblotros.Text = lblfinal.Text
                tpay_others.SerieAcciLocalDepTrans(Me.Name, 0, 1, CDbl(lblfinal.Text), CDbl(lblpagado.Text), 0.0, lbldet_otrnacional.Text, "", SienlaceVpos, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                tpay_others.ShowDialog()
            End If

            '9 retecion xi atx
            If ilo = 9 Then
                FuncionesEspecialesByCountry()
                ' Retention in exact mode only copies the amount and sets the name; no dialog
                ' opens.
                lblpgo.Text = DevMedioPagoSTR(8)
                Me.lblreteniva.Text = Me.lblfinal.Text

            End If


            '10 punto Movil
            If ilo = 10 Then
                FuncionesEspecialesByCountry()
                lblpmovil.Text = lblfinal.Text
                lblpgo.Text = DevMedioPagoSTR(9)
                Tpay_pmovil.SerieAccionesLocales(0, 1, CDbl(lblfinal.Text), CDbl(lblpagado.Text), lbldet_pmovil.Text, 0, SienlaceVpos, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                Tpay_pmovil.ShowDialog()
            End If

            '11 saldo en divisas, dolares o euros
            If ilo = 11 Then
                FuncionesEspecialesByCountry()
                ' Especial and international call CheckIGTF again after their amount label is set
                ' and SumaPagos after the dialog, so the totals reflect what the dialog recorded.
                lblpgo.Text = DevMedioPagoSTR(5)
                lblespecial.Text = lblfinal.Text
                CheckIGTF()
                tpay_moneydif.SerieAcciLocalDepTrans(0, 1, CDbl(lblfinal.Text), CDbl(lblpagado.Text), lbldet_especial.Text, 0)
                tpay_moneydif.ShowDialog()
                SumaPagos()
            End If

            '12 pagos internacionales

            If ilo = 12 Then
                FuncionesEspecialesByCountry()
                lblpgo.Text = DevMedioPagoSTR(12)
                lblinternacional.Text = lblfinal.Text
                CheckIGTF()
                tpay_others.SerieAcciLocalDepTrans(Me.Name, 1, 1, CDbl(lblfinal.Text), CDbl(lblpagado.Text), 0.0, lbldet_internacional.Text, "", SienlaceVpos, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                tpay_others.ShowDialog()
                SumaPagos()
            End If

        Else

            'Si el pago es mixto

            lblpgo.Text = DevMedioPagoSTR(10) 'mixto

            ' lblpgo has just been set to the mixed label. Branches 7, 11, 8 and 12 overwrite it
            ' with their own name, so LblUltimoPago shows that method instead of the mixed label.
            If ilo = 0 Then
                ' Cash and retention (code 9) in multiple mode go through checkpaid with the
                ' amount already in lblcash or lblreteniva as the starting value; retention also
                ' passes lblreteniva.Tag.
                checkpaid.GetInfoPaid(ilo, 0, False, "", CDbl(lblcash.Text), DevMedioPagoSTR(1), 0)
                checkpaid.ShowDialog()
            End If


            If ilo = 1 Then
                Tpay_CardsAll.SerieAccionesLocales(0, 0, 0, CDbl(lblfinal.Text), CDbl(lblpagado.Text), lbldet_tdebit.Text, 0, SienlaceVpos, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                Tpay_CardsAll.ShowDialog()
            End If

            If ilo = 2 Then
                Tpay_CardsAll.SerieAccionesLocales(1, 0, 0, CDbl(lblfinal.Text), CDbl(lblpagado.Text), lbldet_tcredit.Text, 0, SienlaceVpos, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                Tpay_CardsAll.ShowDialog()
            End If

            '6 saldo a favor

            If ilo = 6 Then
                SaldoaFavAll.GetInfoPaid(ilo, 0, False, "", CDbl(lblafavorA.Text), CDbl(lblafavorB.Text), CDbl(lblafavorC.Text), DevMedioPagoSTR(7))
                SaldoaFavAll.ShowDialog()
            End If

            'cheque
            If ilo = 7 Then
                lblpgo.Text = DevMedioPagoSTR(6)
                tpay_cheque.SerieAccionesLocales(0, 0, CDbl(lblfinal.Text), CDbl(lblpagado.Text), lbldet_cheques.Text)
                tpay_cheque.ShowDialog()
            End If

            'retencion

            If ilo = 9 Then
                checkpaid.GetInfoPaid(ilo, 0, False, Me.lblreteniva.Tag, CDbl(lblreteniva.Text), DevMedioPagoSTR(8), 0)
                checkpaid.ShowDialog()
            End If

            '10 Pago Movil

            If ilo = 10 Then
                Tpay_pmovil.SerieAccionesLocales(0, 0, CDbl(lblfinal.Text), CDbl(lblpagado.Text), lbldet_pmovil.Text, 0, SienlaceVpos, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                Tpay_pmovil.ShowDialog()
            End If

            'especial
            If ilo = 11 Then
                lblpgo.Text = DevMedioPagoSTR(5)
                tpay_moneydif.SerieAcciLocalDepTrans(0, 0, CDbl(lblfinal.Text), CDbl(lblpagado.Text), lbldet_especial.Text, 0)
                tpay_moneydif.ShowDialog()
                CheckIGTF()
                SumaPagos()
            End If

            If ilo = 8 Then
                lblpgo.Text = DevMedioPagoSTR(4)
                ' Multiple mode passes the amount already in lblotros (or lblinternacional below),
                ' where the exact branch passes 0.0, so the dialog starts from what was entered
                ' before.
                tpay_others.SerieAcciLocalDepTrans(Me.Name, 0, 0, CDbl(lblfinal.Text), CDbl(lblpagado.Text), CDbl(lblotros.Text), lbldet_otrnacional.Text, "", SienlaceVpos, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                tpay_others.ShowDialog()
            End If

            'Internacional
            If ilo = 12 Then
                lblpgo.Text = DevMedioPagoSTR(12)
                tpay_others.SerieAcciLocalDepTrans(Me.Name, 1, 0, CDbl(lblfinal.Text), CDbl(lblpagado.Text), CDbl(lblinternacional.Text), lbldet_internacional.Text, "", SienlaceVpos, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                tpay_others.ShowDialog()
                CheckIGTF()
                SumaPagos()
            End If

        End If

        LblUltimoPago.Text = "Pago: " & lblpgo.Text
        LblUltimoPago.Tag = ilo
        ' CheckIGTF runs between two SumaPagos calls, so the totals are recomputed both before and
        ' after it.
        SumaPagos()
        CheckIGTF()
        SumaPagos()

        ' Focus moves to txtrifcaja only once paid reaches the final amount; for example, paid 50
        ' against final 50 moves it, while paid 49.99 leaves focus where it was.
        If CDbl(lblpagado.Text) >= CDbl(lblfinal.Text) Then
            txtrifcaja.Focus()
        End If
    End Sub
End Class
