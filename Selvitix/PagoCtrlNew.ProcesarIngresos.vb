' Posts a payment captured on this form in the way chosen by a mode byte, then runs a shared set
' of closing steps. Mode 0 spreads the paid amount over pending customer documents in order and
' can keep an overpayment as customer credit. Modes 1, 2, 3, 5 and 6 post, in turn, a layaway
' installment, an advance customer credit, an employee debt payment, a petty cash fund increase
' and a supplier balance decrease. Each branch reads amounts and identities from this form's
' labels and from the Clientes, Empleados or proveedor forms, reports the income through
' ReportarDocumentoIngreso keyed by CtrlInterno, and prints a receipt when chkrecibo is checked.
' The Exit Sub paths leave the form open and skip the closing steps, while every other path ends
' by closing the form.
Partial Public Class PagoCtrlNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nparametro picks the branch below, and CtrlInterno keys both the reported income document
    ''' and the temporary cx file written in mode 0. A value with no matching Case posts nothing and
    ''' goes straight to the closing steps with PagoOK still False.
    ''' </summary>
    Private Sub ProcesarIngresos(ByVal Nparametro As Byte, CtrlInterno As Integer)
        ' PagoOK decides at the end whether the payment grid is cleared. Each branch sets it only
        ' on its own success path.
        Dim PagoOK As Boolean = False
        ' The document type is read once here and passed to every ReportarDocumentoIngreso call
        ' below.
        Dim TipoDocumento As String = LblTipoDoc.Text
        'ESTRUCTURA DE VALOR PARAMETRO
        '0: LOCAL o LOCAL FACTURADOS
        '1: APARTADOS
        '2: PAGOS ADELANTADOS
        '3: PAGO DE VALES Y PRESTAMOS A EMPLEADOS
        '4: REVICION
        '5: AUMENTO DE FONDO DE CAJAS
        '6: PAGO ADELANTADO DEVOLUCION - PROOVEEDOR
        Select Case Nparametro
            Case 0   'Ingreso por Ventas
                Dim oMon As Byte = 0
                ' ResSal is the overpayment: the amount paid minus the final debt, rounded through
                ' My_Formati mode 0 with DecTot. For example, paying 120 against 100 gives 20,
                ' which triggers the credit prompts. Zero or a negative result means there is no
                ' credit.
                Dim ResSal As Double = My_Formati(CDbl(LblPagado.Text) - CDbl(LblFinal.Text), DecTot, 0)
                If (ResSal > 0) Then
                    'Saldo a Favor---------------------------------------------
                    MsgBox("¡El Total a pagar " & LblPagado.Text & " es superior al total de la deuda " & LblFinal.Text & "!", vbExclamation, "Pagos y Cobros")
                    ' Answering No abandons the whole payment before anything is posted, and the
                    ' form stays open because the closing steps below are skipped.
                    Dim hay As Byte = MsgBox("¿Desea dejar la diferencia de " & My_Formati(ResSal, DecTot, 1) & " como saldo a favor?", vbQuestion + vbYesNo, "Determinar Saldo a Favor")
                    If hay = vbNo Then
                        Exit Sub
                    Else
                        ' Yes keeps the credit in Mone with oMon 0. No stores it in Monex1, so
                        ' ResSal is converted with LocalTasaCambio and oMon becomes 1 for the
                        ' Saldo_AfavorClientes call at the end.
                        hay = MsgBox("¿El saldo a favor se registrará en Moneda " & Mone.ToString & " o en Moneda " & Monex1.ToString & "?" & vbCrLf & "Para " & Mone.ToString & " Pulse Si" & vbCrLf & "Para " & Monex1.ToString & " Pulse No", vbQuestion + vbYesNo, "Determinar Saldo a Favor en tipo Moneda")
                        If (hay = vbNo) Then
                            oMon = 1
                            ResSal = PriceInDifMoneyDownS(ResSal, LocalTasaCambio)
                        Else
                            oMon = 0
                        End If
                        ' If HrespA is False after Seguro returns, the method exits before any
                        ' document is paid.
                        Seguro(13, "Ingresar saldo a favor a: " & Clientes.txtnombre.Text & "," & Clientes.txtrif.Text)
                        If (HrespA = False) Then
                            Exit Sub
                        End If
                    End If
                End If
                '-->>LOS DOCUMENTOS PENDIENTES ESTARAN EN: 1)-->lblcodigoclass.text
                Dim CantPagosaPagar As Double = LblPagado.Text
                ' lblcodigoclass holds the pending document lines separated by "~". A trailing "~"
                ' yields an empty last entry, which the check below skips.
                Dim GetDocsSt() = Split(lblcodigoclass.Text, "~")
                Dim DimCantLines As Integer = UBound(GetDocsSt)
                ' RecibosMany counts the documents actually posted, and ReferenciaUnica keeps the
                ' number of the last one posted. Both shape the report title and reference after
                ' the loop.
                Dim RecibosMany As Integer = 0
                Dim ReferenciaUnica As String = "0"
                For linead As Integer = 0 To DimCantLines
                    ' Fields are separated by "|*|", and indexes 0 through 7 are read below, so a
                    ' non-empty line must carry at least eight fields.
                    Dim DetalleDocumentoaPagar() = Split(GetDocsSt(linead), "|*|")
                    If GetDocsSt(linead) <> "" Then
                        '-->FORMATO PARA SEPARACION DE LINEAS
                        '-->(IDUNICO PAGO | MONTO TOTAL DE LINEA | MONEDA A PAGAR[1|0] | MONTO A PAGAR EN DB | ESTATUS )"~"
                        Dim idunicoline As Integer = Val(DetalleDocumentoaPagar(0))
                        Dim MontoLineaaPagar As Double = DetalleDocumentoaPagar(1)
                        Dim MonedaLineaaPagar As Integer = Val(DetalleDocumentoaPagar(2))
                        Dim MonedaDB As Double = DetalleDocumentoaPagar(3)
                        Dim nrodoclinea = DetalleDocumentoaPagar(4)
                        Dim MontoOriginalLinea = DetalleDocumentoaPagar(5)
                        Dim MontoLineaaPAgarDB As Double = DetalleDocumentoaPagar(6)
                        Dim FechaPagoLinea = Val(DetalleDocumentoaPagar(7))
                        '--->VALIDACION MONEDA
                        If (MontoLineaaPAgarDB = 0) Then
                            ' When the DB amount is zero, the line total stands in for it, so the
                            ' document is paid against its full total.
                            MontoLineaaPAgarDB = MontoLineaaPagar
                        End If
                        '--->VALIDACION SI DOCULENTO ESTA ACTIVO EN LA TABLA COMO NO ESTA PAGADO
                        Dim ValidarestePago As Double = CantPagosaPagar
                        ' For a foreign-currency line, the remaining amount is converted with
                        ' LblTasaCambio so that the comparison and the cap below are made in the
                        ' line's own currency. Local lines are compared directly.
                        If (MonedaLineaaPagar > 0) Then
                            If (MonedaLineaaPagar = 0) Then
                                MontoLineaaPagar = PriceInDifMoneyDownS(MontoLineaaPagar, LblTasaCambio.Text)
                                MontoLineaaPAgarDB = PriceInDifMoneyDownS(MontoLineaaPAgarDB, LblTasaCambio.Text)
                            End If
                            ValidarestePago = PriceInDifMoneyDownS(CantPagosaPagar, LblTasaCambio.Text)
                        End If
                        '-->SI QUEDO DINERO COMO SALDO EN LA CUENTA
                        If (ValidarestePago > 0) Then
                            ' The last document reached may be paid only in part. For example,
                            ' with 30 left against 50 still to pay, only 30 is applied.
                            If (ValidarestePago < MontoLineaaPAgarDB) Then
                                MontoLineaaPAgarDB = ValidarestePago
                            End If
                            '-->SI LA CANTIDAD A PAGAR DE LA LINEA DEL DOCUMENTO ES MAOR QUE CERO(0) HA
                            If (MontoLineaaPAgarDB > 0) Then
                                ' Posts the capped amount against the document, dated with the
                                ' register date from Main. Only a True result counts the document,
                                ' logs it and lowers the remainder, so after a failed line the
                                ' money stays available for the documents that follow.
                                If (Inst_AbonarDevolverDeudaClientexDocs(idunicoline, MontoLineaaPAgarDB, Main.LblFecaja.Text, True) = True) Then
                                    RecibosMany = RecibosMany + 1
                                    ReferenciaUnica = nrodoclinea
                                    ' Each posted line is appended to cx<CtrlInterno>.tmp under
                                    ' the company's Cuentas folder. It keeps the same "|*|"
                                    ' layout, carries the exchange rate in field 3 and ends with
                                    ' "~".
                                    Dim ArchivoCtrlCx As String = RutaMain.ToString & EmpFolder & "Cuentas\cx" & CtrlInterno & ".tmp"
                                    Dim DatosVarios As String = CStr(idunicoline) & "|*|" & MontoLineaaPagar & "|*|" & MonedaLineaaPagar & "|*|" & CDbl(LblTasaCambio.Text) & "|*|" & nrodoclinea & "|*|" & MontoOriginalLinea & "|*|" & MontoLineaaPAgarDB & "|*|" & FechaPagoLinea & "~"
                                    GuardarCualquierDato_Append(ArchivoCtrlCx, DatosVarios)
                                    '---REBAJO EL MONTO COMO PAGADO----------
                                    Dim MontoauActualxMoneda As Double = MontoLineaaPAgarDB
                                    If (MonedaLineaaPagar > 0) Then
                                        ' An amount applied in foreign currency is converted back
                                        ' with PriceInDifMoneyUPS, so it is subtracted from the
                                        ' remainder in the same units the remainder uses.
                                        MontoauActualxMoneda = PriceInDifMoneyUPS(MontoLineaaPAgarDB, LblTasaCambio.Text)
                                    End If
                                    ' Worked example: 100 paid over local documents owing 60 and
                                    ' 70 posts 60 on the first and leaves 40. It then posts 40 on
                                    ' the second and leaves 0, so any later lines fail the
                                    ' remaining-balance check and are skipped.
                                    CantPagosaPagar = CantPagosaPagar - MontoauActualxMoneda
                                End If
                            End If
                        End If
                    End If
                Next
                '-->SALDO A FAVOR
                Dim TituloSolicitado As String = ""
                ' The title mentions the credit whenever an overpayment was accepted at the
                ' prompts.
                If (ResSal > 0) Then
                    TituloSolicitado = " mas Saldo a Favor"
                End If
                Dim titulosalida As String = "Pago Documento" & TituloSolicitado
                ' With two or more documents posted, the reference becomes "0" and the title shows
                ' the count, for example "Pago 3 Documentos". With exactly one, the reference
                ' keeps that document's number. With none, it stays "0" under "Pago Documento".
                If RecibosMany > 1 Then
                    ReferenciaUnica = "0"
                    titulosalida = "Pago " & RecibosMany & " Documentos" & TituloSolicitado
                End If

                ' The reference is cut to its first 20 characters. A receipt is only offered when
                ' this report returns True.
                If ReportarDocumentoIngreso(CtrlInterno, TipoDocumento, Microsoft.VisualBasic.Left(ReferenciaUnica, 20), Val(lbllocalid.Text), Clientes.txtnombre.Text,
                                        Clientes.txtrif.Text, Clientes.txtdir.Text, Clientes.txttel.Text, titulosalida) = True Then
                    MsgBox("¡Pago Registrado correctamente!", vbInformation, "Pagos realizados")
                    '-->VOY A GENERAR UN RECIBO TAMBIEN
                    Dim infojust As String = " Cobro Documento (" & ReferenciaUnica & ") Cliente: " & Clientes.txtrif.Text & "-" & Strings.Left(Clientes.txtnombre.Text, 7) & "..."
                    If chkrecibo.CheckState = Windows.Forms.CheckState.Checked Then
                        Dim TasadeCambio As Double = LocalTasaCambio
                        Dim Deudapago As Double = 0
                        ' Text that is not numeric leaves each figure at 0 rather than failing the
                        ' conversion.
                        If IsNumeric(LblDeudaInicial.Text) Then
                            Deudapago = LblDeudaInicial.Text
                        End If
                        Dim DeudayaPagado As Double = 0
                        If IsNumeric(LblPagosPrevios.Text) Then
                            DeudayaPagado = LblPagosPrevios.Text
                        End If
                        Dim MontoaPagar As Double = 0
                        If IsNumeric(LblPagado.Text) Then
                            MontoaPagar = LblPagado.Text
                        End If
                        ' The balance shown on the receipt is the initial debt less previous
                        ' payments and this payment, floored at zero. For example, 500 owed with
                        ' 200 paid before and 100 now gives 200, while paying 400 now would give
                        ' -100, which is shown as 0.
                        Dim SaldoAnterior As Double = Deudapago - (DeudayaPagado + MontoaPagar)
                        If (SaldoAnterior < 0) Then
                            SaldoAnterior = 0
                        End If
                        Dim TextConceptoText As String = "INGRESO por Pago " & titulosalida
                        Dim NamePersona As String = Clientes.txtnombre.Text
                        Dim RifPersona As String = Clientes.txtrif.Text
                        ' The receipt data comes from the form labels and from Main's date and
                        ' time. The currency name comes from LblRegistarenMOneda, and the amounts
                        ' are formatted with My_Formati mode 1.
                        Dim reciboDato As New ReciboDatosInlude(CStr(0), TextConceptoText, NamePersona, RifPersona, lbllocalid.Text, Main.LblFecaja.Text, LblFechaInicio.Text, PrepararFormatoTimeFree(Main.lblhora.Text),
                        ReferenciaUnica, LblEstation.Text, LblOperador.Text,
                        My_Formati(Deudapago, DecTot, 1),
                        My_Formati(DeudayaPagado, DecTot, 1),
                        My_Formati(SaldoAnterior, DecTot, 1), TasadeCambio, DevMonedaSTR(Val(LblRegistarenMOneda.Text)), My_Formati(MontoaPagar, DecTot, 1), LblAmbito.Text, "", LineaPagoStandar)
                        '-->Imprimir Recibo en modo Simple
                        RecibosGenerales(0, reciboDato)
                        reciboDato = Nothing
                    End If
                End If
                '-->AQUI EFECTUO EL SALDO A FAVOR
                If (ResSal > 0) Then
                    ' The credit is added after the report step and outside its success check. It
                    ' uses the customer RIF and the amount and currency chosen at the prompts.
                    If (Saldo_AfavorClientes(Clientes.txtrif.Text, ResSal, oMon, "+", 0) = True) Then
                        MsgBox("¡Se incluyó un saldo a favor del cliente por " & DevMonedaSTR(oMon) & " " & My_Formati(ResSal, DecTot, 1) & "!", vbInformation, "Saldo a favor Satisfactorio")
                    End If
                End If
                '--------------------------->AQUI CARGO LOS DOCUMENTOS QUE VAN A SER PAGADOS
                Clientes.FindCliente(lbllocalid.Text, 0)
                ' In this mode PagoOK is set even when no document was posted or the report
                ' returned False.
                PagoOK = True
            Case 1   'Pago de Apartado
                ' This mode refuses an overpayment outright and offers no credit.
                If CDbl(LblPagado.Text) > CDbl(LblFinal.Text) Then MsgBox("¡El pago no puede ser mayor que la deuda!", vbExclamation, "Pagos y Cobros") : Exit Sub
                ' When the scope is "Varios Documentos", only a payment equal to the debt is
                ' accepted, so partial installments require a single document.
                If LblAmbito.Text = "Varios Documentos" And CDbl(LblPagado.Text) < CDbl(LblFinal.Text) Then MsgBox("¡No puede hacer abonos si hay varios documentos!", vbExclamation, "Pagos y Cobros") : Exit Sub
                ' The installment is applied before reporting, with LocalTasaCambio and a "+"
                ' sign. PagoOK and the receipt depend only on the report result.
                AplicarAbonoApartadoaCliente(Val(lbllocalid.Text), LblPagado.Text, LocalTasaCambio, "+"c)
                Dim Motivos As String = "Pago de Apartado Pedido # " & LblNrodoc.Text
                If ReportarDocumentoIngreso(CtrlInterno, TipoDocumento, Microsoft.VisualBasic.Left(LblNrodoc.Text, 20), Val(lbllocalid.Text), Clientes.txtnombre.Text,
                                        Clientes.txtrif.Text, Clientes.txtdir.Text, Clientes.txttel.Text, Motivos) = True Then
                    MsgBox("¡Abono de Apartado registrado Satisfactoriamente!", vbInformation, "Pagos realizados")
                    '-->VOY A GENERAR UN RECIBO TAMBIEN
                    If chkrecibo.CheckState = Windows.Forms.CheckState.Checked Then
                        Dim TasadeCambio As Double = LocalTasaCambio
                        Dim Deudapago As Double = 0
                        If IsNumeric(LblDeudaInicial.Text) Then
                            Deudapago = LblDeudaInicial.Text
                        End If
                        Dim DeudayaPagado As Double = 0
                        If IsNumeric(LblPagosPrevios.Text) Then
                            DeudayaPagado = LblPagosPrevios.Text
                        End If
                        Dim MontoaPagar As Double = 0
                        If IsNumeric(LblPagado.Text) Then
                            MontoaPagar = LblPagado.Text
                        End If
                        Dim SaldoAnterior As Double = Deudapago - (DeudayaPagado + MontoaPagar)
                        If (SaldoAnterior < 0) Then
                            SaldoAnterior = 0
                        End If
                        Dim TextConceptoText As String = "INGRESO por Abono de Apartados"
                        Dim NamePersona As String = Clientes.txtnombre.Text
                        Dim RifPersona As String = Clientes.txtrif.Text
                        Dim reciboDato As New ReciboDatosInlude(CStr(0), TextConceptoText, NamePersona, RifPersona, lbllocalid.Text, Main.LblFecaja.Text, LblFechaInicio.Text, PrepararFormatoTimeFree(Main.lblhora.Text),
                        LblNrodoc.Text, LblEstation.Text, LblOperador.Text,
                        My_Formati(Deudapago, DecTot, 1),
                        My_Formati(DeudayaPagado, DecTot, 1),
                        My_Formati(SaldoAnterior, DecTot, 1), TasadeCambio, DevMonedaSTR(Val(LblRegistarenMOneda.Text)), My_Formati(MontoaPagar, DecTot, 1), LblAmbito.Text, "", LineaPagoStandar)
                        '-->Imprimir Recibo en modo Simple
                        RecibosGenerales(0, reciboDato)
                        reciboDato = Nothing
                    End If
                    Clientes.FindCliente(CStr(Val(lbllocalid.Text)), 0)
                    PagoOK = True
                End If
            Case 2   'Pagos Adelantados
                '-->AUMENTO EL SALDO A FAVOR DEL CLIENTE
                If (Saldo_AfavorClientes(Val(lbllocalid.Text), PriceInDifMoneyDownS(LblPagado.Text, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(Val(LblRegistarenMOneda.Text)))), Val(LblRegistarenMOneda.Text), "+", 1) = True) Then
                    Dim Motivo As String = "Aumento Saldo a Favor Cliente"
                    If ReportarDocumentoIngreso(CtrlInterno, TipoDocumento, Microsoft.VisualBasic.Left(LblNrodoc.Text, 20), Val(lbllocalid.Text), Clientes.txtnombre.Text, Clientes.txtrif.Text, Clientes.txtdir.Text, Clientes.txttel.Text, Motivo) = True Then
                        MsgBox("¡Pago Adelantado Registrado correctamente!", vbInformation, "Pagos realizados")
                        '-->VOY A GENERAR UN RECIBO TAMBIEN
                        If chkrecibo.CheckState = Windows.Forms.CheckState.Checked Then
                            Dim TasadeCambio As Double = LocalTasaCambio
                            Dim Deudapago As Double = 0
                            If IsNumeric(LblDeudaInicial.Text) Then
                                Deudapago = LblDeudaInicial.Text
                            End If
                            Dim DeudayaPagado As Double = 0
                            If IsNumeric(LblPagosPrevios.Text) Then
                                DeudayaPagado = LblPagosPrevios.Text
                            End If
                            Dim MontoaPagar As Double = 0
                            If IsNumeric(LblPagado.Text) Then
                                MontoaPagar = LblPagado.Text
                            End If
                            Dim SaldoAnterior As Double = Deudapago - (DeudayaPagado + MontoaPagar)
                            If (SaldoAnterior < 0) Then
                                SaldoAnterior = 0
                            End If
                            Dim TextConceptoText As String = "INGRESO Por Pago Adelantado (Aumento de Saldo a Favor)"
                            Dim NamePersona As String = Clientes.txtnombre.Text
                            Dim RifPersona As String = Clientes.txtrif.Text
                            Dim reciboDato As New ReciboDatosInlude(CStr(0), TextConceptoText, NamePersona, RifPersona, lbllocalid.Text, Main.LblFecaja.Text, LblFechaInicio.Text, PrepararFormatoTimeFree(Main.lblhora.Text),
                            LblNrodoc.Text, LblEstation.Text, LblOperador.Text,
                            My_Formati(Deudapago, DecTot, 1),
                            My_Formati(DeudayaPagado, DecTot, 1),
                            My_Formati(SaldoAnterior, DecTot, 1), TasadeCambio, DevMonedaSTR(Val(LblRegistarenMOneda.Text)), My_Formati(MontoaPagar, DecTot, 1), LblAmbito.Text, "", LineaPagoStandar)
                            '-->Imprimir Recibo en modo Simple
                            RecibosGenerales(0, reciboDato)
                            reciboDato = Nothing
                        End If
                        Clientes.FindCliente(lbllocalid.Text, 0)
                        ' PagoOK requires both the credit and the report to succeed.
                        PagoOK = True
                    End If
                End If
            Case 3   'Pago de Vales y Prestamos (Empleados)
                ' Uses the same overpayment check as mode 1.
                If CDbl(LblPagado.Text) > CDbl(LblFinal.Text) Then MsgBox("¡El pago no puede ser mayor que la deuda!", vbExclamation, "Pagos y Cobros") : Exit Sub
                ' The employee's current debt is lowered in place by the paid amount. Backslashes
                ' and single quotes in the RIF are doubled before it is embedded in the SQL
                ' literal, and the amount is formatted by PrepararMontosDBLparaDB.
                If (CrearVarios("Update employes Set emdeudaactual=emdeudaactual-" & PrepararMontosDBLparaDB(CDbl(LblPagado.Text)) & " where emrif='" & Replace(Replace(Empleados.txtrif.Text, "\", "\\"), "'", "''") & "';", 0)) Then
                    MsgBox("¡Pago o Abono Registrado Satisfactoriamente!", vbInformation, "Abono a Vales y Prestamos")
                    ' Reloads the employee so the form shows the reduced debt.
                    Empleados.FindEmploy(Empleados.txtrif.Text)
                    Dim detalles As String = "Pago deuda Empleados " & Empleados.txtnombre.Text & vbTab & Empleados.txtrif.Text
                    '-->VOY A GENERAR UN RECIBO TAMBIEN
                    If chkrecibo.CheckState = Windows.Forms.CheckState.Checked Then
                        Dim TasadeCambio As Double = LocalTasaCambio
                        Dim Deudapago As Double = 0
                        If IsNumeric(LblDeudaInicial.Text) Then
                            Deudapago = LblDeudaInicial.Text
                        End If
                        Dim DeudayaPagado As Double = 0
                        If IsNumeric(LblPagosPrevios.Text) Then
                            DeudayaPagado = LblPagosPrevios.Text
                        End If
                        Dim MontoaPagar As Double = 0
                        If IsNumeric(LblPagado.Text) Then
                            MontoaPagar = LblPagado.Text
                        End If
                        Dim SaldoAnterior As Double = Deudapago - (DeudayaPagado + MontoaPagar)
                        If (SaldoAnterior < 0) Then
                            SaldoAnterior = 0
                        End If
                        Dim TextConceptoText As String = "INGRESO Por Pago Deuda - Empleados"
                        Dim NamePersona As String = Empleados.txtnombre.Text
                        Dim RifPersona As String = Empleados.txtrif.Text
                        Dim reciboDato As New ReciboDatosInlude(CStr(0), TextConceptoText, NamePersona, RifPersona, lbllocalid.Text, Main.LblFecaja.Text, LblFechaInicio.Text, PrepararFormatoTimeFree(Main.lblhora.Text),
                        LblNrodoc.Text, LblEstation.Text, LblOperador.Text,
                        My_Formati(Deudapago, DecTot, 1),
                        My_Formati(DeudayaPagado, DecTot, 1),
                        My_Formati(SaldoAnterior, DecTot, 1), TasadeCambio, DevMonedaSTR(Val(LblRegistarenMOneda.Text)), My_Formati(MontoaPagar, DecTot, 1), LblAmbito.Text, "", LineaPagoStandar)
                        '-->Imprimir Recibo en modo Simple
                        RecibosGenerales(0, reciboDato)
                        reciboDato = Nothing
                    End If
                    ' The report is made after the receipt, with a fixed name and empty contact
                    ' fields, and its result does not affect PagoOK.
                    ReportarDocumentoIngreso(CtrlInterno, TipoDocumento, Microsoft.VisualBasic.Left(LblNrodoc.Text, 20), Val(lbllocalid.Text), "ADM - PAGO DEUDA EMPLEADO", "", "", "", detalles)
                    PagoOK = True
                End If
            Case 5
                Dim carga As String = LblOperador.Text
                Dim CashDolars As Double = 0
                Dim CashPesos As Double = 0
                Dim CashEuro As Double = 0
                ' The currency code decides which of the three fund amounts receives the sum: 1 is
                ' dollars, 2 is euros, and any other value is the local amount, taken unconverted.
                ' Only that one amount is non-zero when passed to AddFondoValor.
                Dim xTiDolar As Byte = Val(LblRegistarenMOneda.Text)
                Select Case xTiDolar
                    Case 1 'Dolares
                        CashDolars = PriceInDifMoneyDownS(LblPagado.Text, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(xTiDolar)))
                    Case 2 'Euros
                        CashEuro = PriceInDifMoneyDownS(LblPagado.Text, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(xTiDolar)))
                    Case Else
                        CashPesos = LblPagado.Text
                End Select
                Dim tipocantidad As String = "+"
                Dim conceptoadd As String = "Aumento de fondo de Caja Chica en " & DevMonedaSTR(xTiDolar)
                ' The report is sent only when the fund increase succeeds, and this mode prints no
                ' receipt.
                If AddFondoValor(tipocantidad, CashPesos, CashDolars, CashEuro, 0, conceptoadd, 0) = True Then
                    ReportarDocumentoIngreso(CtrlInterno, TipoDocumento, Microsoft.VisualBasic.Left(LblNrodoc.Text, 20), Val(lbllocalid.Text), "ADM - AUMENTO FONDO CAJA CHICA", "", "", "", conceptoadd)
                    PagoOK = True
                End If
            Case 6   'Pago Adelantado Proveedores
                '-->DISMUNUYO EL SALDO A FAVOR DEL PROVEEDOR
                If (Saldo_Proveedores(Val(lbllocalid.Text), PriceInDifMoneyDownS(LblPagado.Text, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(Val(LblRegistarenMOneda.Text)))), Val(LblRegistarenMOneda.Text), "-", 1) = True) Then
                    MsgBox("¡Devolver Saldo o Pago Adelantado a Prooveedor Registrado correctamente!", vbInformation, "Pagos realizados")
                    ' The report uses the supplier's name and RIF, and its result does not gate
                    ' PagoOK here.
                    ReportarDocumentoIngreso(CtrlInterno, TipoDocumento, Microsoft.VisualBasic.Left(LblNrodoc.Text, 20), Val(lbllocalid.Text), proveedor.txtproveedor.Text, proveedor.txtrif.Text, "", "", "ADM - DEVOLUCION SALDO PROVEEDOR")
                    If proveedor.FindProvee(lbllocalid.Text, 0) = False Then
                        proveedor.FindProvee(lbllocalid.Text, 0)
                    End If
                    '-->VOY A GENERAR UN RECIBO TAMBIEN
                    If chkrecibo.CheckState = Windows.Forms.CheckState.Checked Then
                        Dim TasadeCambio As Double = LocalTasaCambio
                        Dim Deudapago As Double = 0
                        If IsNumeric(LblDeudaInicial.Text) Then
                            Deudapago = LblDeudaInicial.Text
                        End If
                        Dim DeudayaPagado As Double = 0
                        If IsNumeric(LblPagosPrevios.Text) Then
                            DeudayaPagado = LblPagosPrevios.Text
                        End If
                        Dim MontoaPagar As Double = 0
                        If IsNumeric(LblPagado.Text) Then
                            MontoaPagar = LblPagado.Text
                        End If
                        Dim SaldoAnterior As Double = Deudapago - (DeudayaPagado + MontoaPagar)
                        If (SaldoAnterior < 0) Then
                            SaldoAnterior = 0
                        End If
                        Dim TextConceptoText As String = "REINTEGRO por Pago Adelantado (Devolución de Saldo a Favor - Proveedores)"
                        Dim NamePersona As String = proveedor.txtproveedor.Text
                        Dim RifPersona As String = proveedor.txtrif.Text
                        Dim reciboDato As New ReciboDatosInlude(CStr(0), TextConceptoText, NamePersona, RifPersona, lbllocalid.Text, Main.LblFecaja.Text, LblFechaInicio.Text, PrepararFormatoTimeFree(Main.lblhora.Text),
                        LblNrodoc.Text, LblEstation.Text, LblOperador.Text,
                        My_Formati(Deudapago, DecTot, 1),
                        My_Formati(DeudayaPagado, DecTot, 1),
                        My_Formati(SaldoAnterior, DecTot, 1), TasadeCambio, DevMonedaSTR(Val(LblRegistarenMOneda.Text)), My_Formati(MontoaPagar, DecTot, 1), LblAmbito.Text, "", LineaPagoStandar)
                        '-->Imprimir Recibo en modo Simple
                        RecibosGenerales(0, reciboDato)
                        reciboDato = Nothing
                    End If
                    PagoOK = True
                End If
        End Select
        ' Runs for every mode that reaches this point, failed ones included. It marks payments for
        ' CtrlInterno with the register date and the byte that DevTipoDocumentoSoloPagosByte
        ' derives from the document type.
        Inst_Marcar_PagosPorPedidos(CtrlInterno, Main.LblFecaja.Text, True, DevTipoDocumentoSoloPagosByte(LblTipoDoc.Text))
        ' Called whether or not the payment succeeded.
        GavetaOpenIt(0)
        ' The payment grid is emptied only on success.
        If PagoOK = True Then
            DbPagos.Rows.Clear()
        End If
        ' The option to register a withholding appears only when MyCodeCountry is 862 and
        ' RetencionTipo is set.
        If MyCodeCountry = 862 Then
            If (RetencionTipo = True) Then
                MsgBox("Hay documentos que vinculados por aplicar", vbInformation, "Aplicación de Documentos")
                Dim RespEstado As Short = MsgBox("¿Desea aplicar esta retención de " & IVApais.ToString & " sobre el libro de Ventas?", vbQuestion + vbYesNo, "Registrar Retenciones de " & IVApais.ToString)
                If RespEstado = vbYes Then
                    ' The retention form is prefilled with this document number and a zero amount.
                    ' This form is closed and disposed before retener opens modally.
                    retener.txtnum.Text = LblNrodoc.Text
                    retener.txtmonto.Text = 0
                    Me.Close()
                    Me.Dispose()
                    retener.ShowDialog()
                End If

            End If
        End If
        ' Every path that reaches this line closes and disposes the form. The Exit Sub paths above
        ' never get here.
        Me.Close()
        Me.Dispose()
    End Sub
End Class
