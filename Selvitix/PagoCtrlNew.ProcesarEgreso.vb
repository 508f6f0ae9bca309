' Records an outgoing payment from the values shown in the form's labels. Nparametro picks one of
' seven branches: lowering a customer's credit balance, refunding a customer's layaway payment,
' paying supplier documents, raising a supplier's advance, lending to an employee, an
' administrative outflow, or reducing petty cash. Each branch checks its amounts, calls the ledger
' helper for its case and then ReportarDocumentoEgreso, and builds a ReciboDatosInlude for
' RecibosGenerales when chkrecibo is checked. A branch sets EXLOk only after its ledger step
' succeeds, and EXLOk gates marking the pending payments under CtrlInterno, opening the drawer and
' clearing DbPagos. The form is closed after the Select, but the Exit Sub paths return before that
' and leave it open.
Imports MySql.Data.MySqlClient
Partial Public Class PagoCtrlNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nparametro selects the case, and a value outside 0 to 6 matches none, so EXLOk stays False
    ''' and the form just closes. CtrlInterno goes to ReportarDocumentoEgreso, names the cxpp temp
    ''' file in case 2 and keys Inst_Marcar_PagosPorPedidos at the end.
    ''' </summary>
    Private Sub ProcesarEgreso(ByVal Nparametro As Byte, ByVal CtrlInterno As Integer)

        ' tip starts as the document type label; case 5 overwrites it with "ADM" before reporting,
        ' while the final marking step reads LblTipoDoc again rather than tip.
        Dim tip As String = LblTipoDoc.Text

        ' Of these amounts, only cama1 to cama3 take values, in case 6, where they carry the
        ' amount for AddFondoValor split by currency.
        Dim cama1 As Double = 0
        Dim cama2 As Double = 0
        Dim cama3 As Double = 0
        Dim cama4 As Double = 0
        Dim cama5 As Double = 0
        Dim cama6 As Double = 0
        ' Set only by a branch whose ledger step succeeded; it decides whether the closing steps
        ' after the Select run.
        Dim EXLOk As Boolean = False
        Dim NumDocRelacionadas As String = ""

        Select Case Nparametro
            Case 0 'DISMINUIÓ EL SALDO A FAVOR DEL CLIENTE 
                ' An amount above the final debt is refused before anything is written.
                If CDbl(LblPagado.Text) > CDbl(LblFinal.Text) Then
                    MsgBox("¡El pago no puede ser mayor que la deuda!", MsgBoxStyle.Exclamation, "Pagos y Cobros")
                    Exit Sub
                End If
                ' And evaluates both sides. A partial amount is refused when several documents are
                ' selected: with a final of 500, paying 300 stops here, while paying exactly 500
                ' passes.
                If LblAmbito.Text = "Varios Documentos" And CDbl(LblPagado.Text) < CDbl(LblFinal.Text) Then
                    MsgBox("¡No puede hacer abonos si hay varios documentos!", MsgBoxStyle.Exclamation, "Pagos y Cobros")
                    Exit Sub
                End If


                ' The customer id is normalized through Val, and the paid amount is converted with
                ' PriceInDifMoneyDownS at the rate DevMonedaValorcambioDeCobroDBL gives for the
                ' currency in LblRegistarenMOneda. "-" asks for a subtraction. The report, the
                ' receipt and EXLOk all depend on this returning True.
                If Saldo_AfavorClientes(CStr(Val(lbllocalid.Text)), PriceInDifMoneyDownS(CDbl(LblPagado.Text), DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(Val(LblRegistarenMOneda.Text)))), Val(LblRegistarenMOneda.Text), "-", 1) = True Then
                    ' Strings.Left keeps at most the first 20 characters of the document number.
                    ReportarDocumentoEgreso(CtrlInterno, tip, Strings.Left(LblNrodoc.Text, 20), Val(lbllocalid.Text), Clientes.txtnombre.Text, Clientes.txtrif.Text, Clientes.txtdir.Text, Clientes.txttel.Text, "Disminución de Saldo a Favor Cliente")
                    MsgBox("¡Egreso Registrado correctamente!", MsgBoxStyle.Information, "Pagos realizados")
                    If chkrecibo.CheckState = CheckState.Checked Then
                        ' The receipt rate comes from LocalTasaCambio, not from the rate used for
                        ' the balance conversion above.
                        Dim Tasacambi As Double = LocalTasaCambio
                        Dim cama7 As Double = 0
                        ' Each label that is not numeric counts as zero, so a blank label cannot
                        ' stop the receipt.
                        If IsNumeric(LblDeudaInicial.Text) Then cama7 = CDbl(LblDeudaInicial.Text)
                        Dim Cama8 As Double = 0
                        If IsNumeric(LblPagosPrevios.Text) Then Cama8 = CDbl(LblPagosPrevios.Text)
                        Dim cama9 As Double = 0
                        If IsNumeric(LblPagado.Text) Then cama9 = CDbl(LblPagado.Text)
                        ' The balance left is the initial debt minus earlier and current payments.
                        ' For example, 1000 - (300 + 200) gives 500, while 1000 - (700 + 400)
                        ' gives -100, which the next check raises to 0.
                        Dim Cama10 As Double = cama7 - (Cama8 + cama9)

                        If Cama10 < 0 Then Cama10 = 0

                        Dim DOcTipo As String = "EGRESO"

                        Dim DocNombre As String = Clientes.txtnombre.Text
                        Dim Doctelef As String = Clientes.txtrif.Text

                        ' The three amounts are formatted with DecTot decimals through My_Formati
                        ' with flag 1, and the currency name comes from the number in
                        ' LblRegistarenMOneda.
                        Dim DepoINdodolares As New ReciboDatosInlude(0, DOcTipo, DocNombre, Doctelef, lbllocalid.Text, Main.LblFecaja.Text, LblFechaInicio.Text, PrepararFormatoTimeFree(Main.lblhora.Text), LblNrodoc.Text, LblEstation.Text, LblOperador.Text, My_Formati(cama7, DecTot, 1),
                                                                               My_Formati(Cama8, DecTot, 1), My_Formati(Cama10, DecTot, 1), CStr(Tasacambi), DevMonedaSTR(Val(LblRegistarenMOneda.Text)), My_Formati(cama9, DecTot, 1),
                                                                               LblAmbito.Text, "", LineaPagoStandar())

                        RecibosGenerales(0, DepoINdodolares)
                        DepoINdodolares = Nothing
                    End If
                    ' Reloads the customer so the form shows the new balance.
                    Clientes.FindCliente(lbllocalid.Text, 0)
                    EXLOk = True
                End If
            ' Case 1 makes the same two amount checks as case 0, then moves the paid amount back
            ' from paid to owed on the customer's layaway record.
            Case 1 'DEVOLUCION DE CLIENTE
                'REGISTRAR EGRESO POR DEVOLUCION DE CLIENTE
                'AJUSTAR DEUDA DEL CLIENTE PARA DISMINUIR LO PAGADO Y AUMENTAR DEUDA ORIGINAL CON LOS TEXT CORESPONDIENTES

                'chequeos iniciales
                If CDbl(LblPagado.Text) > CDbl(LblFinal.Text) Then
                    MsgBox("¡El pago no puede ser mayor que la deuda!", MsgBoxStyle.Exclamation, "Pagos y Cobros")
                    Exit Sub
                End If
                If LblAmbito.Text = "Varios Documentos" And CDbl(LblPagado.Text) < CDbl(LblFinal.Text) Then
                    MsgBox("¡No puede hacer abonos si hay varios documentos!", MsgBoxStyle.Exclamation, "Pagos y Cobros")
                    Exit Sub
                End If

                'AJUSTAR DEUDA DEL CLIENTE PARA DISMINUIR LO PAGADO Y AUMENTAR DEUDA ORIGINAL CON LOS TEXT CORESPONDIENTES
                If CrearVarios("Update clientes Set caultimopago =" & Replace(My_Formati(CDbl(LblPagado.Text), DecTot, 0), ",", ".") & ", cadefecha='" & FechaFormatedYMD(Main.LblFecaja.Text) & "', " &
                               "catotalpago = catotalpago - " & Replace(My_Formati(CDbl(LblPagado.Text), DecTot, 0), ",", ".") & ", catotaldeuda = catotaldeuda + " & Replace(My_Formati(CDbl(LblPagado.Text), DecTot, 0), ",", ".") & "  where cid ='" & Val(lbllocalid.Text) & "' and caaparte ='" & MySqlHelper.EscapeString(LblNrodoc.Text) & "';", 0) Then
                    ' Reached only when CrearVarios ran the update that sets caultimopago and
                    ' cadefecha, subtracts the amount from catotalpago and adds it to catotaldeuda
                    ' for the row matching cid and caaparte. The amount is formatted with DecTot
                    ' decimals and commas are replaced by dots so SQL reads it as a decimal.
                    ReportarDocumentoEgreso(CtrlInterno, tip, Strings.Left(LblNrodoc.Text, 20), Val(lbllocalid.Text), Clientes.txtnombre.Text, Clientes.txtrif.Text, Clientes.txtdir.Text, Clientes.txttel.Text, "Devolucion de abono por apartado")

                    'REGISTRAR EGRESO POR DEVOLUCION DE CLIENTE
                    MsgBox("¡Egreso Registrado correctamente!", MsgBoxStyle.Information, "Pagos realizados")
                    If chkrecibo.CheckState = CheckState.Checked Then
                        Dim Tasacambi As Double = LocalTasaCambio
                        Dim cama11 As Double = 0
                        If IsNumeric(LblDeudaInicial.Text) Then cama11 = CDbl(LblDeudaInicial.Text)
                        Dim Cama12 As Double = 0
                        If IsNumeric(LblPagosPrevios.Text) Then Cama12 = CDbl(LblPagosPrevios.Text)
                        Dim cama13 As Double = 0
                        If IsNumeric(LblPagado.Text) Then cama13 = CDbl(LblPagado.Text)
                        Dim Cama14 As Double = cama11 - (Cama12 + cama13)

                        If Cama14 < 0 Then Cama14 = 0

                        ' This receipt type differs from case 0, while the amounts are worked out
                        ' the same way.
                        Dim DOcTipo As String = "EGRESO APARTADO"

                        Dim DocNombre As String = Clientes.txtnombre.Text
                        Dim Doctelef As String = Clientes.txtrif.Text

                        Dim DepoINdodolares As New ReciboDatosInlude(0, DOcTipo, DocNombre, Doctelef, lbllocalid.Text, Main.LblFecaja.Text, LblFechaInicio.Text, PrepararFormatoTimeFree(Main.lblhora.Text), LblNrodoc.Text, LblEstation.Text, LblOperador.Text, My_Formati(cama11, DecTot, 1),
                                                                               My_Formati(Cama12, DecTot, 1), My_Formati(Cama14, DecTot, 1), CStr(Tasacambi), DevMonedaSTR(Val(LblRegistarenMOneda.Text)), My_Formati(cama13, DecTot, 1),
                                                                               LblAmbito.Text, "", LineaPagoStandar())

                        RecibosGenerales(0, DepoINdodolares)
                        DepoINdodolares = Nothing
                    End If

                    ' Here the id goes through Val first, while case 0 passes the label text as it
                    ' is.
                    Clientes.FindCliente(Val(lbllocalid.Text), 0)
                    EXLOk = True
                End If
            ' Case 2 spreads the paid amount over the supplier documents listed in lblcodigoclass,
            ' one after another. Any excess over the debt can become an advance for the supplier.
            Case 2 'DEVOLUCION A PROVEEDOR
                ' 0 keeps the advance in Mone and 1 records it in Monex1; this value is passed to
                ' Saldo_Proveedores later.
                Dim SaldoenMone As Byte = 0
                '-AJUSTE DE SALDO A FAVOR DE PROVEEDOR PORQUE EL EGRESO AUMENTÓ SU PAGADO POR ENCIMA DE LA DEUDA
                Dim SaldoaFavor As Double = My_Formati(CDbl(LblPagado.Text) - CDbl(LblFinal.Text), DecTot, 0)
                ' SaldoaFavor is the paid amount minus the final debt, rounded with My_Formati
                ' flag 0; paying 1200 against 1000 gives 200. A zero or negative result skips both
                ' questions.
                If SaldoaFavor > 0 Then
                    MsgBox("¡El Total a pagar " & LblPagado.Text & " es superior al total de la deuda " & LblFinal.Text & "!", MsgBoxStyle.Exclamation, "Pagos y Cobros")
                    '-DETERMINAR MONEDA SELECCIONADA PARA AJUSTAR SALDO 
                    Dim Respuesta As Byte = MsgBox("¿Desea dejar la diferencia de " & My_Formati(SaldoaFavor, DecTot, 1) & " como anticipo de pago al Proveedor?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Determinar Saldo a Favor")
                    ' Declining the advance leaves the method before any document is touched.
                    If Respuesta = MsgBoxResult.No Then Exit Sub
                    Respuesta = MsgBox("¿El anticipo se registrará en Moneda " & Mone.ToString & " o en Moneda " & Monex1.ToString & "?" & vbCrLf & "Para " & Mone.ToString & " Pulse Si" & vbCrLf & "Para " & Monex1.ToString & " Pulse No", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Determinar anticipo proveedor en tipo Moneda")
                    ' Yes keeps the advance in Mone; No records it in Monex1 and first converts
                    ' the amount with PriceInDifMoneyDownS at LocalTasaCambio.
                    If Respuesta = MsgBoxResult.No Then
                        SaldoenMone = 1
                        SaldoaFavor = PriceInDifMoneyDownS(SaldoaFavor, LocalTasaCambio)
                    Else
                        SaldoenMone = 0
                    End If

                End If
                ' The whole paid amount, excess included, is what the documents draw from below.
                Dim Totalapagar As Double = CDbl(LblPagado.Text)
                'VERIFICA EXISTENCIA EN LABEL DE CONTROL PPROVEEDOR
                Dim misDocProv() = Split(lblcodigoclass.Text, "~")
                Dim TotalDocs As Integer = UBound(misDocProv)
                Dim LastMone As String = "0"
                Dim DontaDocs As Integer = 0
                Dim Nt As Integer
                For Nt = 0 To TotalDocs
                    Dim Subdatos() = Split(misDocProv(Nt), "|*|")
                    If misDocProv(Nt) <> "" Then
                        'para aplicar el monto debemos utilizar el mismo proceso que se utilizó en pago proveedor en el momento del abono
                        Dim iDPP As Integer = Val(Subdatos(0))
                        ' Field order: 0 id, 1 original amount, 2 currency number, 3 original
                        ' amount in the other field, 4 issue date, 5 document number, 6 type, 7
                        ' paid so far, 8 a further paid value. Fields 1 and 7 are converted to
                        ' Double implicitly.
                        Dim DPPMonetarioOriginalMOneda As Double = Subdatos(1)
                        Dim DPPMone As Integer = Val(Subdatos(2))
                        Dim DPPMonetarioOriginalMONE0 As Double = Subdatos(3)
                        Dim FechadeEmiDPP As Object = Subdatos(4)
                        Dim NumerodeDoc As Object = Subdatos(5)
                        Dim TipoDocDPP As Object = Subdatos(6)
                        Dim DPPTotalpagadoenLMone As Double = Subdatos(7)
                        Dim DPPTotalpagadoenMONE0 As Object = Val(Subdatos(8))
                        ' When field 7 is zero, the full original amount becomes the most this
                        ' document can take.
                        If DPPTotalpagadoenLMone = 0 Then DPPTotalpagadoenLMone = DPPMonetarioOriginalMOneda
                        ' Documents in another currency are converted with PriceInDifMoneyUPS at
                        ' LblTasaCambio before their cap is compared with Totalapagar.
                        If DPPMone > 0 Then
                            DPPMonetarioOriginalMOneda = PriceInDifMoneyUPS(DPPMonetarioOriginalMOneda, LblTasaCambio.Text)
                            DPPTotalpagadoenLMone = PriceInDifMoneyUPS(DPPTotalpagadoenLMone, LblTasaCambio.Text)
                        End If
                        If Totalapagar > 0 Then
                            'determinar cuanto se pagará en la moneda que entra
                            If Totalapagar < DPPTotalpagadoenLMone Then
                                DPPTotalpagadoenLMone = Totalapagar
                            End If
                            If DPPTotalpagadoenLMone > 0 Then
                                Dim DPPTotalpagadoenMONE0Finalmas As Double = DPPTotalpagadoenLMone
                                Dim ElMontoRestaMONE0 As Double = DPPMonetarioOriginalMOneda
                                ' The applied amount and the original amount are converted back
                                ' with PriceInDifMoneyDownS at the same rate, and these converted
                                ' values are what gets stored.
                                If DPPMone > 0 Then
                                    ElMontoRestaMONE0 = PriceInDifMoneyDownS(DPPMonetarioOriginalMOneda, LblTasaCambio.Text)
                                    DPPTotalpagadoenMONE0Finalmas = PriceInDifMoneyDownS(DPPTotalpagadoenLMone, LblTasaCambio.Text)
                                End If
                                ' A document is counted, logged and deducted from Totalapagar only
                                ' when this call returns True; a document that fails keeps nothing
                                ' of the payment.
                                If Inst_AbonarDevolverDeudaSupplierDocs(iDPP, DPPTotalpagadoenMONE0Finalmas, Main.LblFecaja.Text, True) Then
                                    DontaDocs += 1
                                    ' Holds the number of the last document an amount was applied to.
                                    LastMone = NumerodeDoc
                                    ' The record appended to cxpp plus CtrlInterno keeps the same
                                    ' nine-field layout, with the converted original amount in
                                    ' field 1, the rate in field 3 and the applied amount in field
                                    ' 7, and it ends with "~" so later records can follow.
                                    Dim GFText As String = RutaMain.ToString & EmpFolder & "Cuentas\cxpp" & CtrlInterno & ".tmp"
                                    Dim GSText As String = iDPP & "|*|" & ElMontoRestaMONE0 & "|*|" & DPPMone & "|*|" & CDbl(LblTasaCambio.Text) &
                                            "|*|" & FechadeEmiDPP & "|*|" & NumerodeDoc & "|*|" & TipoDocDPP & "|*|" & DPPTotalpagadoenMONE0Finalmas & "|*|" & DPPTotalpagadoenMONE0 & "~"
                                    GuardarCualquierDato_Append(GFText, GSText)
                                    ' Only the applied part is subtracted, so what is left goes on
                                    ' to the next documents until Totalapagar reaches zero. For
                                    ' example, with 150 to pay and documents of 100 and 80 whose
                                    ' paid fields are zero, the first gets 100 and the second 50.
                                    Totalapagar = Totalapagar - DPPTotalpagadoenLMone
                                End If
                            End If
                        End If


                    End If
                Next

                Dim MasSaldoAfavor As String = ""
                ' For example, three documents paid with an excess give "Pago 3 Documentos mas
                ' Saldo a Favor".
                If SaldoaFavor > 0 Then MasSaldoAfavor = " mas Saldo a Favor"
                Dim TipoDePago As String = "Pago Documento" & MasSaldoAfavor
                ' When several documents took part, LastMone is reset to "0", so the report and
                ' the receipt carry no single document number.
                If DontaDocs > 1 Then
                    LastMone = "0"
                    TipoDePago = "Pago " & DontaDocs & " Documentos" & MasSaldoAfavor
                End If

                ' AndAlso skips the report when no document took any amount. In that case the
                ' advance is not recorded and EXLOk stays False.
                If DontaDocs > 0 AndAlso ReportarDocumentoEgreso(CtrlInterno, tip, Strings.Left(LastMone, 20), Val(lbllocalid.Text), proveedor.txtproveedor.Text, proveedor.txtrif.Text, proveedor.txtdir.Text, proveedor.txttel.Text, TipoDePago) Then

                    MsgBox("¡Pago Registrado correctamente!", MsgBoxStyle.Information, "Pagos realizados")

                    Dim DescripDoc1 As String = " Pago Documento (" & LastMone & ") Proveedor: " & proveedor.txtrif.Text & "-" & Strings.Left(proveedor.txtproveedor.Text, 7) & "..."
                    If chkrecibo.CheckState = CheckState.Checked Then
                        Dim Tasacambi As Double = LocalTasaCambio
                        Dim cama33 As Double = 0
                        If IsNumeric(LblDeudaInicial.Text) Then cama33 = CDbl(LblDeudaInicial.Text)
                        Dim Cama34 As Double = 0
                        If IsNumeric(LblPagosPrevios.Text) Then Cama34 = CDbl(LblPagosPrevios.Text)
                        Dim cama35 As Double = 0
                        If IsNumeric(LblPagado.Text) Then cama35 = CDbl(LblPagado.Text)
                        Dim Cama36 As Double = cama33 - (Cama34 + cama35)

                        If Cama36 < 0 Then Cama36 = 0

                        ' The receipt type repeats the payment description, and the receipt's
                        ' document number is LastMone.
                        Dim DOcTipo As String = "EGRESO por Pago " & TipoDePago
                        Dim DocNombre As String = proveedor.txtproveedor.Text
                        Dim Doctelef As String = proveedor.txtrif.Text


                        Dim DepoINdodolares As New ReciboDatosInlude(0, DOcTipo, DocNombre, Doctelef, lbllocalid.Text, Main.LblFecaja.Text, LblFechaInicio.Text, PrepararFormatoTimeFree(Main.lblhora.Text), LastMone, LblEstation.Text, LblOperador.Text, My_Formati(cama33, DecTot, 1),
                                                                               My_Formati(Cama34, DecTot, 1), My_Formati(Cama36, DecTot, 1), CStr(Tasacambi), DevMonedaSTR(Val(LblRegistarenMOneda.Text)), My_Formati(cama35, DecTot, 1),
                                                                               LblAmbito.Text, "", LineaPagoStandar())

                        RecibosGenerales(0, DepoINdodolares)
                        DepoINdodolares = Nothing
                    End If

                    ' The advance is added, and the payment counts as done, only when a document
                    ' took part of it and the payment report succeeded.
                    If SaldoaFavor > 0 Then
                        ' Adds SaldoaFavor with "+" in the currency chosen above; only the
                        ' confirmation message depends on its result.
                        If Saldo_Proveedores(CStr(Val(lbllocalid.Text)), SaldoaFavor, SaldoenMone, "+", 1) Then
                            MsgBox("¡Se incluyó adelanto a favor del Proveedor por " & DevMonedaSTR(SaldoenMone) & " " & My_Formati(SaldoaFavor, DecTot, 1) & "!", MsgBoxStyle.Information, "Adelanto Satisfactorio")
                        End If
                    End If
                    'SALDO A FAVOR DE PROVEEDOR

                    EXLOk = True
                End If

                ' Reloads the supplier after every run of case 2, whether or not the report
                ' succeeded.
                proveedor.FindProvee(lbllocalid.Text, 0)
            ' Case 3 only adds the paid amount to the supplier's advance. The amount is converted
            ' at the rate for the chosen currency, and the report is built with a description
            ' taken from lblpgo.
            Case 3 'incremento de saldo adelantado a proveedor
                If Saldo_Proveedores(CStr(Val(lbllocalid.Text)), PriceInDifMoneyDownS(CDbl(LblPagado.Text), DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(Val(LblRegistarenMOneda.Text)))), Val(LblRegistarenMOneda.Text), "+", 1) Then
                    MsgBox("¡Pago Adelantado a Prooveedor Registrado correctamente!", MsgBoxStyle.Information, "Pagos realizados")
                    ReportarDocumentoEgreso(CtrlInterno, tip, Strings.Left(LblNrodoc.Text, 20), Val(lbllocalid.Text), proveedor.txtproveedor.Text, proveedor.txtrif.Text, "", "", "Ingreso Saldo proveedor: " & lblpgo.Text)
                    ' The supplier is reloaded before the receipt is built, unlike case 2, which
                    ' reloads at the end.
                    proveedor.FindProvee(lbllocalid.Text, 0)
                    If chkrecibo.CheckState = CheckState.Checked Then
                        Dim Tasacambi As Double = LocalTasaCambio
                        Dim cama25 As Double = 0
                        If IsNumeric(LblDeudaInicial.Text) Then cama25 = CDbl(LblDeudaInicial.Text)
                        Dim Cama26 As Double = 0
                        If IsNumeric(LblPagosPrevios.Text) Then Cama26 = CDbl(LblPagosPrevios.Text)
                        Dim cama27 As Double = 0
                        If IsNumeric(LblPagado.Text) Then cama27 = CDbl(LblPagado.Text)
                        Dim Cama28 As Double = cama25 - (Cama26 + cama27)

                        If Cama28 < 0 Then Cama28 = 0

                        Dim DOcTipo As String = "ANTICIPO Pago Adelantado (Aumento de Saldo a Favor Proveedor)"

                        Dim DocNombre As String = proveedor.txtproveedor.Text
                        Dim Doctelef As String = proveedor.txtrif.Text

                        Dim DepoINdodolares As New ReciboDatosInlude(0, DOcTipo, DocNombre, Doctelef, lbllocalid.Text, Main.LblFecaja.Text, LblFechaInicio.Text, PrepararFormatoTimeFree(Main.lblhora.Text), LblNrodoc.Text, LblEstation.Text, LblOperador.Text, My_Formati(cama25, DecTot, 1),
                                                                               My_Formati(Cama26, DecTot, 1), My_Formati(Cama28, DecTot, 1), CStr(Tasacambi), DevMonedaSTR(Val(LblRegistarenMOneda.Text)), My_Formati(cama27, DecTot, 1),
                                                                               LblAmbito.Text, "", LineaPagoStandar())

                        RecibosGenerales(0, DepoINdodolares)
                        DepoINdodolares = Nothing

                    End If

                    EXLOk = True
                End If
            ' Case 4 adds the paid amount to emdeudaactual and sets emfechafalta on the employee
            ' row matched by emrif. The amount is prepared with PrepararMontosDBLparaDB and the
            ' rif is escaped with MySqlHelper.EscapeString.
            Case 4
                'aumentando saldo deudor de empleados
                If CrearVarios("Update employes Set emdeudaactual=emdeudaactual + " & PrepararMontosDBLparaDB(CStr(CDbl(LblPagado.Text))) &
                               ",emfechafalta='" & FechaFormatedYMD(Main.LblFecaja.Text) & "' where emrif ='" & MySqlHelper.EscapeString(Empleados.txtrif.Text) & "'", 0) Then
                    MsgBox("¡Deuda aumentada Satisfactoriamente!", MsgBoxStyle.Information, "Vales y Prestamos")
                    ' The employee report uses 0 as the id and leaves the address and phone empty.
                    ReportarDocumentoEgreso(CtrlInterno, tip, Strings.Left(LblNrodoc.Text, 20), 0, Empleados.txtnombre.Text, Empleados.txtrif.Text, "", "", "Prestamo a Empleado")
                    MsgBox("¡Egreso Registrado correctamente!", MsgBoxStyle.Information, "Pagos realizados")
                    Empleados.FindEmploy(Empleados.txtrif.Text)
                    If chkrecibo.CheckState = CheckState.Checked Then
                        ' This receipt takes its rate from the chosen currency and its balance
                        ' from the initial debt minus the paid amount, floored at zero; for
                        ' example, 300 - 100 gives 200. The other amounts are the label texts as
                        ' they are.
                        Dim iV As Double = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(Val(LblRegistarenMOneda.Text)))
                        Dim camaniar As Double = CDbl(LblDeudaInicial.Text) - CDbl(LblPagado.Text)
                        If camaniar < 0 Then camaniar = 0

                        Dim DepoINdodolares As New ReciboDatosInlude(0, "Prestamo o Vale a Empleado", Empleados.txtnombre.Text, Empleados.txtrif.Text, lbllocalid.Text, Main.LblFecaja.Text, LblFechaInicio.Text, PrepararFormatoTimeFree(Main.lblhora.Text), LblNrodoc.Text, LblEstation.Text, LblOperador.Text, LblDeudaInicial.Text,
                                                                       LblPagosPrevios.Text, My_Formati(camaniar, DecTot, 1), CStr(iV), DevMonedaSTR(Val(LblRegistarenMOneda.Text)), LblPagado.Text,
                                                                       LblAmbito.Text, "", LineaPagoStandar())
                        RecibosGenerales(0, DepoINdodolares)
                        DepoINdodolares = Nothing
                    End If
                    If chkrecibo.CheckState = CheckState.Checked Then
                        Dim TasaCambi As Double = LocalTasaCambio
                        Dim cama1t As Double = 0
                        If IsNumeric(LblDeudaInicial.Text) Then cama1t = CDbl(LblDeudaInicial.Text)
                        Dim Cama2t As Double = 0
                        If IsNumeric(LblPagosPrevios.Text) Then Cama2t = CDbl(LblPagosPrevios.Text)
                        Dim cama3t As Double = 0
                        If IsNumeric(LblPagado.Text) Then cama3t = CDbl(LblPagado.Text)
                        Dim Cama4t As Double = cama1t - (Cama2t + cama3t)

                        If Cama4t < 0 Then Cama4t = 0

                        Dim DOcTipot As String = "Prestamo o Vale a Empleado"

                        Dim DocNombret As String = Empleados.txtnombre.Text
                        Dim Doctelef As String = Empleados.txtrif.Text

                        Dim DepoINdodolares As New ReciboDatosInlude(0, DOcTipot, DocNombret, Doctelef, lbllocalid.Text, Main.LblFecaja.Text, LblFechaInicio.Text, PrepararFormatoTimeFree(Main.lblhora.Text), LblNrodoc.Text, LblEstation.Text, LblOperador.Text, My_Formati(cama1t, DecTot, 1),
                                                                               My_Formati(Cama2t, DecTot, 1), My_Formati(Cama4t, DecTot, 1), CStr(TasaCambi), DevMonedaSTR(Val(LblRegistarenMOneda.Text)), My_Formati(cama3t, DecTot, 1),
                                                                               LblAmbito.Text, "", LineaPagoStandar())

                        RecibosGenerales(0, DepoINdodolares)
                        DepoINdodolares = Nothing

                    End If

                    EXLOk = True
                End If
            ' Case 5 is an administrative outflow tied to no customer or supplier; it keeps only
            ' the check against the final amount.
            Case 5
                If CDbl(LblPagado.Text) > CDbl(LblFinal.Text) Then
                    MsgBox("¡El Monto no puede ser mayor al determinado!", MsgBoxStyle.Exclamation, "Monto inválido")
                    Exit Sub
                End If

                tip = "ADM"
                ' Single quotes are removed from lblcodigoclass, and the result becomes both the
                ' report description and the reference for the station movement.
                Dim Ctrlabiertas As String = lblcodigoclass.Text.Replace("'", "")
                If ReportarDocumentoEgreso(CtrlInterno, tip, Strings.Left(LblNrodoc.Text, 20), 0, "Egreso Extraordinario", "", "", "", Ctrlabiertas) = True Then
                    ' The station movement is reported only when both station and operator labels
                    ' have text.
                    If LblEstation.Text <> "" And LblOperador.Text <> "" Then
                        'REPORTA MOVIMIENTO AL ESTATION LogDocEmiFiscon
                        Dim LocalMontoVenta As Double = CDbl(LblPagado.Text)
                        Dim LocalTipoMonetario As String = DevMonedaSTR(Val(LblRegistarenMOneda.Text))
                        ' Amounts not in Mone are converted with PriceInDifMoneyDownS at their
                        ' currency's rate, while the currency name passed on stays the chosen one.
                        If LocalTipoMonetario <> Mone.ToString Then
                            LocalMontoVenta = PriceInDifMoneyDownS(LocalMontoVenta, DevMonedaValorcambioDeCobroDBL(LocalTipoMonetario))
                        End If

                        ' "-" records the movement as money leaving that station and operator.
                        ReportarMovimientoEstationOperador(LblOperador.Text, LblEstation.Text, "-", LocalMontoVenta, LocalTipoMonetario, Ctrlabiertas)
                    End If

                    MsgBox("¡Egreso procesado satisfactoriamente!", MsgBoxStyle.Information, "Proceso Satisfactorio")

                    If chkrecibo.CheckState = CheckState.Checked Then
                        ' As in case 4, the balance is the initial debt minus the paid amount,
                        ' floored at zero, with the rate of the chosen currency.
                        Dim iV As Double = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(Val(LblRegistarenMOneda.Text)))
                        Dim camaniar As Double = CDbl(LblDeudaInicial.Text) - CDbl(LblPagado.Text)
                        If camaniar < 0 Then camaniar = 0

                        Dim DepoINdodolares As New ReciboDatosInlude(0, "Comprobante de Egreso", "Egreso Extraordinario", "", lbllocalid.Text, Main.LblFecaja.Text, LblFechaInicio.Text, PrepararFormatoTimeFree(Main.lblhora.Text), LblNrodoc.Text, LblEstation.Text, LblOperador.Text, LblDeudaInicial.Text,
                                                                       LblPagosPrevios.Text, My_Formati(camaniar, DecTot, 1), CStr(iV), DevMonedaSTR(Val(LblRegistarenMOneda.Text)), LblPagado.Text,
                                                                       LblAmbito.Text, "", LineaPagoStandar())
                        RecibosGenerales(0, DepoINdodolares)
                        DepoINdodolares = Nothing
                    End If


                    If chkrecibo.CheckState = CheckState.Checked Then
                        Dim TasaCambi As Double = LocalTasaCambio
                        Dim cama1t As Double = 0
                        If IsNumeric(LblDeudaInicial.Text) Then cama1t = CDbl(LblDeudaInicial.Text)
                        Dim Cama2t As Double = 0
                        If IsNumeric(LblPagosPrevios.Text) Then Cama2t = CDbl(LblPagosPrevios.Text)
                        Dim cama3t As Double = 0
                        If IsNumeric(LblPagado.Text) Then cama3t = CDbl(LblPagado.Text)
                        Dim Cama4t As Double = cama1t - (Cama2t + cama3t)

                        If Cama4t < 0 Then Cama4t = 0

                        Dim DOcTipot As String = "Comprobante de Egreso"

                        Dim DocNombret As String = "Egreso Extraordinario"
                        Dim Doctelef As String = ""

                        Dim DepoINdodolares As New ReciboDatosInlude(0, DOcTipot, DocNombret, Doctelef, lbllocalid.Text, Main.LblFecaja.Text, LblFechaInicio.Text, PrepararFormatoTimeFree(Main.lblhora.Text), LblNrodoc.Text, LblEstation.Text, LblOperador.Text, My_Formati(cama1t, DecTot, 1),
                                                                               My_Formati(Cama2t, DecTot, 1), My_Formati(Cama4t, DecTot, 1), CStr(TasaCambi), DevMonedaSTR(Val(LblRegistarenMOneda.Text)), My_Formati(cama3t, DecTot, 1),
                                                                               LblAmbito.Text, "", LineaPagoStandar())

                        RecibosGenerales(0, DepoINdodolares)
                        DepoINdodolares = Nothing

                    End If

                    EXLOk = True
                End If

            ' Case 6 takes the amount out of petty cash. Currency 1 goes into cama2 and currency 2
            ' into cama3, both converted at their rate; any other number puts the unconverted
            ' amount into cama1. For example, 50 in currency 2 leaves cama1 and cama2 at 0.
            Case 6
                Dim UserOperate As String = LblOperador.Text
                cama1 = 0
                cama2 = 0
                cama3 = 0
                Dim MonNum As Byte = Val(LblRegistarenMOneda.Text)
                If MonNum = 1 Then
                    cama2 = PriceInDifMoneyDownS(CDbl(LblPagado.Text), DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(MonNum)))
                ElseIf MonNum = 2 Then
                    cama3 = PriceInDifMoneyDownS(CDbl(LblPagado.Text), DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(MonNum)))
                Else
                    cama1 = CDbl(LblPagado.Text)
                End If

                Dim Dip As String = "-"
                Dim MotivoAjuste As String = "Disminución de fondo de Caja Chica en " & DevMonedaSTR(MonNum)

                ' "-" subtracts from the fund. Only on success is the report made and EXLOk set;
                ' this case shows no message and builds no receipt.
                If AddFondoValor(Dip, cama1, cama2, cama3, 0, MotivoAjuste, 1) Then
                    ReportarDocumentoEgreso(CtrlInterno, tip, Strings.Left(LblNrodoc.Text, 20), 0, "ADM - DISMINUCION FONDO CAJA CHICA", "", "", "", MotivoAjuste)
                    EXLOk = True
                End If

        End Select

        ' The pending payments are marked done, and the drawer opened, when the chosen case reported
        ' success, under the internal control number that Button7 took for them.
        If EXLOk = True Then
            ' The document type is read again from LblTipoDoc, so the "ADM" set in case 5 does not
            ' reach this call.
            Inst_Marcar_PagosPorPedidos(CtrlInterno, Main.LblFecaja.Text, True, DevTipoDocumentoSoloPagosByte(LblTipoDoc.Text))
            ' The drawer opens and the payment grid is emptied only after a successful case, so a
            ' failed case leaves DbPagos as it was.
            GavetaOpenIt(0)
            DbPagos.Rows.Clear()
        End If

        ' Runs after every case that did not leave through Exit Sub, successful or not.
        Me.Close()
        MyBase.Dispose()

    End Sub

End Class
