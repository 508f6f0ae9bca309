' Collects a list of bank deposits and transfers applied to a payment, shows them in a grid with
' per-currency totals, and hands them back to the calling form as delimited text. The caller
' starts it through SerieAcciLocalDepTrans, passing the amount due, the amount already paid, a
' pipe-and-asterisk string of earlier rows and whether the transfers are international. That call
' loads the bank accounts, rebuilds the grid and prefills the remaining balance. Every edit to
' account, currency, amount or reference goes through Istok, which recomputes the converted total
' and enables adding only when the entry is complete. mnuadd_Click appends a row and re-totals it
' with SumaTrans, and mnuisok_Click checks the total against the amount due, serialises the grid
' into labels on Pagos, Egresosmultip or PagoCtrl, and closes.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlClient.SqlConnection
Imports System.Data.OleDb
Imports System.Windows.Forms.DataGridView
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports RestSharp
Imports System.Math
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Public Class tpay_others
    ''' <summary>
    ''' Copied from the ilo argument. When it is 1, mnuisok_Click rejects a grid total above zero
    ''' but below masmount, and also one above masmount unless the caller is PagoCtrl or
    ''' Egresosmultip with masmount 0.
    ''' </summary>
    Private CerrarsiFalta As Short
    ''' <summary>
    ''' Amount due. PagadoTot is what was paid by other means, so the balance still open is masmount
    ''' - (lbltotalotros + PagadoTot).
    ''' </summary>
    Private masmount As Double
    Private PagadoTot As Double
    ''' <summary>
    ''' Grid row index stored by Hacer, and read by btnedit_Click and btnremove_Click.
    ''' </summary>
    Private slrow As Integer
    ''' <summary>
    ''' Caller key ("Pagos", "PagoCtrl", "Egresosmultip", "CambioVuelto"). It picks the window title
    ''' and decides which form mnuisok_Click writes the results into.
    ''' </summary>
    Private AquienLlamas As String

    ''' <summary>
    ''' Starts from the rate for Monex1 and is replaced by the Ntasaa argument in
    ''' SerieAcciLocalDepTrans. GetCambioTasaAqui returns it for every currency other than Mone.
    ''' </summary>
    Private MaintasaA As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)

    Private Previamentepagado As Double = 0
    ''' <summary>
    ''' 1 selects international mode: accounts with instru3=1 are queried, international instrument
    ''' names are offered, Mone is refused as a row currency, and results go to the lblinternacional
    ''' labels of the caller.
    ''' </summary>
    Private NnacionalTRansf As Short = 0


    Private Sub Transdep_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Labels show the base currency Mone, the date starts at the cash date on Main, and the
        ' rate starts at zero. Istok then sets the add buttons from whatever the fields already
        ' hold.
        Label17.BackColor = MyColorDordaBex
        Label35.Text = Mone.ToString
        Label2.Text = "Total Otros " & Mone.ToString
        date1.Text = Main.LblFecaja.Text
        txttasacambio.Text = 0
        Istok()

        If cmbcuenta1.Enabled Then
            cmbcuenta1.Focus()
        End If
    End Sub

    Private Sub Transdep_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' With the merchant link on, focus goes straight to the amount; otherwise the currency is
        ' chosen first.
        If Val(LblMerchant.Tag) = 1 Then
            txtc1.Focus()
        Else
            cmbmoneda.Focus()
        End If
    End Sub

    Friend Function SerieAcciLocalDepTrans(ByVal ikey As String, ByVal Nnacional As Short, ByVal ilo As Short, ByVal monto As Double, ByVal yapagadoTotal As Double, yapagadoenEstemedio As Double, datoslin As String, LaUbica As String, SienlaceVpos As Integer, Ntasaa As Double) As Boolean
        Dev_Moneda_ListAdd(cmbmoneda)
        AquienLlamas = ikey : CerrarsiFalta = ilo
        masmount = monto : PagadoTot = yapagadoTotal : MaintasaA = Ntasaa
        Previamentepagado = yapagadoenEstemedio
        NnacionalTRansf = Nnacional

        ' datoslin uses the same row format that mnuisok_Click produces, so reopening the dialog
        ' with the previous output restores the earlier rows and their total.
        AddListBansk(datoslin)

        ' The link is reset to off and turned on only when SienlaceVpos is 1; TlMerch becomes
        ' usable in that case.
        ChangeMerchan(False)
        If SienlaceVpos = 1 Then
            ChangeMerchan(True)
            TlMerch.Enabled = True
        End If

        RechargData()
        ' Clearing the account labels leaves no account selected: Val(lblidbanco1.Text) becomes 0
        ' until cmbcuenta1_SelectedIndexChanged fills them.
        lblidbanco1.Text = "" : lblbanco1.Text = "" : lblcta1.Text = "" : lblmonedacuenta.Text = ""
        lblins1.Text = "" : lblins2.Text = "" : lblins3.Text = "" : lblins4.Text = ""
        If ikey = "Pagos" Then
            Me.Text = "Transferencias - Cliente"
            lblinfr.Text = "Abono en la Cuenta"
        ElseIf ikey = "PagoCtrl" Then
            ' These locations take money out of an account, so the label says "debit from"; any
            ' other location credits the account.
            If LaUbica = "EGRESO" Or LaUbica = "EGRESO PA" Or LaUbica = "INGRESO SALDO PROVEEDOR" Or LaUbica = "PAGO DOCUMENTO" Or LaUbica = "PRESTAMO A EMPLEADO" Or LaUbica = "DEVOLUCIONES - NOTA DE CREDITO" Or LaUbica = "PAGO DOCUMENTO CONTADO" Or LaUbica = "PAGO DOCUMENTO GASTO CONTADO" Then
                Me.Text = "EGRESOS - RETIROS"
                lblinfr.Text = "Descontar desde la Cuenta"
            Else
                Me.Text = "INGRESOS - APORTES"
                lblinfr.Text = "Abono en la Cuenta"
            End If
        ElseIf ikey = "Egresosmultip" Then
            ' With no accounts the combo is disabled, so Istok no longer requires an account
            ' before enabling the add button.
            If cmbcuenta1.Items.Count = 0 Then
                MsgBox("¡No hay cuentas bancarias registradas!", MsgBoxStyle.Exclamation, "Sin cuentas definidas") : cmbcuenta1.Enabled = False
            End If
            If LaUbica = "EGRESO" Or LaUbica = "EGRESO PA" Or LaUbica = "INGRESO SALDO PROVEEDOR" Or LaUbica = "PAGO DOCUMENTO" Or LaUbica = "PRESTAMO A EMPLEADO" Or LaUbica = "DEVOLUCIONES - NOTA DE CREDITO" Or LaUbica = "PAGO DOCUMENTO CONTADO" Or LaUbica = "PAGO DOCUMENTO GASTO CONTADO" Then
                Me.Text = "RETIRAR, TRANSFERIR O DESCONTAR"
                lblinfr.Text = "Descontar desde la Cuenta"
            Else
                Me.Text = "ENVIAR, TRANSFERIR O DEPOSITAR"
                lblinfr.Text = "Abono en la Cuenta"
            End If
        ElseIf ikey = "CambioVuelto" Then
            ' For "CambioVuelto" the title changes only for this one location; otherwise the
            ' designed title stays.
            If LaUbica = "EGRESO POR DEVOLUCIÓN" Then
                Me.Text = "EGRESOS - POR DEVOLUCIÓN"
                lblinfr.Text = "Descontar desde la Cuenta"
            End If
        End If

        ' Example: monto 100, PagadoTot 30 and earlier rows totalling 20 give 50. That value fills
        ' the amount and the converted total. A balance of zero or less leaves the fields as they
        ' are.
        Dim tvrs As Double = My_Formati(masmount - (lbltotalotros.Text + PagadoTot), DecTot, 0)
        If tvrs > 0 Then
            txtc1.Text = tvrs
            lbltotalmonto.Text = tvrs
        End If
        ' The Tag keeps the amount in the base currency, and Aleale divides it by the rate
        ' whenever another currency is picked.
        txtc1.Tag = txtc1.Text
        cmbmedio.Focus()
    End Function

    Sub RechargData()
        ' When accounts exist, the currency is locked because it comes from the chosen account.
        ' Without accounts, instruments are filled at once and the currency stays editable.
        If CArgaLosBancoseInstr(cmbcuenta1) Then
            cmbcuenta1.Enabled = True : cmbmoneda.Enabled = False
        Else
            cmbcuenta1.Enabled = False

            RellenarMedios()
        End If
    End Sub

    Sub RellenarMedios()
        ' Rebuilds the instrument list from the mode and from whether an account id is present.
        cmbmedio.Items.Clear()

        If NnacionalTRansf = 1 Then
            ' In international mode with no account, the currency is reset to Monex1.
            If Val(lblidbanco1.Text) = 0 Then
                cmbmoneda.Text = Monex1.ToString
                cmbmoneda.Enabled = True
            End If
            If Val(LblMerchant.Tag) = 1 Then
                ' With the merchant link on and YesVpos equal to 3, MchSePotocols adds its own
                ' payment types for the current currency id ahead of the bank instruments.
                If YesVpos = 3 Then
                    Dim CamPagosTipo As New MchSePotocols
                    CamPagosTipo.Dev_TiposPagosAll_ListAdd(YesVpos, cmbmedio, DevMonedaID(cmbmoneda.Text))
                End If
            End If


            ' Without an account, the generic "No Específico" entries and "Huella digital" are
            ' offered. With an account, the named entries appear, and "Huella digital" appears
            ' only when that account's fourth instrument flag is 1.
            If Val(lblidbanco1.Text) = 0 Then
                cmbmedio.Items.Add("Deposito Inter. No Específico")
                cmbmedio.Items.Add("Transferencia Inter. No Especifica")
                cmbmedio.Items.Add("Huella digital") 'Ins4
                cmbmedio.Text = "Deposito Inter. No Específico"
            Else
                cmbmedio.Items.Add("Deposito Internacional")
                cmbmedio.Items.Add("Trans. Internacional")
                If Val(lblins4.Text) = 1 Then cmbmedio.Items.Add("Huella digital") 'Ins4
                cmbmedio.Text = "Trans. Internacional"
            End If
        Else
            ' National mode re-enables the currency even when RechargData locked it.
            cmbmoneda.Enabled = True
            If Val(lblidbanco1.Text) = 0 Then
                cmbmedio.Items.Add("Deposito Nac. No Específico")
                cmbmedio.Items.Add("Transferencia Nac. No Especifica")
                cmbmedio.Items.Add("Huella digital") 'Ins4
                cmbmedio.Text = "Deposito Nac. No Específico"
            Else
                cmbmedio.Items.Add("Deposito Nacional")
                cmbmedio.Items.Add("Trans. Nacional")
                If Val(lblins4.Text) = 1 Then cmbmedio.Items.Add("Huella digital") 'Ins4
                cmbmedio.Text = "Trans. Nacional"
            End If
        End If
    End Sub

    Private Sub AddListBansk(ByVal elclist As String)
        ' The grid is rebuilt from scratch with eleven columns. Their order is the field order of
        ' the serialised rows read here and written in mnuisok_Click. Column 4 is the amount in
        ' Mone, column 7 the amount in the row's own currency, column 9 the status and column 10
        ' the hidden merchant flag.
        lbltotalotros.Text = 0 : Db1.Rows.Clear()
        Db1.Columns.Clear() : Db1.Rows.Clear()
        Db1.Columns.Add(0, "Fecha")
        Db1.Columns.Add(1, "Referencia")
        Db1.Columns.Add(2, "ID")
        Db1.Columns.Add(3, "Banco")
        Db1.Columns.Add(4, "Importe " + Mone.ToString)
        Db1.Columns.Add(5, "Instrumento")
        Db1.Columns.Add(6, "Moneda")
        Db1.Columns.Add(7, "MontoValor")
        Db1.Columns.Add(8, "Cambio")
        Db1.Columns.Add(9, "Status")
        Db1.Columns.Add(10, "Merchan")
        Db1.Columns(0).Width = 80
        Db1.Columns(2).Width = 50
        Db1.Columns(10).Visible = False
        Try
            ' An empty list leaves the grid empty and the total at 0.
            If elclist = "" Then Exit Sub
            ' Rows are separated by "|" and fields by "*". The appended "***" becomes the last
            ' piece, which the loop skips. Example: "r1|r2|" splits into "r1", "r2" and "***", and
            ' only the first two are added.
            Dim lineas() As String = Split(elclist & "***", "|")
            Dim i As Integer
            For i = LBound(lineas) To UBound(lineas) - 1
                Dim elemt() As String = Split(lineas(i), "*")
                ' A row with fewer than eleven fields throws. The catch then keeps the rows added
                ' so far and skips SumaTrans, so the totals stay as they were reset.
                Db1.Rows.Add(elemt(0), elemt(1), elemt(2), elemt(3), elemt(4), elemt(5), elemt(6), elemt(7), elemt(8), elemt(9), Val(elemt(10)))
            Next
            SumaTrans()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SumaTrans()
        ' Column 4 of each row adds into lbltotalotros, the figure compared with the amount due.
        ' Example: rows of 50 and 25 give 75. Column 7 is summed per currency: Mone into lblFull0,
        ' Monex1 into lblFull1 and Monex2 into lblFull2. Non-numeric column 4 values are skipped.
        Dim f As Integer
        Dim acumularNacionales As Double = 0
        Dim acunaciona0 As Double = 0
        Dim acunaciona1 As Double = 0
        Dim acunaciona2 As Double = 0
        Dim TotalAplica As Double = 0
        For f = 0 To Db1.Rows.Count - 1
            If IsNumeric(Db1.Item(4, f).Value) Then acumularNacionales += Db1.Item(4, f).Value
            If Db1.Item(6, f).Value = Monex1.ToString Then acunaciona0 += Db1.Item(7, f).Value
            If Db1.Item(6, f).Value = Monex2.ToString Then acunaciona1 += Db1.Item(7, f).Value
            If Db1.Item(6, f).Value = Mone.ToString Then acunaciona2 += Db1.Item(7, f).Value

            ' With the merchant link on, rows whose instrument MchSePotocols.CompararInstrumentos
            ' accepts add their column 7 amount to lblsubaplica1.
            If Val(LblMerchant.Tag) = 1 Then
                Dim CamPagosTipo As New MchSePotocols
                If CamPagosTipo.CompararInstrumentos(YesVpos, Db1.Item(5, f).Value) Then
                    TotalAplica += Db1.Item(7, f).Value
                End If
            End If
        Next
        lbltotalotros.Text = My_Formati(acumularNacionales, DecTot, 1)
        lblFull0.Text = My_Formati(acunaciona2, DecTot, 0)
        lblFull1.Text = My_Formati(acunaciona0, DecTot, 0)
        lblFull2.Text = My_Formati(acunaciona1, DecTot, 0)

        lblsubaplica1.Text = My_Formati(TotalAplica, DecTot, 0)
    End Sub

    Friend Function CArgaLosBancoseInstr(ByVal slo As Object) As Boolean
        Dim winsBan As New System.Windows.Forms.ComboBox
        ' If ConectaLe fails, the function returns without having assigned a result, so callers
        ' see False and the account combo stays empty.
        winsBan = slo : winsBan.Items.Clear() : If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Function
        MyData = New DataTable : MyCommand.Connection = CoN : Dim querys As String = "0"
        ' Only "0" or "1" is placed in the query, chosen by the mode: national accounts have
        ' instru3=0 and international ones instru3=1.
        If NnacionalTRansf = 1 Then querys = "1"
        MyCommand.CommandText = "select bid,bcuenta,bbanco,bmoneid,instru1,instru2,instru3,instru4 from banco where instru3=" & querys & ";"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                CArgaLosBancoseInstr = True
                Dim n As Integer
                For n = 0 To MyData.Rows.Count - 1
                    ' Item layout is "bid - bank - account -currency-i1-i2-i3-i4".
                    ' cmbcuenta1_SelectedIndexChanged splits on these separators, and btnedit_Click
                    ' reads the id from the first four characters. A change here must be mirrored
                    ' in both places.
                    winsBan.Items.Add(MyData.Rows(n)("bid").ToString + " - " + Strings.Left(MyData.Rows(n)("bbanco").ToString, 7) + " - " + MyData.Rows(n)("bcuenta").ToString + " -" + DevMonedaSTR(Val(MyData.Rows(n)("bmoneid").ToString)) + "-" & Val(MyData.Rows(n)("instru1").ToString) & "-" & Val(MyData.Rows(n)("instru2").ToString) & "-" & Val(MyData.Rows(n)("instru3").ToString) & "-" & Val(MyData.Rows(n)("instru4").ToString))
                Next n
                ' The connection is closed on every path after it opened: rows found, none found
                ' and exception.
                CN_Close(CoN)
            Else
                CN_Close(CoN)
                CArgaLosBancoseInstr = False
            End If
        Catch ee As Exception
            CN_Close(CoN)
            CArgaLosBancoseInstr = False
        End Try
    End Function


    Sub MoneyCalculate(ByVal nmonto As Double, ByVal ntasa As Double)
        ' The converted amount shown here is what mnuadd_Click stores in column 4 and what
        ' SumaTrans totals.
        lbltotalmonto.Text = My_Formati(PriceInDifMoneyUPS(nmonto, ntasa), DecTot, 1)
    End Sub

    Private Sub Istok()
        ' Non-numeric amount or rate count as 0. The converted total is refreshed before the
        ' checks.
        Dim nmontoT As Double = 0 : Dim NtasaAT As Double = 0
        If IsNumeric(txtc1.Text) Then nmontoT = txtc1.Text
        If IsNumeric(txttasacambio.Text) Then NtasaAT = txttasacambio.Text

        MoneyCalculate(nmontoT, NtasaAT)

        ' Each missing item adds one: a zero amount, an empty reference, or an enabled account
        ' combo left blank. Example: amount 50, reference "123" and the account combo disabled
        ' give 0, which enables both add controls.
        Dim md As Integer = 0
        If nmontoT = 0 Then md = md + 1
        If txtref1.Text = "" Then md = md + 1
        If cmbcuenta1.Enabled And cmbcuenta1.Text = "" Then md = md + 1

        If md = 0 Then
            btnagree.Enabled = True : mnuadd.Enabled = True
        Else
            btnagree.Enabled = False : mnuadd.Enabled = False
        End If
    End Sub
    '//////////////////////////////////////////////////////////eventos combo//////////////////////////////////
    Private Sub cmbmedio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbmedio.KeyPress
        ' Every key but Enter is blanked, so the instrument can only be picked from the list.
        ' Enter moves on to the date.
        Select Case e.KeyChar
            Case ChrW(13)
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ChrW(Keys.Enter) Then
            date1.Focus()
        End If
    End Sub
    Private Sub cmbcuenta1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcuenta1.KeyPress
        ' Same rule as cmbmedio: typing is blocked and Enter moves to the amount.
        Select Case e.KeyChar
            Case ChrW(13)
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtc1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Split on " - " into id, bank and the rest, which " -" parts into account and currency-i1-i2-i3-i4.
    ''' </summary>
    Private Sub cmbcuenta1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcuenta1.SelectedIndexChanged
        ' Example: "12 - Banco - 4455 -EUR-1-0-0-1" gives id 12, bank "Banco", account "4455",
        ' currency "EUR" and flags 1, 0, 0, 1.
        If cmbcuenta1.Text <> "" Then
            Dim elemt() As String = Split(cmbcuenta1.Text, " - ", 3)
            Dim cuenta() As String = Split(elemt(2), " -", 2)
            Dim datos() As String = Split(cuenta(1), "-")
            lblidbanco1.Text = elemt(0)
            lblbanco1.Text = elemt(1)
            lblcta1.Text = cuenta(0)
            lblmonedacuenta.Text = Trim(datos(0))
            lblins1.Text = Val(Trim(datos(1)))
            lblins2.Text = Val(Trim(datos(2)))
            lblins3.Text = Val(Trim(datos(3)))
            lblins4.Text = Val(Trim(datos(4)))
            ' The currency is forced to the account's currency before RellenarMedios and Aleale
            ' run, so the instruments and the converted amount follow the account.
            cmbmoneda.Text = lblmonedacuenta.Text
            RellenarMedios()
            If Val(lblins4.Text) = 1 Then cmbmedio.Items.Add("Huella digital") 'Ins4

            ' Aleale converts the base amount in txtc1.Tag into the new currency, and Istok then
            ' refreshes the button state.
            Aleale()
            Istok()
            txtc1.Focus()
        End If
    End Sub
    Private Sub Txtc1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtc1.KeyPress
        ' Both decimal keys go through Cambiadecimales. After that only digits, backspace, Enter,
        ' comma and dot are kept.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar)) : End If
        Select Case e.KeyChar
            Case "0" To "9", ChrW(8), ChrW(13), ChrW(44), "."
            Case Else : e.KeyChar = ""
        End Select
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Enter leads to the rate when the currency is foreign, otherwise to the instrument.
            If cmbmoneda.Text <> Mone.ToString Then
                txttasacambio.Focus()
            Else
                cmbmedio.Focus()
            End If
        End If
    End Sub
    Private Sub Txtc1_TextChanged(sender As Object, e As EventArgs) Handles txtc1.TextChanged
        ' Runs only while the user is typing, so values set in code (by Aleale, btnedit_Click or
        ' the setup call) do not re-run Istok here.
        If txtc1.Focused = False Then Exit Sub
        Istok()
    End Sub

    Private Sub Txttasacambio_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txttasacambio.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar)) : End If
        Select Case e.KeyChar
            Case "0" To "9", ChrW(8), ChrW(13), ChrW(44), "."
            Case Else : e.KeyChar = ""
        End Select
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Enter on the rate adds the row at once when the entry is complete.
            If btnagree.Enabled Then btnagree.PerformClick() Else cmbmedio.Focus()
        End If
    End Sub
    Private Sub Txttasacambio_TextChanged(sender As Object, e As EventArgs) Handles txttasacambio.TextChanged
        If txttasacambio.Focused = False Then Exit Sub
        Istok()
    End Sub

    Private Sub Txtref1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtref1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Istok runs first so the button reflects the reference just typed before the click is
            ' tried.
            Istok()
            If btnagree.Enabled Then btnagree.PerformClick()
        End If
    End Sub
    Private Sub Txtref1_TextChanged(sender As Object, e As EventArgs) Handles txtref1.TextChanged
        If txtref1.Focused = False Then Exit Sub
        Istok()
    End Sub

    Private Sub date1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles date1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtref1.Focus()
        End If
    End Sub
    Private Sub date1_ValueChanged(sender As Object, e As EventArgs) Handles date1.ValueChanged
        ' Like the other change handlers, only user edits re-check the entry.
        If date1.Focused = False Then Exit Sub
        Istok()
    End Sub

    '////////////////////////////////////////////////////////para el grid///////////////////////////////////
    Private Sub btnremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnremove.Click
        ' Rows that are "Aprobado" with merchant flag 1 are locked. Others are removed, the totals
        ' are recomputed and edit/remove are disabled until Hacer picks a row again.
        If Db1.Rows.Count = 0 Then Exit Sub
        If Db1.Item(9, slrow).Value = "Aprobado" And Val(Db1.Item(10, slrow).Value) = 1 Then
            MsgBox("¡No puede editar un registro previamente Aprobado!", MsgBoxStyle.Exclamation, "Imposible modificar registro") : Exit Sub
        End If
        If Db1.Rows.Count = 1 Then
            Db1.Rows.Clear()
        Else
            Db1.Rows.RemoveAt(slrow)
        End If
        SumaTrans() : btnedit.Enabled = False : btnremove.Enabled = False
        Istok()
    End Sub
    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        ' Loads the selected row back into the inputs and takes it out of the grid; adding it
        ' again goes through mnuadd_Click and its checks.
        If Db1.Rows.Count = 0 Then Exit Sub
        If Db1.Item(9, slrow).Value = "Aprobado" And Val(Db1.Item(10, slrow).Value) = 1 Then
            MsgBox("¡No puede editar un registro previamente Aprobado!", MsgBoxStyle.Exclamation, "Imposible modificar registro") : Exit Sub
        End If

        date1.Text = Db1.Item(0, slrow).Value
        txtref1.Text = Db1.Item(1, slrow).Value

        lblidbanco1.Text = Db1.Item(2, slrow).Value
        ' The row's merchant flag is restored, so the re-added row gets the same status rule.
        LblMerchant.Tag = Val(Db1.Item(10, slrow).Value)
        If Val(lblidbanco1.Text) > 0 And cmbcuenta1.Enabled Then

            cmbcuenta1.Text = ""
            Try
                If cmbcuenta1.Items.Count > 0 Then
                    Dim n As Integer
                    For n = 0 To cmbcuenta1.Items.Count - 1
                        Dim cuantaob As String = cmbcuenta1.Items(n).ToString
                        ' The account id is read from the first four characters of each item with
                        ' dashes and spaces removed. Example: "12 - Banco..." gives "12 -", which
                        ' becomes 12. Setting the text fires cmbcuenta1_SelectedIndexChanged.
                        If Val(lblidbanco1.Text) = Val(Trim(Strings.Replace(Strings.Replace(Strings.Left(cuantaob, 4), "-", ""), " ", ""))) Then
                            cmbcuenta1.Text = cuantaob
                            Exit For
                        End If
                    Next
                End If
            Catch ex As Exception
            End Try

        End If
        ' The row's amount, instrument, currency and rate are set after the account is selected
        ' again, which would otherwise overwrite them.
        lbltotalmonto.Text = Db1.Item(4, slrow).Value
        cmbmedio.Text = Db1.Item(5, slrow).Value
        cmbmoneda.Text = Db1.Item(6, slrow).Value
        txtc1.Text = Db1.Item(7, slrow).Value
        txttasacambio.Text = Db1.Item(8, slrow).Value
        ' A lone row is cleared rather than removed by index, and the totals are summed again.
        If Db1.Rows.Count = 1 Then
            Db1.Rows.Clear()
        Else
            Db1.Rows.RemoveAt(slrow)
        End If
        SumaTrans() : btnedit.Enabled = False : btnremove.Enabled = False
        Istok()
    End Sub
    Private Sub Hacer()
        If Db1.Rows.Count = 0 Then Exit Sub
        ' Called on click and on key-up, so moving through the grid with the keyboard also updates
        ' the selected row.
        slrow = Db1.CurrentRow.Index
        btnremove.Enabled = True : btnedit.Enabled = True
    End Sub
    Private Sub Db1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Db1.Click
        Hacer()
    End Sub
    Private Sub db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Db1.DoubleClick
        ' A double-click on the grid starts editing the current row.
        If Db1.Rows.Count = 0 Then Exit Sub
        btnedit.Enabled = True : btnedit.PerformClick()
    End Sub
    Private Sub db1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Db1.KeyUp
        Hacer()
    End Sub
    '////////////////////////////////////////////////////////acciones////////////////////////////////////////
    Private Sub btnagree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnagree.Click
        ' Both add controls share one path, so the checks in mnuadd_Click always run.
        mnuadd.PerformClick()
    End Sub
    Private Sub cmbmoneda_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmoneda.SelectedIndexChanged
        ' Only a currency picked by the user triggers conversion; currencies set in code do not.
        If cmbmoneda.Focused = False Then Exit Sub
        Aleale()
    End Sub
    Sub Aleale()
        ' txtc1.Tag holds the amount in Mone. For Mone the amount is restored and the rate is
        ' fixed at 0. For any other currency the amount becomes base / rate. Example: a base of
        ' 100 at rate 4 gives 25.
        Dim prevat As Double = 0
        If IsNumeric(txtc1.Tag) Then prevat = txtc1.Tag

        If cmbmoneda.Text = Mone.ToString Then
            txtc1.Text = prevat : txttasacambio.ReadOnly = True : txttasacambio.Text = 0
        Else
            txttasacambio.Text = GetCambioTasaAqui(cmbmoneda.Text)
            txtc1.Text = prevat / txttasacambio.Text : txttasacambio.ReadOnly = False
        End If
        MoneyCalculate(txtc1.Text, txttasacambio.Text)
        RellenarMedios()
    End Sub

    Function GetCambioTasaAqui(ByVal ltx As String) As Double
        ' Gives 0 for the base currency and MaintasaA for every other currency, whichever one is
        ' chosen.
        If ltx = Mone.ToString Then
            Return 0
        Else
            Return MaintasaA
        End If
    End Function
    '////////////////////////////////////////////estetica de sombras///////////////////////////////////
    Private Sub cmbcuenta1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcuenta1.LostFocus
        ' Focused controls are tinted LemonChiffon and get the window colour back when focus
        ' leaves; disabled controls keep theirs.
        If cmbcuenta1.Enabled Then cmbcuenta1.BackColor = SystemColors.Window
    End Sub
    Private Sub cmbcuenta1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcuenta1.GotFocus
        If cmbcuenta1.Enabled Then cmbcuenta1.BackColor = Color.LemonChiffon
    End Sub
    Private Sub cmbmoneda_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbmoneda.LostFocus
        If cmbmoneda.Enabled Then cmbmoneda.BackColor = SystemColors.Window
    End Sub
    Private Sub cmbmoneda_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbmoneda.GotFocus
        If cmbmoneda.Enabled Then cmbmoneda.BackColor = Color.LemonChiffon
    End Sub

    Private Sub Txtc1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtc1.LostFocus
        If txtc1.Enabled Then txtc1.BackColor = SystemColors.Window
    End Sub
    Private Sub Txtc1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtc1.GotFocus
        ' Focusing the amount also refreshes the button state.
        SeleccionarTextIn(txtc1) : Istok()
    End Sub
    Private Sub Txttasacambio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttasacambio.LostFocus
        If txttasacambio.Enabled Then txttasacambio.BackColor = SystemColors.Window
    End Sub
    Private Sub Txttasacambio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttasacambio.GotFocus
        SeleccionarTextIn(txttasacambio)
    End Sub

    Private Sub cmbmedio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbmedio.LostFocus
        If cmbmedio.Enabled Then cmbmedio.BackColor = SystemColors.Window
    End Sub
    Private Sub cmbmedio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbmedio.GotFocus
        If cmbmedio.Enabled Then cmbmedio.BackColor = Color.LemonChiffon
    End Sub
    Private Sub date1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles date1.LostFocus
        If date1.Enabled Then date1.BackColor = SystemColors.Window
    End Sub
    Private Sub date1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles date1.GotFocus
        If date1.Enabled Then date1.BackColor = Color.LemonChiffon
    End Sub
    Private Sub Txtref1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtref1.LostFocus
        If txtref1.Enabled Then txtref1.BackColor = SystemColors.Window
    End Sub
    Private Sub Txtref1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtref1.GotFocus
        SeleccionarTextIn(txtref1) : Istok()
    End Sub

    Public Sub SeleccionarTextIn(ByVal nobject As Object)
        ' Uses late-bound calls so it works on any control with these text-selection members. An
        ' existing selection is kept, otherwise the whole text is selected.
        Dim nombjet As Object = nobject
        If nombjet.SelectionLength > 0 Then Exit Sub
        If nombjet.Text <> "" Then
            nombjet.SelectionStart = 0
            nombjet.SelectionLength = Len(nombjet.Text)
        End If
        If nombjet.Enabled Then nombjet.BackColor = Color.LemonChiffon
    End Sub
    Private Sub mnuadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuadd.Click
        ' Checks run in order: the date may not be later than the cash date on Main, the amount
        ' must be numeric, a currency is required, international mode refuses Mone, a reference is
        ' required, and a zero or negative amount is ignored without a message.
        Dim fecha999 As DateTime = EformatTime(Main.LblFecaja.Text)
        If EformatTime(date1.Text) > fecha999 Then
            MsgBox("¡La fecha seleccionada es mayor a la fecha actual!", MsgBoxStyle.Exclamation, "Cuentas Bancarias") : date1.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtc1.Text) Then Exit Sub
        If cmbmoneda.Text = "" Then
            MsgBox("Debe especificar una moneda válida", MsgBoxStyle.Exclamation, "Datos incompletos")
        ElseIf NnacionalTRansf = 1 And cmbmoneda.Text = Mone.ToString Then
            MsgBox("Debe especificar una moneda distinta a " & Mone.ToString, MsgBoxStyle.Exclamation, "Error en moneda por tipo de transacción")
        ElseIf txtref1.Text = "" Then
            MsgBox("Debe especificar el Número de Referencia", MsgBoxStyle.Exclamation, "Datos incompletos")
        Else
            If txtc1.Text <= 0 Then
            Else
                ' An account is required only for these two instrument names.
                If cmbmedio.Text = "Deposito en Cuenta" Or cmbmedio.Text = "Transferencia a Cuenta" Then
                    If cmbcuenta1.Text = "" Then
                        MsgBox("¡Debe seleccionar la cuenta donde se realizó el abono!", MsgBoxStyle.Exclamation, "Cuenta Incorrecta")
                        Exit Sub
                    Else
                        If Val(lblidbanco1.Text) = 0 Then
                            MsgBox("¡No hay ninguna cuenta valida seleccionada!", MsgBoxStyle.Exclamation, "Cuenta inexistente") : Exit Sub
                        End If
                    End If
                End If

                Dim StatuSig As String = "Aprobado"
                ' With the merchant link on, new rows wait as "Por Aprobar"; others are "Aprobado"
                ' at once.
                If Val(LblMerchant.Tag) = 1 Then StatuSig = "Por Aprobar"

                ' "|" and "*" are stripped from the reference and the bank name because they
                ' separate rows and fields in the serialised list.
                Db1.Rows.Add(date1.Text, Strings.Replace(Strings.Replace(txtref1.Text, "|", ""), "*", ""), Val(lblidbanco1.Text), Strings.Replace(Strings.Replace(lblbanco1.Text, "|", ""), "*", ""), My_Formati(lbltotalmonto.Text, DecTot, 1), cmbmedio.Text, cmbmoneda.Text, My_Formati(txtc1.Text, DecTot, 1), My_Formati(txttasacambio.Text, DecTot, 1), StatuSig, Val(LblMerchant.Tag))
                txtc1.Text = 0 : txtc1.Tag = 0
                lbltotalmonto.Text = 0 : txtref1.Text = ""
                ' After the row is added, the entry fields reset and the account list reloads,
                ' leaving the next entry starting with no account chosen.
                cmbcuenta1.Text = "" : lblins3.Text = 0
                RechargData()
                cmbmoneda.Text = Mone.ToString : cmbmedio.Text = ""
                btnagree.Enabled = False : mnuadd.Enabled = False
                SumaTrans()
                Dim TotalPagado As Double = lbltotalotros.Text + PagadoTot
                ' Once everything paid covers the amount due, Button1 runs mnuisok_Click and the
                ' dialog finishes by itself. Example: due 100, nothing prepaid, rows of 60 and 40
                ' reach 100 and close. After the first row only, 40 is prefilled instead.
                If TotalPagado >= masmount Then
                    Button1.PerformClick()
                Else
                    Dim tvrs As Double = My_Formati(masmount - (lbltotalotros.Text + PagadoTot), DecTot, 0)
                    If tvrs > 0 Then
                        txtc1.Text = tvrs : txtc1.Tag = tvrs
                        lbltotalmonto.Text = tvrs
                    End If
                    cmbmedio.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub mnuisok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuisok.Click
        ' A zero or negative total is shown as 0.
        If lbltotalotros.Text <= 0 Then lbltotalotros.Text = 0
        If CerrarsiFalta = 1 Then
            ' When a full payment is demanded, a partial grid total is refused; an empty grid
            ' passes this check.
            If lbltotalotros.Text > 0 And lbltotalotros.Text < masmount Then
                MsgBox("El Valor total en " & cmbmedio.Text & " debe ser igual a " & My_Formati(masmount, DecTot, 1), MsgBoxStyle.Exclamation, "Valor inferior al Total") : Exit Sub
            End If
        End If
        Dim TotalAceptado As Boolean = True
        ' For PagoCtrl or Egresosmultip with nothing due, no upper limit applies.
        If AquienLlamas = "PagoCtrl" And masmount = 0 Then
            If CerrarsiFalta = 0 Then TotalAceptado = True
        ElseIf AquienLlamas = "Egresosmultip" And masmount = 0 Then
            If CerrarsiFalta = 0 Then TotalAceptado = True
        Else
            If CerrarsiFalta = 0 Then
                TotalAceptado = True
            Else
                If lbltotalotros.Text > masmount Then TotalAceptado = False
            End If
        End If
        If TotalAceptado = False Then
            MsgBox("El Valor total en " & cmbmedio.Text & " No puede ser Mayor a " & My_Formati(masmount, DecTot, 1), MsgBoxStyle.Exclamation, "Valor superior al total") : Exit Sub
        End If

        Dim dtsp As String = "" : Dim dtsp2 As String = ""
        Dim r As Integer
        For r = 0 To Db1.RowCount - 1
            ' Each row is written back in the eleven-field format AddListBansk reads, ending in
            ' "|".
            dtsp &= Db1.Item(0, r).Value & "*" & Db1.Item(1, r).Value & "*" & Db1.Item(2, r).Value & "*" & Db1.Item(3, r).Value & "*" & Db1.Item(4, r).Value & "*" & Db1.Item(5, r).Value & "*" & Db1.Item(6, r).Value & "*" & Db1.Item(7, r).Value & "*" & Db1.Item(8, r).Value & "*" & Db1.Item(9, r).Value & "*" & Val(Db1.Item(10, r).Value) & "|"
            ' Short summary per row: the first 5 characters of the instrument, 4 of the reference
            ' and 3 of the bank, separated by "/". Example: "Trans. Nacional", "998877", "Banco"
            ' gives "Trans 9988 Ban/".
            dtsp2 = dtsp2 & Strings.Left(Db1.Item(5, r).Value, 5) & " " & Strings.Left(Db1.Item(1, r).Value, 4) & " " & Strings.Left(Db1.Item(3, r).Value, 3) & "/"
        Next

        ' International mode fills the caller's lblinternacional labels and the Monex1/Monex2
        ' totals; national mode fills its lblotros labels.
        If AquienLlamas = "Pagos" Then
            If NnacionalTRansf = 1 Then

                Pagos.lblinternacional.Tag = dtsp2
                Pagos.lblinternacional.Text = My_Formati(lbltotalotros.Text, DecTot, 1)
                Pagos.lbldet_internacional.Text = dtsp

                Pagos.lblotro1.Text = My_Formati(lblFull1.Text, DecTot, 1)
                Pagos.lblotro2.Text = My_Formati(lblFull2.Text, DecTot, 1)
            Else

                Pagos.lblotros.Tag = dtsp2
                Pagos.lblotros.Text = My_Formati(lbltotalotros.Text, DecTot, 1)
                Pagos.lbldet_otrnacional.Text = dtsp

            End If
        ElseIf AquienLlamas = "Egresosmultip" Then
            ' Egresosmultip receives all three per-currency totals in either mode.
            Egresosmultip.lblmontoaplicado.Tag = dtsp2
            Egresosmultip.lblmontoaplicado.Text = My_Formati(lbltotalotros.Text, DecTot, 1)
            Egresosmultip.lbldet_todos.Text = dtsp

            Egresosmultip.lblotr0.Text = My_Formati(lblFull0.Text, DecTot, 1)
            Egresosmultip.lblotr1.Text = My_Formati(lblFull1.Text, DecTot, 1)
            Egresosmultip.lblotr2.Text = My_Formati(lblFull2.Text, DecTot, 1)
        Else
            ' Every caller key other than "Pagos" and "Egresosmultip", "CambioVuelto" included,
            ' writes into PagoCtrl.
            If NnacionalTRansf = 1 Then

                PagoCtrl.lblinternacional.Tag = dtsp2
                PagoCtrl.lblinternacional.Text = My_Formati(lbltotalotros.Text, DecTot, 1)
                PagoCtrl.lbldet_internacional.Text = dtsp

                PagoCtrl.lblotr1.Text = My_Formati(lblFull1.Text, DecTot, 1)
                PagoCtrl.lblotr2.Text = My_Formati(lblFull2.Text, DecTot, 1)

            Else

                PagoCtrl.lblotros.Tag = dtsp2
                PagoCtrl.lblotros.Text = My_Formati(lbltotalotros.Text, DecTot, 1)
                PagoCtrl.lbldet_otrnacional.Text = dtsp

            End If
        End If


        ' Results are passed only through the caller's labels before the form is closed and
        ' disposed.
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Lets mnuadd_Click finish the dialog through the same checks as the user's confirm.
        mnuisok.PerformClick()
    End Sub
    '//////////////////////////////////////////////////////////////ENLACE DE VPOS'''''''''''''''''''''''''''''''''''''''''''''
    Private Sub TlMerch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TlMerch.Click
        ' Toggles the flag that decides new rows' status, the merchant instruments and the
        ' lblsubaplica1 sum.
        If Val(LblMerchant.Tag) = 1 Then
            MsgBox("¡Desactivado el enlace de cobro en la plataforma Merchant!", MsgBoxStyle.Information, "Enlace Merchant desactivado")
            ChangeMerchan(False)
        Else
            ChangeMerchan(True)
            MsgBox("¡Activado el enlace de cobro en la plataforma Merchant!", MsgBoxStyle.Information, "Enlace Merchant Activado")
        End If
    End Sub
    Sub ChangeMerchan(na As Boolean)
        ' The flag lives in LblMerchant.Tag as 1 or 0, and every reader goes through Val.
        If na Then
            LblMerchant.Tag = 1
            LblMerchant.Text = "Merchant"
        Else
            LblMerchant.Tag = 0
            LblMerchant.Text = "Off"
        End If
    End Sub

End Class
