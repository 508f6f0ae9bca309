Partial Module ModMain

    ''' <summary>
    ''' Issues a sales document through the medium the settings name: a model starting with
    ''' "Impresora Fiscal" goes to the fiscal printer (Fiscales), one starting with "Factura Digital"
    ''' to the digital service (FctDigital), any other to the free-form or ticket layouts
    ''' (Facturacion). TipoDoc 0 is an invoice, 1 a credit note and 2 a debit note. nrft "0" issues a
    ''' new number, which the medium leaves in NFacturaGeneral or NCreditoGeneral; any other value
    ''' reprints it. The caller stores the sale (Inst_int_Ventas, GuardaVenta_New) once this returns
    ''' True.
    ''' </summary>
    Friend Function StarInvoiceService(ByVal TipoDoc As Integer, ByVal SerialAntiguo As Boolean, ByVal ModelodeImpresionDoc As String, ByVal nrft As String, ByVal ImpresoraAsignada As String,
                 ByVal det_Pago As String, ByVal Nserie As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoTotalPropio As Double, ByVal MontoTotalThirds As Double, ByVal prdes As Double, ByVal Tot_Desc As Double,
                 ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal icorreo As String, ByVal CodigoCliente As Integer,
                 ByVal clintiTerceros As String, ByVal ciiTerceros As String, ByVal itipocon As String, ByVal iTipoPer As String, ByVal iIdentifica As String, ByVal codextras As String, ByVal FechaEmite As String, ByVal FechaVence As String,
                 ByVal Lahora As String, ByVal Vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal DataImport As String, ByVal MontosPagados As Double(), ByVal MontosPagadosDet As String(), ByVal Mipago As Double,
                 ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal BasesImpo As Double(), ByVal TaxAmount As Double(), ByVal BasesImpoThrids As Double(), ByVal TaxAmountThirds As Double(), ByVal MoneD As String, ByVal MoneTCambio As Double,
                 ByVal retencionIva As Double, ByVal retencionislr As Double, ByVal CuponDesc As String, ByVal NroCtrlDev As String, ByVal uuid As String, ByVal NdocAfectado As String, ByVal FechaAfecta As String, ByVal SerialAfectado As String,
                 ByVal Motivo As String, ByVal MontoDocAfectado As Double, ByVal NmontoIGTF As Double, ByVal nqtyTotalPiezas As Double, ByVal VeroImprimir As Boolean) As Boolean
        ' An empty model cannot select a medium, so the call fails before anything is printed or
        ' DFactureAnswerSTR is touched.
        If ModelodeImpresionDoc = "" Then Return False
        ' An empty nrft is treated as "0", so a missing number issues a new document rather than a
        ' reprint.
        If nrft = "" Then nrft = "0"
        ' Clears DFactureAnswerSTR before any medium runs, so text left from an earlier document
        ' is not carried into this one.
        DFactureAnswerSTR.Length = 0
        Try
            ' The 16 characters compared are exactly the length of "Impresora Fiscal", so any
            ' model text that begins with that prefix, such as "Impresora Fiscal X", takes this
            ' branch.
            If Left(ModelodeImpresionDoc, 16) = "Impresora Fiscal" Then
                Dim Fiscal As New Fiscales
                ' A new document takes the printer's next number (NFacturaGeneral or NCreditoGeneral), which its caller stores.
                If nrft = "0" Then Fiscal.Get_FuncionesPF(ModelodeImpresionDoc, TipoDoc)
                ' Only invoices are reprinted on the fiscal printer. A credit note (TipoDoc 1)
                ' reaches Set_NotaCreditoPF whatever nrft holds, and in that case Get_FuncionesPF
                ' has not run.
                If TipoDoc = 0 And nrft <> "0" Then
                    ' The reprint reads BasesImpo(0) to BasesImpo(4) and TaxAmount(0) to
                    ' TaxAmount(2) as separate values, so those arrays need at least five and
                    ' three elements. A shorter array raises IndexOutOfRangeException, which the
                    ' Catch logs before the function returns False.
                    Return Fiscal.Set_Reimprimefactura(nrft, ModelodeImpresionDoc, det_Pago, Obji, SubTotal, MontoTotalPropio, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, Vendedor, Transporte, CajasBul,
                                                       MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum, BasesImpo(0), BasesImpo(1), BasesImpo(2), BasesImpo(3), BasesImpo(4), TaxAmount(0), TaxAmount(1), TaxAmount(2), NmontoIGTF)
                ElseIf TipoDoc = 0 Then
                    ' A new fiscal invoice passes CuponDesc. Unlike the reprint, it passes no
                    ' SubTotal and no tax bases or amounts.
                    Return Fiscal.Set_FacturarPF(ModelodeImpresionDoc, det_Pago, Obji, MontoTotalPropio, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, Vendedor, Transporte, CajasBul,
                                                 MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum, CuponDesc, NmontoIGTF)
                ElseIf TipoDoc = 1 Then
                    ' The credit note adds NdocAfectado, FechaAfecta and SerialAfectado to the
                    ' invoice fields, identifying the document it corrects.
                    Return Fiscal.Set_NotaCreditoPF(ModelodeImpresionDoc, det_Pago, Obji, MontoTotalPropio, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, Vendedor, Transporte, CajasBul,
                                                    MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum, NdocAfectado, FechaAfecta, SerialAfectado, CuponDesc, NmontoIGTF)
                End If
                ' The fiscal printers have no debit note.
                Return False
            ElseIf Left(ModelodeImpresionDoc, 15) = "Factura Digital" Then
                ' The 15 characters compared are exactly the length of "Factura Digital".
                Dim Digital As New FctDigital
                ' The digital service receives TipoDoc and nrft itself, so the choice between
                ' invoice, credit note, debit note and reprint is made there, and its Boolean is
                ' returned as is.
                Return Digital.FacturarcDig(ModelodeImpresionDoc, TipoDoc, nrft, NdocAfectado, det_Pago, Nserie, Obji, SubTotal, MontoTotalPropio, MontoTotalThirds, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, icorreo,
                                            CodigoCliente, clintiTerceros, ciiTerceros, itipocon, iTipoPer, iIdentifica, codextras, FechaEmite, FechaVence, Vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                                            BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, MoneD, retencionIva, retencionislr, uuid, FechaAfecta, Motivo, NroCtrlDev, NmontoIGTF, MoneTCambio, MontoDocAfectado)
            End If
            ' This line is reached only when the model matches neither prefix, because both
            ' branches above return on every path.
            Dim Libre As New Facturacion
            ' A TipoDoc outside 0 to 2 matches no Case and falls through to the final Return False
            ' without printing.
            Select Case TipoDoc
                Case 0
                    ' Only the invoice layout receives DataImport, CuponDesc and nqtyTotalPiezas.
                    Return Libre.FCTMake(nrft, ModelodeImpresionDoc, ImpresoraAsignada, det_Pago, Nserie, Obji, SubTotal, MontoTotalPropio, MontoTotalThirds, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, icorreo,
                                         CodigoCliente, clintiTerceros, ciiTerceros, itipocon, iTipoPer, iIdentifica, FechaEmite, FechaVence, Vendedor, Transporte, CajasBul, DataImport, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                                         BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, MoneD, MoneTCambio, retencionIva, retencionislr, CuponDesc, NroCtrlDev, Lahora, NmontoIGTF, uuid, nqtyTotalPiezas, VeroImprimir)
                Case 1
                    ' The credit note layout receives NdocAfectado, FechaAfecta and Motivo for the
                    ' affected document in place of the coupon and piece count.
                    Return Libre.NCDMake(nrft, ModelodeImpresionDoc, ImpresoraAsignada, det_Pago, Nserie, Obji, SubTotal, MontoTotalPropio, MontoTotalThirds, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, icorreo,
                                         CodigoCliente, clintiTerceros, ciiTerceros, itipocon, iTipoPer, iIdentifica, FechaEmite, FechaVence, Vendedor, Transporte, CajasBul, DataImport, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                                         BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, MoneD, MoneTCambio, retencionIva, retencionislr, uuid, NdocAfectado, FechaAfecta, Motivo, NroCtrlDev, Lahora, NmontoIGTF, uuid, VeroImprimir)
                Case 2
                    ' The debit note takes the same arguments in the same order as the credit
                    ' note, and only the layout method differs.
                    Return Libre.NDBMake(nrft, ModelodeImpresionDoc, ImpresoraAsignada, det_Pago, Nserie, Obji, SubTotal, MontoTotalPropio, MontoTotalThirds, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, icorreo,
                                         CodigoCliente, clintiTerceros, ciiTerceros, itipocon, iTipoPer, iIdentifica, FechaEmite, FechaVence, Vendedor, Transporte, CajasBul, DataImport, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                                         BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, MoneD, MoneTCambio, retencionIva, retencionislr, uuid, NdocAfectado, FechaAfecta, Motivo, NroCtrlDev, Lahora, NmontoIGTF, uuid, VeroImprimir)
            End Select
        Catch ex As Exception
            ' The error is reported with its number, message and context, and control then
            ' continues to the Return False below.
            Errores_locales(Err.Number, ex.Message, "Emitiendo documento de venta")
        End Try
        ' This is reached after a caught error or when TipoDoc matched no case.
        Return False
    End Function

    ''' <summary>
    ''' Issues a delivery note (NTE) on the layout the settings name (Facturacion.NTEMake); nrft "0"
    ''' takes the next number, which NTEMake leaves in NNotadeEntrega.
    ''' </summary>
    Friend Function StarOrdenEntregaService(ByVal ModelodeImpresionDoc As String, ByVal nrft As String, ByVal ImpresoraAsignada As String, ByVal det_Pago As String, ByVal Nserie As String, ByVal Obji As Object,
                 ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal MontoTotalThirds As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean,
                 ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal icorreo As String, ByVal itipocon As String, ByVal iTipoPer As String, ByVal iIdentifica As String, ByVal IdMoneda As Object,
                 ByVal FechaEmite As String, ByVal FechaVence As String, ByVal Lahora As String, ByVal Vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados As Double(), ByVal MontosPagadosDet As String(),
                 ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal BasesImpo As Double(), ByVal TaxAmount As Double(), ByVal BasesImpoThrids As Double(), ByVal TaxAmountThirds As Double(),
                 ByVal MoneD As String, ByVal MoneTCambio As Double, ByVal retencionIva As Double, ByVal retencionislr As Double, ByVal CuponDesc As String, ByVal NroCtrlDev As String, ByVal uuid As String, ByVal NmontoIGTF As Double,
                 ByVal VeroImprimir As Boolean) As Boolean
        ' As with invoices, an empty model fails at once.
        If ModelodeImpresionDoc = "" Then Return False
        ' An empty nrft means a new delivery note number.
        If nrft = "" Then nrft = "0"
        Try
            Dim Libre As New Facturacion
            ' The fixed text " Despacho de Productos" is passed, leading space included, along
            ' with the header, client and money data. NTEMake's result becomes this function's
            ' result.
            Return Libre.NTEMake(nrft, ModelodeImpresionDoc, ImpresoraAsignada, det_Pago, Nserie, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili,
                                 FechaEmite, FechaVence, Vendedor, Transporte, CajasBul, " Despacho de Productos", Mipago, mensajeNuevo, PedNum, MoneD, Lahora, MoneTCambio, VeroImprimir)
        Catch ex As Exception
            ' Unlike StarInvoiceService, this returns False straight from the Catch.
            Errores_locales(Err.Number, ex.Message, "Emitiendo nota de entrega")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints the dispatch guide of a sale (Facturacion.GuiaDespachos), linked to the document
    ''' NdocVincula and delivered at DirDespacho.
    ''' </summary>
    Friend Function StarGuiaDespachoService(ByVal ModelodeImpresionDoc As String, ByVal nrft As String, ByVal ImpresoraAsignada As String, ByVal det_Pago As String, ByVal Nserie As String, ByVal Obji As Object,
                 ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal MontoTotalThirds As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean,
                 ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal icorreo As String, ByVal DirDespacho As String, ByVal itipocon As String, ByVal iTipoPer As String, ByVal iIdentifica As String,
                 ByVal codextras As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal Lahora As String, ByVal Vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados As Double(),
                 ByVal MontosPagadosDet As String(), ByVal Mipago As Double, ByVal Ndetalles As String, ByVal PedNum As Integer, ByVal BasesImpo As Double(), ByVal TaxAmount As Double(), ByVal BasesImpoThrids As Double(),
                 ByVal TaxAmountThirds As Double(), ByVal MoneD As String, ByVal MoneTCambio As Double, ByVal NdocVincula As String, ByVal NmontoIGTF As Double, ByVal VeroImprimir As Boolean) As Boolean
        ' An empty model fails at once, as in the other issuers.
        If ModelodeImpresionDoc = "" Then Return False
        ' An empty nrft is normalised to "0" before GuiaDespachos receives it.
        If nrft = "" Then nrft = "0"
        Try
            Dim Libre As New Facturacion
            ' The guide gets both the client address diri and the delivery address DirDespacho,
            ' plus the linked document NdocVincula and the detail text Ndetalles. An empty string
            ' fills one position, and no payment or tax values are passed.
            Return Libre.GuiaDespachos(nrft, ModelodeImpresionDoc, ImpresoraAsignada, Obji, clinti, cii, diri, DirDespacho, tili, NdocVincula, FechaEmite, FechaVence, Vendedor, Transporte, CajasBul, Ndetalles, "", PedNum, VeroImprimir)
        Catch ex As Exception
            ' The error is logged under the dispatch-guide context, and the caller sees False.
            Errores_locales(Err.Number, ex.Message, "Emitiendo guía de despacho")
            Return False
        End Try
    End Function
End Module
