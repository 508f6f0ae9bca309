' Collects one or more credit or debit card payments as rows in the grid db1 and sends them back
' to the calling payment form. The caller first calls SerieAccionesLocales with the card type,
' caller key, close rule, amount due, amount already paid, earlier rows and exchange rate. That
' call rebuilds the grid, loads the bank accounts and prefills the remaining amount. mnuadd
' appends rows, btnedit and btnremove take them out, and SumaTrans keeps the total labels in step
' after each change. mnuisok checks the total against masmount, serializes the rows into the
' labels of Pagos, PagoCtrl or Egresosmultip, and closes the form.
Imports Selvitix.ModMain

Public Class Tpay_CardsAll
    ''' <summary>
    ''' When this is 1, mnuisok rejects a positive total that is below masmount and also a total
    ''' above it.
    ''' </summary>
    Dim CerrarsiFalta As Int16
    ''' <summary>
    ''' Amount due, set by SerieAccionesLocales; the grid total plus PagadoTot is measured against
    ''' it.
    ''' </summary>
    Dim masmount As Double
    ''' <summary>
    ''' Amount already paid by other means; it is added to the grid total when the remaining amount
    ''' is worked out.
    ''' </summary>
    Dim PagadoTot As Double
    ''' <summary>
    ''' Index of the grid row chosen through hacer; btnedit and btnremove act on this row.
    ''' </summary>
    Dim slrow As Integer
    ''' <summary>
    ''' 0, 1 and 3 pick the form that mnuisok writes to; 0 and 1 also pick the window title; 2 with
    ''' masmount 0 skips the over-total check.
    ''' </summary>
    Dim AquienLlamo As Int16
    ''' <summary>
    ''' 0 means debit; any other value takes the credit branches, and SerieAccionesLocales fills the
    ''' credit card list only for 1.
    ''' </summary>
    Dim TipoCard As Int16
    Dim mefaltatanto As Double = 0
    ''' <summary>
    ''' Starts as the ModMain collection rate for Monex1 and is replaced by ntasaa in
    ''' SerieAccionesLocales; GetCambioTasaAqui returns it for Monex1.
    ''' </summary>
    Dim MaintasaA As Double = ModMain.DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString)
    ''' <summary>
    ''' Fills the currency list, selects the base currency and clears the chosen bank; lblaprueba
    ''' ends up as "Por Aprobar".
    ''' </summary>
    Private Sub Transdep_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label17.BackColor = ModMain.MyColorDordaBex
        Dev_Moneda_ListAdd(cmbmoneda)
        cmbmoneda.Text = ModMain.Mone.ToString
        lblaprueba.Text = ""
        Label2.Text = "Total General " + ModMain.Mone.ToString
        lblaprueba.Text = "Por Aprobar"
        cmbcards.Enabled = False
        lblidbanco1.Text = 0
        lblbanco1.Text = ""
    End Sub
    Private Sub Transdep_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Debit goes straight to the amount; credit goes to the amount when the Merchant link is
        ' on, otherwise to the card list.
        If TipoCard = 0 Then
            txtc1.Focus()
        Else
            If Val(LblMerchant.Tag) = 1 Then
                txtc1.Focus()
            Else
                cmbcards.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads the account list for the selected currency and disables it when no account matches
    ''' or the load fails.
    ''' </summary>
    Public Sub RechargData()
        If CArgaLosBancoseInstr(cmbcuenta1, cmbmoneda.Text) = True Then
            cmbcuenta1.Enabled = True
        Else
            cmbcuenta1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The combo passed in is cleared first, so on any failure it is left empty; the new ComboBox
    ''' is replaced by slo straight away. Returns True only when at least one bank row was added.
    ''' </summary>
    Friend Function CArgaLosBancoseInstr(slo As Object, Nmoneda As String) As Boolean
        Dim ftel1 As New ComboBox
        ftel1 = slo
        ftel1.Items.Clear()
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            ' Return Nothing in a Boolean function gives False, so a failed connection reads like
            ' "no accounts".
            Return Nothing
        End If
        If Nmoneda = "" Then Nmoneda = Mone.ToString 'moneda
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Selects only banks marked instru1 = 1 whose currency id matches the named currency.
        MyCommand.CommandText = "select bid,bcuenta,bbanco,bmoneid from banco where instru1=1 and bmoneid=" & DevMonedaID(Nmoneda) & "; "
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To MyData.Rows.Count - 1
                    ' Each item reads "bid - first 7 chars of bbanco - bcuenta -currency".
                    ' cmbcuenta1_SelectedIndexChanged takes the fields back after splitting on
                    ' " - " and then " -".
                    ftel1.Items.Add(MyData.Rows(i).Item("bid").ToString & " - " & Strings.Left(MyData.Rows(i).Item("bbanco").ToString, 7) & " - " & MyData.Rows(i).Item("bcuenta").ToString & " -" & DevMonedaSTR(Val(MyData.Rows(i).Item("bmoneid").ToString)))
                Next
                CN_Close(CoN)
                Return True
            Else
                CN_Close(CoN)
                Return False
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Entry point that callers use to set up the form before it is used. The result comes from
    ''' Return Nothing, so callers always get False.
    ''' </summary>
    Friend Function SerieAccionesLocales(tipocardo As Int16, ikey As Int16, ilo As Int16, monto As Double, yapagado As Double, datoslin As String, ingresoEgreso As Int16, SienlaceVpos As Integer, ntasaa As Double) As Boolean
        TipoCard = tipocardo
        AquienLlamo = ikey
        CerrarsiFalta = ilo
        masmount = monto
        MaintasaA = ntasaa
        PagadoTot = yapagado
        ' The grid must be rebuilt before the remaining amount below is computed, because that
        ' reads lbltotalTarjetas as set by AddlaList.
        AddlaList(datoslin)
        cmbcards.Items.Clear()
        RechargData()
        ' Credit offers four brands and lets the user choose; debit has one fixed entry and the
        ' list is locked.
        If TipoCard = 1 Then
            cmbcards.Items.Add("Visa")
            cmbcards.Items.Add("Master Card")
            cmbcards.Items.Add("American Express")
            cmbcards.Items.Add("Otra")
            cmbcards.Text = "Visa"
            cmbcards.Enabled = True
            cmbcards.Focus()
            If ikey = 0 Then
                Text = "T. Crédito - Cliente"
            ElseIf ikey = 1 Then
                Text = "T. Crédito - Proveedor"
            End If
        Else
            cmbcards.Items.Add("Débito")
            cmbcards.Text = "Débito"
            cmbcards.Enabled = False
            txtc1.Focus()
            If ikey = 0 Then
                Text = "T. Débito - Cliente"
            ElseIf ikey = 1 Then
                Text = "T. Debito - Proveedor"
            End If
        End If
        ' Starts with the Merchant link off and turns it on only when SienlaceVpos is 1,
        ' ingresoEgreso is 0 and YesVpos is not 3; the inner If repeats the outer test, so it
        ' always holds here.
        ChangeMerchan(False)
        If SienlaceVpos = 1 And ingresoEgreso = 0 Then 'si esta activo el bool de Vpos , ingreso o egreso  y la version del Sitema no es Final
            If YesVpos <> 3 Then
                If SienlaceVpos = 1 And ingresoEgreso = 0 Then 'si esta activo el bool de Vpos , ingreso o egreso  y la version del Sitema no es Final
                    ChangeMerchan(True)
                    TlMerch.Enabled = True
                End If
            End If
        End If

        Dim asd As Double
        ' Remaining = masmount - (grid total + PagadoTot). With 1000 due, 300 in the grid and 200
        ' paid, 500 is prefilled; a zero or negative result leaves the fields as they were.
        asd = My_Formati(masmount - (CDbl(lbltotalTarjetas.Text) + PagadoTot), DecTot, 0)
        If asd > 0 Then
            txtc1.Text = asd
            lblelmontobs.Text = asd
        End If
        ' txtc1.Tag keeps the amount in the base currency; cmbmoneda_SelectedIndexChanged converts
        ' from it.
        txtc1.Tag = txtc1.Text
        Return Nothing
    End Function
    ''' <summary>
    ''' Rebuilds the nine columns and loads rows from "|"-terminated records of "*"-separated fields
    ''' in column order, the same format mnuisok writes. An empty string leaves an empty grid with
    ''' total 0, and any parse error is swallowed.
    ''' </summary>
    Private Sub AddlaList(elclist As String)
        lbltotalTarjetas.Text = 0
        db1.Columns.Clear()
        db1.Rows.Clear()
        db1.Columns.Add(0, "Tipo")
        db1.Columns.Add(1, "Monto " + ModMain.Mone.ToString)
        db1.Columns.Add(2, "Referencia")
        db1.Columns.Add(3, "Status")
        db1.Columns.Add(4, "Respuesta")
        db1.Columns.Add(5, "Moneda")
        db1.Columns.Add(6, "MontoMoneda")
        db1.Columns.Add(7, "ID Banco")
        db1.Columns.Add(8, "Banco")
        db1.Columns(3).Width = 65
        db1.Columns(4).Visible = False
        db1.Columns(6).Visible = False
        db1.Columns(5).Width = 50
        Try
            If elclist = "" Then Exit Sub
            Dim s1() As String = Split(elclist, "|", , CompareMethod.Binary)
            Dim i As Integer
            ' Each record ends with "|", so the last split item is empty and is skipped. For
            ' example, "A*1|B*2|" splits into three items and only items 0 and 1 are read.
            For i = LBound(s1) To UBound(s1) - 1
                ' The "********" padding guarantees at least nine fields, so s(0) to s(8) exist even
                ' for a short record. For example, "Visa*100" becomes "Visa*100********" and splits
                ' into ten items. All nine fields are loaded into the grid.
                Dim s() As String = Split(s1(i) & "********", "*", , CompareMethod.Binary)
                db1.Rows.Add(s(0), s(1), s(2), s(3), s(4), s(5), s(6), s(7), s(8))
            Next
            SumaTrans()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Column 1, the base-currency amount, is added to the grand total when it is numeric. Column 6
    ''' is added to a per-currency sum picked by the code in column 5, which may be Mone, Monex1 or
    ''' Monex2. Rows in any other currency count only in the grand total.
    ''' </summary>
    Private Sub SumaTrans()
        Dim i As Integer
        Dim totaltrans As Double
        Dim rY As Double
        Dim rZ As Double
        Dim rZ2 As Double
        For i = 0 To db1.Rows.Count - 1
            If IsNumeric(db1.Item(1, i).Value) Then
                totaltrans = totaltrans + db1.Item(1, i).Value
            End If

            If db1.Item(5, i).Value = ModMain.Mone.ToString Then
                rY += db1.Item(6, i).Value
            End If
            If db1.Item(5, i).Value = ModMain.Monex1.ToString Then
                rZ += db1.Item(6, i).Value
            End If
            If db1.Item(5, i).Value = ModMain.Monex2.ToString Then
                rZ2 += db1.Item(6, i).Value
            End If
        Next
        lbltotalTarjetas.Text = ModMain.My_Formati(totaltrans, ModMain.DecTot, 0)
        lblFull0.Text = ModMain.My_Formati(rY, ModMain.DecTot, 0)
        lblFull1.Text = ModMain.My_Formati(rZ, ModMain.DecTot, 0)
        lblFull2.Text = ModMain.My_Formati(rZ2, ModMain.DecTot, 0)
    End Sub
    ''' <summary>
    ''' Updates the base-currency figure from the typed amount and enables adding once the amount is
    ''' positive; it never disables the add controls.
    ''' </summary>
    Private Sub Istok()
        Dim FCambio As Double = 0

        If IsNumeric(txtc1.Text) Then FCambio = CDbl(txtc1.Text)
        MoneyCalcular(FCambio, cmbmoneda.Text)
        If FCambio > 0 Then
            btnagree.Enabled = True
            mnuadd.Enabled = True
        End If
    End Sub

    Private Sub cmbcards_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbcards.KeyPress
        ' Blocks every key except Enter, so the card type can only be picked from the list; Enter
        ' moves on to the currency.
        Select Case AscW(e.KeyChar)
            Case 13
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then
            cmbmoneda.Focus()
        End If
    End Sub
    Private Sub cmbmoneda_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbmoneda.KeyPress
        ' Same filter for the currency list; Enter moves on to the amount.
        Select Case AscW(e.KeyChar)
            Case 13
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then
            txtc1.Focus()
        End If
    End Sub

    Private Sub cmbcards_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbcards.SelectedIndexChanged
        ' Runs only on user changes, so Text set by code (SerieAccionesLocales, btnedit) does not
        ' trigger Istok.
        If cmbcards.Focused = False Then Exit Sub
        Istok()
    End Sub

    Private Sub btnremove_Click(sender As Object, e As EventArgs) Handles tlremove.Click
        If db1.Rows.Count = 0 Then Exit Sub
        ' Approved rows are locked only while the Merchant link is on.
        If db1.Item(3, slrow).Value = "Aprobado" And Val(LblMerchant.Tag) = 1 Then
            MsgBox("¡No puede eliminar un registro previamente Aprobado!",
                         MsgBoxStyle.Exclamation, "Imposible modificar registro")
            Exit Sub
        End If
        If db1.Rows.Count = 1 Then
            db1.Rows.Clear()
        Else
            db1.Rows.RemoveAt(slrow)
        End If
        ' Totals are recomputed and the row buttons stay disabled until hacer runs again, because
        ' slrow may now point to another row or past the end.
        SumaTrans()
        tledit.Enabled = False
        tlremove.Enabled = False
    End Sub

    ''' <summary>
    ''' Moves the row back into the inputs and deletes it from the grid, so it stays out of the
    ''' totals until mnuadd adds it again. The Tag gets the base amount from column 1 and the text
    ''' gets the currency amount from column 6.
    ''' </summary>
    Private Sub btnedit_Click(sender As Object, e As EventArgs) Handles tledit.Click
        If db1.Rows.Count = 0 Then Exit Sub
        If db1.Item(3, slrow).Value = "Aprobado" And Val(LblMerchant.Tag) = 1 Then
            MsgBox("¡No puede editar un registro previamente Aprobado!",
                         MsgBoxStyle.Exclamation, "Imposible modificar registro")
            Exit Sub
        End If
        cmbcards.Text = db1.Item(0, slrow).Value
        txtref.Text = db1.Item(2, slrow).Value
        txtc1.Text = CDbl(db1.Item(6, slrow).Value)
        ' The currency is set after the amount, and its change handler exits when the list is not
        ' focused, so the loaded amount is not converted again.
        cmbmoneda.Text = db1.Item(5, slrow).Value
        txtc1.Tag = CDbl(db1.Item(1, slrow).Value)
        lblelmontobs.Text = CDbl(db1.Item(1, slrow).Value)

        lblidbanco1.Text = Val(db1.Item(7, slrow).Value)
        lblbanco1.Text = db1.Item(8, slrow).Value
        If db1.Rows.Count = 1 Then
            db1.Rows.Clear()
        Else
            db1.Rows.RemoveAt(slrow)
        End If
        SumaTrans()
        tledit.Enabled = False
        tlremove.Enabled = False

        txtc1.Focus()
        Istok()
    End Sub
    ''' <summary>
    ''' Records the current grid row for edit and remove, and enables both.
    ''' </summary>
    Private Sub hacer()
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
        tlremove.Enabled = True
        tledit.Enabled = True
    End Sub
    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        hacer()
    End Sub
    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        ' The Click that comes before a double-click has already set slrow through hacer.
        If db1.Rows.Count = 0 Then Exit Sub
        tledit.Enabled = True
        tledit.PerformClick()
    End Sub

    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles db1.KeyUp
        hacer()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Button1 and btnagree forward to the menu items, so buttons and menu share one path;
        ' mnuadd also reaches mnuisok through Button1 once the amount is fully covered.
        mnuisok.PerformClick()
    End Sub
    Private Sub btnagree_Click(sender As Object, e As EventArgs) Handles btnagree.Click
        mnuadd.PerformClick()
    End Sub

    Private Sub Txtref_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtref.KeyPress
        ' The reference accepts only backspace, Enter, comma, period and digits; Enter adds the
        ' row when adding is enabled.
        If AscW(e.KeyChar) = 8 Or AscW(e.KeyChar) = 13 Or
            AscW(e.KeyChar) = 44 Or AscW(e.KeyChar) = 46 Or
            (AscW(e.KeyChar) >= 48 And AscW(e.KeyChar) <= 57) Then
        Else
            e.KeyChar = ""
        End If
        If e.KeyChar = Chr(13) Then
            Istok()
            If btnagree.Enabled = True Then
                btnagree.PerformClick()
            End If
        End If
    End Sub

    Private Sub Txtref_TextChanged(sender As Object, e As EventArgs) Handles txtref.TextChanged
        If txtref.Focused = False Then Exit Sub
        Istok()
    End Sub
    Private Sub Txtmonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtc1.KeyPress
        ' Either separator key is replaced by the character from ModMain.Cambiadecimales before
        ' the same digit filter is applied.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(ModMain.Cambiadecimales(e.KeyChar))
        If AscW(e.KeyChar) = 8 Or AscW(e.KeyChar) = 13 Or
            AscW(e.KeyChar) = 44 Or AscW(e.KeyChar) = 46 Or
            (AscW(e.KeyChar) >= 48 And AscW(e.KeyChar) <= 57) Then
        Else
            e.KeyChar = ""
        End If

        ' Enter moves to the account list if it is enabled, else to the reference, else adds the
        ' row directly.
        If e.KeyChar = Chr(13) Then
            If cmbcuenta1.Enabled = True Then
                cmbcuenta1.Focus()
            Else
                If txtref.Enabled = True Then
                    txtref.Focus()
                Else
                    If btnagree.Enabled = True Then
                        ToolStrip1.Focus()
                        btnagree.PerformClick()
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub Txtc1_TextChanged(sender As Object, e As EventArgs) Handles txtc1.TextChanged
        If txtc1.Focused = False Then Exit Sub
        Istok()
    End Sub
    ''' <summary>
    ''' Tag 1 or 0 is the Merchant flag that other handlers read with Val. When it is on, the
    ''' reference box is disabled, approved rows are locked and new rows stay "Por Aprobar". It also
    ''' re-applies the card list state from TipoCard.
    ''' </summary>
    Sub ChangeMerchan(na As Boolean)
        If na = True Then
            LblMerchant.Tag = 1
            LblMerchant.Text = "Merchant"
            txtref.Enabled = False
        Else
            LblMerchant.Tag = 0
            LblMerchant.Text = "Off"
            txtref.Enabled = True
        End If
        If TipoCard = 0 Then
            cmbcards.Enabled = False
        Else
            cmbcards.Enabled = True
        End If
    End Sub
    Private Sub cmbmoneda_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmoneda.SelectedIndexChanged
        ' Runs only when the user changes the currency. The base amount in txtc1.Tag is shown
        ' as-is for the base currency; otherwise it is divided by GetCambioTasaAqui, which returns
        ' 0 only for the base currency, so the division never sees that 0.
        If cmbmoneda.Focused = False Then Exit Sub
        Dim mbase As Double = 0
        If IsNumeric(txtc1.Tag) Then mbase = txtc1.Tag
        If cmbmoneda.Text = Mone.ToString Then
            txtc1.Text = mbase
        Else
            ' This converts the base amount into the selected currency by dividing by the rate.
            ' For example, 700 / 35 = 20. Monex1 uses MaintasaA; any other currency uses its own
            ' collection rate.
            txtc1.Text = mbase / GetCambioTasaAqui(cmbmoneda.Text)
        End If
        ' Reloads accounts for the new currency, then recomputes the base-currency figure from the
        ' converted amount.
        RechargData()
        MoneyCalcular(txtc1.Text, cmbmoneda.Text)
    End Sub

    ''' <summary>
    ''' ntasa is a currency name; its collection rate comes from DevMonedaValorcambioDeCobroDBL, not
    ''' MaintasaA, even for Monex1.
    ''' </summary>
    Public Sub MoneyCalcular(nmonto As Double, ntasa As String)
        lblelmontobs.Text = My_Formati(ModMain.PriceInDifMoneyUPS(nmonto, DevMonedaValorcambioDeCobroDBL(ntasa)), ModMain.DecTot, 1)
    End Sub
    ''' <summary>
    ''' The GotFocus and LostFocus handlers highlight the active enabled field in LemonChiffon and
    ''' restore the window colour on leaving.
    ''' </summary>
    Private Sub cmbcards_LostFocus(sender As Object, e As EventArgs) Handles cmbcards.LostFocus
        If cmbcards.Enabled = True Then
            cmbcards.BackColor = SystemColors.Window
        End If
    End Sub
    Private Sub cmbcards_GotFocus(sender As Object, e As EventArgs) Handles cmbcards.GotFocus
        If cmbcards.Enabled = True Then
            cmbcards.BackColor = Color.LemonChiffon
        End If
    End Sub

    Private Sub cmbmoneda_LostFocus(sender As Object, e As EventArgs) Handles cmbmoneda.LostFocus
        If cmbmoneda.Enabled = True Then
            cmbmoneda.BackColor = SystemColors.Window
        End If
    End Sub
    Private Sub cmbmoneda_GotFocus(sender As Object, e As EventArgs) Handles cmbmoneda.GotFocus
        If cmbmoneda.Enabled = True Then
            cmbmoneda.BackColor = Color.LemonChiffon
        End If
    End Sub
    Private Sub Txtc1_LostFocus(sender As Object, e As EventArgs) Handles txtc1.LostFocus
        If txtc1.Enabled = True Then
            txtc1.BackColor = SystemColors.Window
        End If
    End Sub
    Private Sub Txtc1_GotFocus(sender As Object, e As EventArgs) Handles txtc1.GotFocus
        ' Selects the text so typing replaces it, and re-checks whether adding can be enabled.
        SeleccionarTextIn(txtc1)
        Istok()
    End Sub
    Private Sub Txtref_LostFocus(sender As Object, e As EventArgs) Handles txtref.LostFocus
        If txtref.Enabled = True Then
            txtref.BackColor = SystemColors.Window
        End If
    End Sub
    Private Sub Txtref_GotFocus(sender As Object, e As EventArgs) Handles txtref.GotFocus
        SeleccionarTextIn(txtref)
        Istok()
    End Sub

    ''' <summary>
    ''' The base currency gives Nothing, which is 0 as a Double; Monex1 uses the rate passed to
    ''' SerieAccionesLocales; any other currency uses the ModMain collection rate.
    ''' </summary>
    Function GetCambioTasaAqui(ltx As String) As Double
        If ltx = ModMain.Mone.ToString Then
            Return Nothing
        End If
        If ltx <> ModMain.Monex1.ToString Then Return DevMonedaValorcambioDeCobroDBL(ltx)
        Return MaintasaA
    End Function
    Private Sub mnuadd_Click(sender As Object, e As EventArgs) Handles mnuadd.Click
        Dim currentime As Date = EformatTime(Main.LblFecaja.Text)
        ' The amount must be numeric and positive before a row is added.
        If IsNumeric(txtc1.Text) = False Then
            MsgBox("¡Valor o monto incorrecto!",
                         MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        If CDbl(txtc1.Text) <= 0 Then
            MsgBox("¡Total Monto incorrecto!",
                         MsgBoxStyle.Exclamation, "Valor incorrecto")
            txtc1.Focus()
            Exit Sub
        End If
        lblaprueba.Text = "Por Aprobar"
        ' With the Merchant link off, an empty reference becomes "0000", so the row is stored as
        ' "Aprobado"; with the link on it stays "Por Aprobar".
        If Val(LblMerchant.Tag) = 0 Then
            If txtref.Text = "" Then txtref.Text = "0000"
            If txtref.Text = "" Then
            Else
                lblaprueba.Text = "Aprobado"
            End If
        End If
        ' Column order matches AddlaList and mnuisok. "|" and "*" are removed from the bank name
        ' so they cannot split the serialized record.
        db1.Rows.Add(cmbcards.Text, ModMain.My_Formati(lblelmontobs.Text, ModMain.DecTot, 1),
                     txtref.Text, lblaprueba.Text, "",
                     cmbmoneda.Text, ModMain.My_Formati(txtc1.Text, ModMain.DecTot, 1),
                     Val(lblidbanco1.Text), Replace(Replace(lblbanco1.Text, "|", ""), "*", ""))
        ' Clears the inputs and returns the currency to base so the next row starts fresh.
        txtref.Text = ""
        cmbcards.Text = ""
        lblaprueba.Text = ""
        txtc1.Text = ""
        lblelmontobs.Text = 0
        cmbmoneda.Text = Mone.ToString
        btnagree.Enabled = False
        mnuadd.Enabled = False
        cmbcuenta1.Text = ""
        lblidbanco1.Text = 0
        lblbanco1.Text = ""
        RechargData()
        SumaTrans()
        ' Once the grid plus PagadoTot covers masmount, the form finishes through mnuisok.
        ' Otherwise the rest is prefilled: with 1000 due, 200 paid and 500 in the grid, 300 is
        ' prefilled.
        If CDbl(lbltotalTarjetas.Text) + PagadoTot >= masmount Then
            Button1.PerformClick()
        Else
            Dim asd As Double
            asd = My_Formati(masmount - (CDbl(lbltotalTarjetas.Text) + PagadoTot), DecTot, 0)
            If asd > 0 Then
                txtc1.Text = asd
                txtc1.Tag = asd
                lblelmontobs.Text = asd
            End If
            If TipoCard = 0 Then
                txtc1.Focus()
            Else
                cmbcards.Focus()
            End If
        End If
    End Sub
    Private Sub mnuisok_Click(sender As Object, e As EventArgs) Handles mnuisok.Click

        ' A negative total is shown as 0 before it is checked.
        If CDbl(lbltotalTarjetas.Text) <= 0 Then lbltotalTarjetas.Text = 0
        ' With CerrarsiFalta 1, a positive grid total below masmount is refused, for example 600
        ' of 1000; a total of 0 still passes. PagadoTot is not counted in this check.
        If CerrarsiFalta = 1 Then
            If CDbl(lbltotalTarjetas.Text) > 0 And
                CDbl(lbltotalTarjetas.Text) < masmount Then
                MsgBox("El Valor total debe ser igual a " & ModMain.My_Formati(masmount, ModMain.DecTot, 1),
                             MsgBoxStyle.Exclamation, "Valor inferior al Total")
                Exit Sub
            End If
        End If
        ' ilosdos is False only when CerrarsiFalta is not 0 and the total exceeds masmount; caller
        ' 2 with masmount 0 always passes.
        Dim ilosdos As Boolean = True
        If AquienLlamo = 2 And masmount = 0 Then
            If CerrarsiFalta = 0 Then ilosdos = True
        Else
            If CerrarsiFalta = 0 Then
                ilosdos = True
            Else
                If CDbl(lbltotalTarjetas.Text) > masmount Then ilosdos = False
            End If
        End If
        If ilosdos = False Then
            MsgBox("El Valor total no puede ser Mayor a " & ModMain.My_Formati(masmount, ModMain.DecTot, 1),
                         MsgBoxStyle.Exclamation, "Valor superior al total")
            Exit Sub
        End If

        Dim linedeta As String = ""
        Dim linedeta2 As String = ""

        ' linedeta holds the full nine-field records in the AddlaList format, so the caller can
        ' pass them back later. linedeta2 is a short summary, for example "100 Visa Aprobado/".
        For i = 0 To db1.RowCount - 1
            linedeta = linedeta & db1.Item(0, i).Value & "*" & db1.Item(1, i).Value & "*" & db1.Item(2, i).Value & "*" & db1.Item(3, i).Value & "*" & db1.Item(4, i).Value & "*" & db1.Item(5, i).Value & "*" & db1.Item(6, i).Value & "*" & db1.Item(7, i).Value & "*" & db1.Item(8, i).Value & "|"
            linedeta2 = linedeta2 & db1.Item(1, i).Value & " " & db1.Item(0, i).Value & " " & db1.Item(3, i).Value & "/"
        Next
        Dim YesMerchant As Int16 = 0
        If Val(LblMerchant.Tag) = 1 Then YesMerchant = 1
        ' Debit writes to the tdebit labels and credit to the tcredit labels of Pagos or PagoCtrl.
        ' Caller 3 writes to the same Egresosmultip labels for both types. Any other caller value
        ' writes nothing but still closes.
        If TipoCard = 0 Then '//Dedito
            If AquienLlamo = 0 Then
                Pagos.lbltdebit.Tag = linedeta2
                Pagos.lbltdebit.Text = ModMain.My_Formati(CDbl(lbltotalTarjetas.Text), ModMain.DecTot, 1)
                Pagos.lbldet_tdebit.Text = linedeta
                Pagos.lbltdebit0.Text = ModMain.My_Formati(CDbl(lblFull0.Text), ModMain.DecTot, 1)
                Pagos.lbltdebit1.Text = ModMain.My_Formati(CDbl(lblFull1.Text), ModMain.DecTot, 1)
                Pagos.lbltdebit2.Text = ModMain.My_Formati(CDbl(lblFull2.Text), ModMain.DecTot, 1)
            ElseIf AquienLlamo = 1 Then
                PagoCtrl.lbltdebit.Tag = linedeta2
                PagoCtrl.lbltdebit.Text = ModMain.My_Formati(CDbl(lbltotalTarjetas.Text), ModMain.DecTot, 1)
                PagoCtrl.lbldet_tdebit.Text = linedeta
                PagoCtrl.lbltdebit0.Text = ModMain.My_Formati(CDbl(lblFull0.Text), ModMain.DecTot, 1)
                PagoCtrl.lbltdebit1.Text = ModMain.My_Formati(CDbl(lblFull1.Text), ModMain.DecTot, 1)
                PagoCtrl.lbltdebit2.Text = ModMain.My_Formati(CDbl(lblFull2.Text), ModMain.DecTot, 1)
            ElseIf AquienLlamo = 3 Then
                Egresosmultip.lblmontoaplicado.Tag = linedeta2
                Egresosmultip.lblmontoaplicado.Text = ModMain.My_Formati(CDbl(lbltotalTarjetas.Text), ModMain.DecTot, 1)
                Egresosmultip.lbldet_todos.Text = linedeta
                Egresosmultip.lblotr0.Text = ModMain.My_Formati(CDbl(lblFull0.Text), ModMain.DecTot, 1)
                Egresosmultip.lblotr1.Text = ModMain.My_Formati(CDbl(lblFull1.Text), ModMain.DecTot, 1)
                Egresosmultip.lblotr2.Text = ModMain.My_Formati(CDbl(lblFull2.Text), ModMain.DecTot, 1)
            End If
        Else '//Credito
            If AquienLlamo = 0 Then
                Pagos.lbltcredit.Tag = linedeta2
                Pagos.lbltcredit.Text = ModMain.My_Formati(CDbl(lbltotalTarjetas.Text), ModMain.DecTot, 1)
                Pagos.lbldet_tcredit.Text = linedeta
                Pagos.lbltcredit0.Text = ModMain.My_Formati(CDbl(lblFull0.Text), ModMain.DecTot, 1)
                Pagos.lbltcredit1.Text = ModMain.My_Formati(CDbl(lblFull1.Text), ModMain.DecTot, 1)
                Pagos.lbltcredit2.Text = ModMain.My_Formati(CDbl(lblFull2.Text), ModMain.DecTot, 1)
            ElseIf AquienLlamo = 1 Then
                PagoCtrl.lbltcredit.Tag = linedeta2
                PagoCtrl.lbltcredit.Text = ModMain.My_Formati(CDbl(lbltotalTarjetas.Text), ModMain.DecTot, 1)
                PagoCtrl.lbldet_tcredit.Text = linedeta
                PagoCtrl.lbltcredit0.Text = ModMain.My_Formati(CDbl(lblFull0.Text), ModMain.DecTot, 1)
                PagoCtrl.lbltcredit1.Text = ModMain.My_Formati(CDbl(lblFull1.Text), ModMain.DecTot, 1)
                PagoCtrl.lbltcredit2.Text = ModMain.My_Formati(CDbl(lblFull2.Text), ModMain.DecTot, 1)
            ElseIf AquienLlamo = 3 Then
                Egresosmultip.lblmontoaplicado.Tag = linedeta2
                Egresosmultip.lblmontoaplicado.Text = ModMain.My_Formati(CDbl(lbltotalTarjetas.Text), ModMain.DecTot, 1)
                Egresosmultip.lbldet_todos.Text = linedeta
                Egresosmultip.lblotr0.Text = ModMain.My_Formati(CDbl(lblFull0.Text), ModMain.DecTot, 1)
                Egresosmultip.lblotr1.Text = ModMain.My_Formati(CDbl(lblFull1.Text), ModMain.DecTot, 1)
                Egresosmultip.lblotr2.Text = ModMain.My_Formati(CDbl(lblFull2.Text), ModMain.DecTot, 1)
            End If
        End If
        Me.Close()
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Late-bound, so it works on any control that has Text, selection and BackColor members. It
    ''' keeps an existing selection, otherwise selects all the text, and highlights the control.
    ''' </summary>
    Public Sub SeleccionarTextIn(ByVal nobject As Object)
        With nobject
            If .SelectionLength > 0 Then Exit Sub
            If .Text <> "" Then
                .SelectionStart = 0
                .SelectionLength = Len(.Text)
            End If
            If .Enabled = True Then .BackColor = Color.LemonChiffon
        End With
    End Sub

    Private Sub cmbcuenta1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbcuenta1.SelectedIndexChanged
        If cmbcuenta1.Text <> "" Then
            ' Limit 3 keeps "account -currency" together in the third part, which is then cut at "
            ' -". For example, "5 - Banco1 - 0001 -ABC" gives id 5, bank "Banco1" and account
            ' "0001".
            Dim ddx() As String = Split(cmbcuenta1.Text, " - ", 3, CompareMethod.Binary)
            lblidbanco1.Text = ddx(0)
            lblbanco1.Text = ddx(1)
            lblcta1.Text = Split(ddx(2), " -")(0)
            txtc1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Toggles the Merchant link. SerieAccionesLocales enables this button only when the Vpos
    ''' conditions hold.
    ''' </summary>
    Private Sub TlMerch_Click(sender As Object, e As EventArgs) Handles TlMerch.Click
        If Val(LblMerchant.Tag) = 1 Then
            MsgBox("¡Desactivado el enlace de cobro en la plataforma Merchant!",
                         MsgBoxStyle.Information, "Enlace Merchant desactivado")
            ChangeMerchan(False)
        Else
            ChangeMerchan(True)
            MsgBox("¡Activado el enlace de cobro en la plataforma Merchant!",
                         MsgBoxStyle.Information, "Enlace Merchant Activado")
        End If
    End Sub

End Class
