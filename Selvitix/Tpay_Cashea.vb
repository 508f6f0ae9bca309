''' <summary>
''' Opens, approves or voids a credit order for a sale through one of two payment gateways, chosen
''' by the gateway id passed to SetInfoData. SetInfoData fills in the amounts and looks up the
''' customer. If the customer is found, PrimerProceso opens the order and shows the down payment and
''' financed amounts; any failure sets a close flag that the Shown handler acts on. The user then
''' picks confirm or cancel and ticks a check box that enables the action button. Confirm may charge
''' the down payment and then approves the order; cancel voids it. A gateway reply counts as success
''' only when it is pipe-separated, has at least 17 fields and starts with "200"; on success the
''' financed amount and order id go to MediosPagosAdd before the form closes.
''' </summary>
Public Class Tpay_Cashea
    ''' <summary>
    ''' Set when customer lookup or order setup fails; the Shown handler closes the form when it is
    ''' True, so a failed setup never leaves a usable form on screen.
    ''' </summary>
    Private CerrrEsto As Boolean = False
    ''' <summary>
    ''' Set from the result of recording the down payment in ProcesodePago; Button1_Click skips the
    ''' charge while it is True, so a retry after a failed approval does not charge the down payment
    ''' again.
    ''' </summary>
    Private PagiLosto As Boolean = False
    '2=Megasoft (MGS)
    '5=SITEF
    Private DondeEstoy As Byte = 0
    ''' <summary>
    ''' Must run before the form is shown, because Cashea_Load and every process method read the
    ''' gateway id stored here, and CerrrEsto decides whether Shown closes the form. Valor1 is the
    ''' purchase total in local currency; the second-currency total is derived from it with the
    ''' current collection rate for Monex1.
    ''' </summary>
    Friend Sub SetInfoData(Valor1#, ByVal ricliente As String, ByVal Npedido As String, pasarelaID As Byte)
        Me.DondeEstoy = pasarelaID
        Me.Text = "Validador de Crédito de Cashea"
        LblOrdenId.Text = "0"
        LblSEqOrden.Text = "0"
        LblNombreCliente.Text = ""
        LblIdCliente.Text = 0
        LblPedido.Text = Npedido
        LblCedulaCliente.Text = ricliente
        LblMontoCompra.Text = My_Formati(Valor1#, DecTot, 1)
        LblMontoCompraDiv.Text = My_Formati(PriceInDifMoneyDownS(LblMontoCompra.Text, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 1)
        LblCliente.Text = "Cliente No registrado"
        ' Looks up the customer by id document with option 1; an order is opened with the gateway
        ' only for a customer that is found.
        If Me.BuscarClienteySaldos(LblCedulaCliente.Text, 1) Then
            LblCliente.Text = "Cliente Registrado"
            PrimerProceso()
        Else
            MsgBox("!No se puede vincular una Orden Intermediaria de Crédito sin un Cliente Definido!", MsgBoxStyle.Exclamation, "Necesita un Cliente para vincular Crédito")
            CerrrEsto = True
        End If
        LblMoneda.Text = Mone.ToString
        LblMonedaDiv.Text = Monex1.ToString
        LblMOneda2.Text = Mone.ToString
        LblMOneda2Div.Text = Monex1.ToString
        LblMOnedaFincia.Text = Mone.ToString
        LblMOnedaFinciaDiv.Text = Monex1.ToString
        ' Resets the receiving payment form with zeros before any result is known; Button1_Click
        ' later sends the real financed amount through the same call.
        MediosPagosAdd.GetRecibeValoresFrom(0, 0, "", 0, "", "", 0, 0, Main.LblFecaja.Text)
    End Sub
    Public Sub PrimerProceso()
        Dim Verhecho As Boolean = False
        Select Case DondeEstoy
            Case 2
                Dim nmegaClient As New Merchan_megasoft()
                ' Gateway 2 receives the local-currency total.
                Dim AccRet As String = nmegaClient.CasheaNewOrden(LblCedulaCliente.Text, LblMontoCompra.Text)
                Dim nRets() As String = Split(AccRet, "|")
                ' An upper bound above 15 means at least 17 fields; a shorter reply is treated as
                ' a failure even if it starts with "200".
                If UBound(nRets) > 15 Then 'Cantidad de campos que debe tener la trama 
                    If nRets(0) = "200" Then 'Y Si Se Codifico que FUE APROBADA
                        LblOrdenId.Text = nRets(10)
                        LblSEqOrden.Text = nRets(11)
                        ' Gateway 2 sends amounts as digits with two implied decimals, and a comma
                        ' is inserted before the last two, so "12345" becomes "123,45". A
                        ' non-numeric result leaves the amount at 0. Fields 6 and 8 fill the down
                        ' payment labels in local and second currency; fields 12 and 9 fill the
                        ' financed amount labels.
                        Dim MontoTexto As String = nRets(6).Remove(nRets(6).Length - 2, 2) + "," + Strings.Right(nRets(6), 2)
                        Dim PPun As Double = 0
                        If IsNumeric(MontoTexto) Then
                            PPun = CDbl(MontoTexto)
                        End If
                        LblInicial.Text = My_Formati(PPun, DecTot, 1)
                        MontoTexto = nRets(8).Remove(nRets(8).Length - 2, 2) + "," + Strings.Right(nRets(8), 2)
                        PPun = 0
                        If IsNumeric(MontoTexto) Then
                            PPun = CDbl(MontoTexto)
                        End If
                        LblInicialDiv.Text = My_Formati(PPun, DecTot, 1)

                        MontoTexto = nRets(12).Remove(nRets(12).Length - 2, 2) + "," + Strings.Right(nRets(12), 2)
                        PPun = 0
                        If IsNumeric(MontoTexto) Then
                            PPun = CDbl(MontoTexto)
                        End If
                        LblaFinanciar.Text = My_Formati(PPun, DecTot, 1)

                        MontoTexto = nRets(9).Remove(nRets(9).Length - 2, 2) + "," + Strings.Right(nRets(9), 2)
                        PPun = 0
                        If IsNumeric(MontoTexto) Then
                            PPun = CDbl(MontoTexto)
                        End If
                        LblaFinanciarDiv.Text = My_Formati(PPun, DecTot, 1)

                        ' The action list becomes usable only after an order has opened, so
                        ' Button1 cannot act on an order that does not exist.
                        cmbAcciones.Enabled = True
                        cmbAcciones.Focus()
                        Verhecho = True
                    End If
                End If
                If Verhecho = False Then
                    CerrrEsto = True
                End If
            Case 5
                Dim ncliente As New Merchan_sitef()
                ' Gateway 5 receives the second-currency total and the sale number as an integer;
                ' Val turns a non-numeric sale number into 0.
                Dim uData As String = ncliente.CasheaNewOrden(LblCedulaCliente.Text, LblMontoCompraDiv.Text, CInt(Val(LblPedido.Text)))
                Dim nc() As String = Split(uData, "|")
                If UBound(nc) > 15 Then 'Cantidad de campos que debe tener la trama 
                    If nc(0) = "200" Then
                        ' This gateway returns one identifier in field 7, and it is used as both
                        ' the order id and the sequence number.
                        LblOrdenId.Text = nc(7)
                        LblSEqOrden.Text = nc(7)
                        ' Only a SCAN_NOW status in field 1 continues the flow. Any other status,
                        ' or a No answer from the cashier, leaves Verhecho False, so the form
                        ' closes.
                        If nc(1) = "SCAN_NOW" Then
                            MsgBox("¡El cliente debe Escanear el Código QR ahora para continuar con el proceso!", MsgBoxStyle.Information, "Nueva Orden Creada")
                            Dim resp As Int16 = MsgBox("Si ya escaneó el código QR Pulse SI para confirmar y continuar, de lo contrario pulse NO para salir", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Esperando confirmación")
                            If resp = vbYes Then
                                ' Confirmation is sent only after the cashier answers Yes. This
                                ' reply carries its amounts as plain numbers, without the
                                ' implied-decimal conversion used for gateway 2.
                                uData = ncliente.CasheaConfirmarOrden(LblCedulaCliente.Text, CInt(Val(LblOrdenId.Text)))
                                Dim nc1() As String = Split(uData, "|")
                                If UBound(nc1) > 15 Then 'Cantidad de campos que debe tener la trama 
                                    If nc1(0) = "200" Then
                                        Dim MontoTexto As String = nc1(12)
                                        Dim PPun As Double = 0
                                        If IsNumeric(MontoTexto) Then
                                            PPun = CDbl(MontoTexto)
                                        End If
                                        LblInicial.Text = My_Formati(PPun, DecTot, 1)
                                        ' Starts from the local collection rate but uses the rate
                                        ' returned in field 9 when that field is numeric.
                                        Dim TasaCLiente As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
                                        If IsNumeric(nc1(9)) Then
                                            TasaCLiente = CDbl(nc1(9))
                                        End If
                                        MontoTexto = nc1(14)
                                        PPun = 0
                                        If IsNumeric(MontoTexto) Then
                                            PPun = CDbl(MontoTexto)
                                        End If
                                        LblInicialDiv.Text = My_Formati(PPun, DecTot, 1)
                                        MontoTexto = nc1(8)
                                        PPun = 0
                                        If IsNumeric(MontoTexto) Then
                                            PPun = CDbl(MontoTexto)
                                        End If
                                        LblaFinanciarDiv.Text = My_Formati(PPun, DecTot, 1)
                                        ' The financed amount in local currency is not read from
                                        ' the reply; it is computed from the second-currency
                                        ' amount in field 8 and TasaCLiente.
                                        Dim ValorFinanciadoBs As Double = PriceInDifMoneyUPS(LblaFinanciarDiv.Text, TasaCLiente)
                                        LblaFinanciar.Text = My_Formati(ValorFinanciadoBs, DecTot, 1)
                                        cmbAcciones.Enabled = True
                                        cmbAcciones.Focus()
                                        Verhecho = True
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                If Verhecho = False Then
                    CerrrEsto = True
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Approves the opened order for the down payment shown in LblInicial, and returns True only
    ''' for a valid reply that starts with "200".
    ''' </summary>
    Private Function SegndoProceso() As Boolean
        Dim RetValor As Boolean = False
        Select Case DondeEstoy
            Case 2
                Dim nmegaClient As New Merchan_megasoft()
                Dim AccRet As String = nmegaClient.CasheaAprobarOrden(LblOrdenId.Text, LblInicial.Text)
                Dim nRets() As String = Split(AccRet, "|")
                ' NMerchantParam is emptied and then holds the raw reply of this call, whether it
                ' succeeded or not.
                NMerchantParam.Length = 0
                NMerchantParam.Append((AccRet))
                If UBound(nRets) > 15 Then
                    If nRets(0) = "200" Then
                        RetValor = True
                    End If
                End If
            Case 5
                Dim ncliente As New Merchan_sitef()
                Dim uData As String = ncliente.CasheaAprobarOrden(LblCedulaCliente.Text, LblInicial.Text, LblOrdenId.Text)
                Dim nc() As String = Split(uData, "|")
                NMerchantParam.Length = 0
                NMerchantParam.Append(uData)
                If UBound(nc) > 15 Then
                    If nc(0) = "200" Then
                        RetValor = True
                    End If
                End If
        End Select
        Return RetValor
    End Function
    ''' <summary>
    ''' Charges the down payment with the chosen instrument. "Definir luego" returns True without
    ''' any charge, and gateway 5 also returns True without one, so in those cases only
    ''' SegndoProceso contacts the gateway.
    ''' </summary>
    Private Function ProcesodePago(ByVal ntipo As String) As Boolean
        If ntipo = "Definir luego" Then Return True
        Dim RetValor As Boolean = False
        Dim MpId As Integer = 0
        Dim Mpnombre As String = "PROCESO DE CASHEA"
        ' Looks up the predefined payment method of type 9 for this gateway. If the record has at
        ' least 7 fields, its id and name replace the defaults of 0 and the fixed name.
        Dim cStrm As String = ObtenerDatosdeMediodePago("mptipo=9 and mpidpasarela=" & DondeEstoy & " and mppredefine=1", 2)
        Dim campos() As String = Split(cStrm, "|")
        If UBound(campos) > 5 Then
            MpId = Val(campos(0))
            Mpnombre = campos(1)
        End If
        Select Case DondeEstoy
            Case 2
                Dim nmegaClient As New Merchan_megasoft()
                Dim Data As String = nmegaClient.Compra_Tarjetas(LblInicial.Text, LblCedulaCliente.Text, UsuarioEnMemoriaTemporal, 0)
                Dim ndats() As String = Split(Data, "|")
                If UBound(ndats) > 15 Then
                    If ndats(0) = "200" Then
                        RetValor = True
                        Dim MerchantM As String = ndats(2)
                        ' A non-empty field 2 is printed through ReciboAllPos, wrapped as "****"
                        ' plus the text plus "|".
                        If MerchantM <> "" Then ReciboAllPos("****" & MerchantM & "|")
                        Dim InsPaymentMedio As Byte = 0
                        Dim lote As String = ndats(22)
                        Dim referencia As String = ndats(26)
                        Dim Codauth As String = ndats(16)
                        Dim cambio As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
                        Dim Mp As Byte = 9
                        ' RetValor depends only on the gateway reply, while PagiLosto depends on
                        ' whether the payment record was saved; Button1_Click attempts the charge
                        ' again on the next confirm while PagiLosto is False.
                        PagiLosto = Inst_AddEdit_PagosNew(False, 0, CInt(Val(LblPedido.Text)), 0, MpId, Mp, 0, LblInicial.Text, LblInicial.Text, cambio, False, Main.LblFecaja.Text, Main.LblFecaja.Text, False, False, 0, lote, Codauth, 0, 0, Mpnombre, referencia, "", 1, True, 0, InsPaymentMedio, OperadorDiariodeTurno, GetIdNombreCaja(EstacionDiarioTurno))
                    End If
                End If
            Case 5
                Return True
        End Select
        Return RetValor
    End Function

    ''' <summary>
    ''' Voids the order. Gateway 2 identifies it by the sequence number, and gateway 5 by the
    ''' customer document and order id. On success, receipt text in field 2 is printed when present.
    ''' </summary>
    Private Function CancelarProceso() As Boolean
        Dim RetValor As Boolean = False
        Select Case DondeEstoy
            Case 2
                Dim nmegaClient As New Merchan_megasoft()
                Dim uData As String = nmegaClient.CasheaCancelOrden(LblSEqOrden.Text)
                Dim nc() As String = Split(uData, "|")
                If UBound(nc) > 15 Then
                    If nc(0) = "200" Then
                        RetValor = True
                        RetValor = True
                        Dim MerchantM As String = nc(2)
                        If MerchantM <> "" Then ReciboAllPos("****" & MerchantM & "|")
                    End If
                End If
            Case 5
                Dim ncliente As New Merchan_sitef()
                Dim uData As String = ncliente.CasheaCancelOrden(LblCedulaCliente.Text, LblOrdenId.Text)
                Dim nc() As String = Split(uData, "|")
                If UBound(nc) > 15 Then 'Cantidad de campos que debe tener la trama 
                    If nc(0) = "200" Then 'Y Si Se Codifico que FUE APROBADA
                        RetValor = True
                        RetValor = True
                        Dim MerchantM As String = nc(2)
                        If MerchantM <> "" Then ReciboAllPos("****" & MerchantM & "|")
                    End If
                End If
        End Select
        Return RetValor
    End Function
    ''' <summary>
    ''' Fills the customer id and name labels from fields 0 and 1 of the pipe-separated record
    ''' returned for Bfind. An empty search or an empty record returns False with the labels
    ''' cleared, and any exception also returns False.
    ''' </summary>
    Private Function BuscarClienteySaldos(ByVal Bfind As String, Op As Int16) As Boolean
        LblNombreCliente.Text = ""
        LblIdCliente.Text = 0
        If Bfind = "" Then
            Return False
        End If
        Dim IsCliente As Boolean = False
        Try
            Dim strm As String = ObtenerDatosdeClientes(Bfind, Op)
            If strm <> "" Then
                Dim nc() As String = Split(strm, "|")
                LblIdCliente.Text = Val(nc(0))
                LblNombreCliente.Text = nc(1)
                IsCliente = True
            End If
        Catch ex As Exception
            IsCliente = False
        End Try
        Return IsCliente
    End Function
    Sub New()
        ' Llamada necesaria por el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub

    ''' <summary>
    ''' Builds both option lists; it reads DondeEstoy, so SetInfoData must already have run.
    ''' </summary>
    Private Sub Cashea_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolHead.BackColor = MyColorDordaBex
        LblMonedaDiv.Text = Monex1.ToString

        Dim PrvMerchan As New Prod_listados()
        Dim merchanProvS As String = PrvMerchan.DevMerchanProvidersSTR(DondeEstoy)
        CmbInstrumentoPay.Items.Clear()
        CmbInstrumentoPay.Items.Add("Definir luego")
        CmbInstrumentoPay.Text = "Definir luego"
        ' Only gateway 2 offers a real payment instrument, and it is selected by default; other
        ' gateways can choose only "Definir luego".
        If DondeEstoy = 2 Then
            CmbInstrumentoPay.Items.Add(merchanProvS)
            CmbInstrumentoPay.Text = merchanProvS
        End If

        cmbAcciones.Items.Clear()
        cmbAcciones.Items.Add("Cancelar Orden")
        cmbAcciones.Items.Add("Confirmar Orden")

    End Sub
    ''' <summary>
    ''' Does nothing unless the check box is ticked. Any action text other than "Confirmar Orden",
    ''' including an empty selection, takes the cancel path.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not ChkOkSi.Checked Then Exit Sub
        If cmbAcciones.Text = "Confirmar Orden" Then
            Dim ok As Short = MsgBox("¿Desea Confirmar la Operación con un Pago de incial de: " & CmbInstrumentoPay.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar Pago y procesamiento de Orden por " & LblInicial.Text)
            If ok = vbNo Then Exit Sub
            If PagiLosto = False Then
                If ProcesodePago(CmbInstrumentoPay.Text) = False Then
                    MsgBox("¡No fue posible procesar el pago de la inicial!", MsgBoxStyle.Exclamation, "Imposible continuar con el proceso")
                    Exit Sub
                End If
            End If
            ' Approval runs after the down payment. If it fails, the form stays open, and a second
            ' confirm skips the charge when PagiLosto is True.
            If SegndoProceso() Then
                MsgBox("Orden APROBADA Satisfactoriamente", MsgBoxStyle.Information, "Orden Nro. " & LblOrdenId.Text)
            Else
                MsgBox("¡No fue posible Aprobar esta orden!", MsgBoxStyle.Exclamation, "Imposible aprobar orden")
                Exit Sub
            End If
        Else
            Dim ok As Short = MsgBox("¿Desea Cancelar y anular esta orden?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar petición de anulación")
            If ok = vbNo Then Exit Sub
            If CancelarProceso() Then
                MsgBox("Orden anulada Satisfactoriamente", MsgBoxStyle.Information, "Orden Nro. " & LblOrdenId.Text)
            Else
                MsgBox("¡No es posible anular esta orden!", MsgBoxStyle.Exclamation, "No fue posible anular orden")
                Exit Sub
            End If
        End If
        ' Confirm and cancel both pass the financed amount, currency and order id to the payment
        ' form; failures exit earlier, so this runs only on success.
        MediosPagosAdd.GetRecibeValoresFrom(LblaFinanciar.Text, LblaFinanciar.Text, LblMoneda.Text, 0, LblOrdenId.Text, "", 0, 0, Main.LblFecaja.Text)
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub Tpay_Apps_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' CerrrEsto is set during SetInfoData, before the form appears, so closing here is the
        ' first point at which the form can be closed.
        If CerrrEsto Then
            Me.Close()
            Me.Dispose()
        Else
            CmbInstrumentoPay.Focus()
        End If
    End Sub


    Private Sub CmbInstrumentoPay_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbInstrumentoPay.SelectedIndexChanged
        ' The Focused check limits this to changes made by the user, so the default set in
        ' Cashea_Load does not untick the box; any user change requires a new confirmation tick.
        If Not CmbInstrumentoPay.Focused Then Exit Sub
        ChkOkSi.Checked = False
    End Sub
    Private Sub cmbAcciones_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAcciones.SelectedIndexChanged
        If Not cmbAcciones.Focused Then Exit Sub
        ChkOkSi.Checked = False
        ' The payment instrument matters only for confirmation, so it is locked while cancel is
        ' selected.
        If cmbAcciones.Text = "Confirmar Orden" Then
            CmbInstrumentoPay.Enabled = True
        Else
            CmbInstrumentoPay.Enabled = False
        End If
    End Sub
    Private Sub ChkOkSi_CheckedChanged(sender As Object, e As EventArgs) Handles ChkOkSi.CheckedChanged
        ' The check box is the only thing that enables the action button, and both selection
        ' handlers untick it, so each new choice needs a fresh tick.
        Button1.Enabled = ChkOkSi.Checked
    End Sub

End Class
