''' <summary>
''' Dispatches electronic-invoicing operations to one of seven provider classes, chosen by a
''' provider name whose "Factura Digital " prefix is stripped first. Most operations follow one
''' path: confirm reachability through VerificarEstadoFactDigital, create a fresh provider object,
''' call its operation, split the pipe-separated reply and treat field 1 as the success flag.
''' Anything beyond that flag is not returned. It is written to shared variables such as NControlft,
''' DFactureAnswerSTR and the invoice, credit and debit numbers, which callers read after a True
''' result. The Unidigital send also reads those number variables, so they must hold the current
''' document's number before FacturarcDig runs. Successful sends and withholdings end with a modal
''' confirmation dialog before returning.
''' </summary>
Public Class FctDigital

    ''' <summary>
    ''' Connectivity check for one provider; each provider class names its check method differently.
    ''' CheckComunica repeats this same mapping, so a new provider must be added to both.
    ''' </summary>
    Friend Function VerificarEstadoFactDigital(Ntipe As String) As Boolean
        Dim respques As Boolean = False
        ' The "Factura Digital " prefix is removed, so "Factura Digital Novus" and "Novus" select
        ' the same provider. Replace compares case-sensitively by default. A name matching no case
        ' returns False.
        Select Case Replace(Ntipe, "Factura Digital ", "")
            ' Each Case builds its own provider object, local to the branch, and only the Boolean
            ' check result leaves this method. The operations further down create a second,
            ' separate object of the same class for the real request, so nothing held by this
            ' object reaches that later call.
            Case "Novus"
                Dim ObjfctMailClass As New FctDig_Novus
                ' In VB a parameterless function or property can be read without parentheses, so
                ' this line does run the Novus check. The same holds for the check calls in the
                ' other six branches and in CheckComunica.
                respques = ObjfctMailClass.CheckConexionNovus
            Case "TheFHKA_VE"
                'herramientas de certificacion
                Dim ObjfctMailClass As New FctDig_TheFhkaVE
                respques = ObjfctMailClass.CheckConexionTheFactoryHha
            Case "E-mision"
                Dim ObjfctMailClass As New FctDig_emisionCo
                respques = ObjfctMailClass.CheckConexionEmisionCO

            ' Smart's check is named CheckConecction, while Unidigital, CG and Serdimpre below all
            ' use CheckConnectionion, each on its own class. A new provider has to be wired to
            ' whatever check its class exposes, both here and in CheckComunica.
            Case "Smart"
                Dim ObjfctMailClass As New FctDig_smart
                respques = ObjfctMailClass.CheckConecction

            Case "Unidigital"
                Dim ObjfctMailClass As New FctDig_Unidigital
                respques = ObjfctMailClass.CheckConnectionion

            Case "CG"
                Dim ObjfctMailClass As New FctDig_CGImprenta
                respques = ObjfctMailClass.CheckConnectionion

            Case "Serdimpre"
                Dim ObjfctMailClass As New FctDig_Serdimpre
                respques = ObjfctMailClass.CheckConnectionion

        End Select
        Return respques
    End Function
    ''' <summary>
    ''' Sends a sale document to the provider named in nmodelo. In the number handling below,
    ''' tipofct 1 is a credit note, 2 a debit note, 3 and 4 dispatch documents, and other values an
    ''' invoice. Returns True only when the provider reports success. Control and document numbers
    ''' are not returned; they are left in the shared NControlft, DFactureAnswerSTR and General
    ''' variables.
    ''' </summary>
    Public Function FacturarcDig(nmodelo As String,
                             tipofct As Integer,
                             nrft As String,
                             NrofctAfectada As String,
                             det_Pago As String,
                             Nserie As String,
                             Obji As Object,
                             SubTotal As Double,
                             MontoTotalPropio As Double,
                             MontoTotalThirds As Double,
                             prdes As Double,
                             Tot_Desc As Double,
                             prRec As Double,
                             Tot_Recargo As Double,
                             Cond_pago As Boolean,
                             clinti As String,
                             cii As String,
                             diri As String,
                             tili As String,
                             icorreo As String,
                             codigoCliente As Integer, clintiTerceros As String, ciiTerceros As String, itipocon As String,
                             iTipoPer As String,
                             iIdentifica As String,
                             codextras As String,
                             FechaEmite As String,
                             FechaVence As String,
                             vendedor As String,
                             Transporte As String,
                             CajasBul As String,
                             MontosPagados As Double(),
                             MontosPagadosDet As String(),
                             Mipago As Double,
                             mensajeNuevo As String,
                             PedNum As String,
                             BasesImpo As Double(),
                             TaxAmount As Double(),
                             BasesImpoThrids As Double(),
                             TaxAmountThirds As Double(),
                             MoneD As String,
                             RetencionIva As Double,
                             RetencionIslr As Double,
                             Cod_uuid As String,
                             fechaafect As String,
                             ELmotivo As String,
                             NroCtrlDev As String,
                             NmontoIGTF As Double,
                             NtasaCambio As Double,
                             Nmontofctadevolver As Double) As Boolean

        Dim respues As Boolean = False
        ' The prefix is stripped once here to choose the branch and again inside each branch for
        ' the check, so VerificarEstadoFactDigital always receives the bare name. For example
        ' "Factura Digital CG" selects Case "CG", and the check is also called with "CG", which
        ' selects the CG check.
        Select Case Replace(nmodelo, "Factura Digital ", "")
            Case "Novus"
                ' The connection is checked on a separate provider instance before the send. When
                ' the check fails, or nmodelo matches no case, execution reaches Return respues,
                ' which is still False. A caller therefore cannot tell an unreachable provider
                ' from a rejected document.
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then
                    Dim ObjfctMailClass As New FctDig_Novus
                    ' Each provider's ProcesaInvoice takes its own positional argument list.
                    ' Novus, Smart, Unidigital, CG and Serdimpre share one shape, while TheFHKA_VE
                    ' and E-mision differ. Adding or reordering a parameter has to be matched
                    ' branch by branch against each provider's signature.
                    Dim respuesInvoice As String = ObjfctMailClass.ProcesaInvoice(tipofct, nrft, NrofctAfectada, det_Pago, Nserie, Obji,
                                                                              MontoTotalPropio, MontoTotalThirds, SubTotal, prdes, Tot_Desc, prRec, Tot_Recargo,
                                                                              Cond_pago, clinti, cii, diri, tili,
                                                                              icorreo, clintiTerceros, ciiTerceros, FechaEmite,
                                                                              FechaVence, vendedor, Transporte, CajasBul,
                                                                              MontosPagados, MontosPagadosDet,
                                                                              Mipago, mensajeNuevo, PedNum,
                                                                              BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, NroCtrlDev, NmontoIGTF, MoneD, NtasaCambio)

                    ' Split breaks the reply at every "|". For a reply shaped like
                    ' "0|true|text|A-00123" the array has four entries: field 1 is "true", so the
                    ' branch succeeds, and field 3, "A-00123", becomes NControlft. Field 0 is
                    ' never read by this branch.
                    Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                    ' Field 1 of the pipe-separated reply must be exactly lowercase "true"; "True"
                    ' or any other text counts as a rejection. A reply with no "|" has no field 1,
                    ' so this indexing raises IndexOutOfRangeException, and nothing in this method
                    ' catches it. The other providers and operations follow the same rule.
                    If SplitMjRespuesInvoice(1) = "true" Then
                        ' A successful reply must also carry field 3. With fewer than four fields
                        ' this line throws even though the provider accepted the document.
                        NControlft = SplitMjRespuesInvoice(3)
                        ' MsgBox is modal, so True is returned only after the user closes the
                        ' dialog. NControlft stays set for the caller to read.
                        MsgBox("Documento procesado Satisfactoriamente y enviado al Correo: " + icorreo, MsgBoxStyle.Information, "Documento Procesado Control Nro: " + NControlft)
                        Return True
                    Else
                        ' A rejection returns at once, shows no message and does not touch
                        ' NControlft, so NControlft still holds whatever the previous successful
                        ' document left there. Callers must rely on the False result and not on
                        ' NControlft being empty.
                        Return False
                    End If
                Else

                End If
            Case "TheFHKA_VE"
                ' TheFHKA_VE follows the same check-then-send pattern as Novus. Its reply is
                ' judged by the same case-sensitive field-1 rule and its control number is read
                ' from field 3. Only the argument list differs.
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then
                    Dim ObjfctMailClass As New FctDig_TheFhkaVE
                    ' Here PedNum appears in two positions, once after FechaVence and again after
                    ' mensajeNuevo. The list ends with fechaafect, ELmotivo, Nmontofctadevolver
                    ' and both withholding amounts instead of NroCtrlDev, following
                    ' FctDig_TheFhkaVE.ProcesaInvoice.
                    Dim respuesInvoice As String = ObjfctMailClass.ProcesaInvoice(tipofct, nrft, NrofctAfectada, det_Pago, Nserie, Obji,
                                                                              MontoTotalPropio, MontoTotalThirds, SubTotal, prdes, Tot_Desc, prRec, Tot_Recargo,
                                                                              Cond_pago, clinti, cii, diri, tili,
                                                                              icorreo, clintiTerceros, ciiTerceros, FechaEmite,
                                                                              FechaVence, PedNum, vendedor, Transporte, CajasBul,
                                                                              MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                                                                              BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, NmontoIGTF, MoneD, NtasaCambio,
                                                                              fechaafect, ELmotivo, Nmontofctadevolver, RetencionIva, RetencionIslr)

                    Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                    If SplitMjRespuesInvoice(1) = "true" Then

                        NControlft = SplitMjRespuesInvoice(3)
                        MsgBox("Documento procesado Satisfactoriamente y enviado al Correo: " + icorreo, MsgBoxStyle.Information, "Documento Procesado Control Nro: " + NControlft)
                        Return True

                    Else
                        ' As in the Novus branch, a rejected TheFHKA_VE send leaves NControlft and
                        ' the other shared values exactly as they were.
                        Return False
                    End If
                Else

                End If
            Case "E-mision"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then

                    Dim objfctMailClass As New FctDig_emisionCo
                    ' E-mision takes no Nserie and no third-party customer fields. It takes
                    ' itipocon, iTipoPer, iIdentifica, codextras and Cod_uuid instead, plus the
                    ' return date, reason, amount and withholding values.
                    Dim respuesInvoice As String = objfctMailClass.ProcesaInvoice(tipofct, nrft, NrofctAfectada, det_Pago, Obji,
                                                                              MontoTotalPropio, MontoTotalThirds, SubTotal, prdes, Tot_Desc, prRec, Tot_Recargo,
                                                                              Cond_pago, clinti, cii, diri, tili,
                                                                              icorreo, itipocon, iTipoPer, iIdentifica, codextras, FechaEmite,
                                                                              FechaVence, PedNum, vendedor, Transporte, CajasBul,
                                                                              MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                                                                              BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, NmontoIGTF, MoneD, NtasaCambio, fechaafect, ELmotivo, Cod_uuid, Nmontofctadevolver, RetencionIva, RetencionIslr)
                    ' This branch reaches further into the reply than any other. Field 8 carries
                    ' the document number, so a successful E-mision reply needs at least nine
                    ' fields, and fields 3 and 8 are both read.
                    Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                    ' Unlike the other branches, this one compares the flag case-insensitively, so
                    ' "true", "True" and "TRUE" all count as success.
                    If SplitMjRespuesInvoice(1).ToUpper = "TRUE" Then

                        ' Unlike the Unidigital and Serdimpre branches, values 3 and 4 are not
                        ' singled out here, so a dispatch document falls into the Else and
                        ' overwrites NFacturaGeneral. For example, tipofct = 4 with field 8 equal
                        ' to "G-77" stores "G-77" in NFacturaGeneral.
                        If tipofct = 1 Then
                            ' E-mision returns the document number in field 8. It goes into the
                            ' shared number that matches tipofct: 1 is a credit note, 2 a debit
                            ' note, and anything else an invoice. Callers read that number after a
                            ' True result.
                            NCreditoGeneral = SplitMjRespuesInvoice(8)
                        ElseIf tipofct = 2 Then
                            NDebitogeneral = SplitMjRespuesInvoice(8)
                        Else
                            ' The Else catches every other Integer value, including 0 and negative
                            ' numbers, so any tipofct outside 1 and 2 is stored as an invoice
                            ' number.
                            NFacturaGeneral = SplitMjRespuesInvoice(8)
                        End If
                        ' For this provider NControlft is cleared, not filled. Field 3 goes to
                        ' DFactureAnswerSTR instead, so a caller that reads NControlft after a
                        ' True result gets "".
                        NControlft = ""
                        ' Setting Length to 0 empties the stored answer first. The Append then
                        ' replaces the previous document's text instead of adding to it.
                        DFactureAnswerSTR.Length = 0
                        DFactureAnswerSTR.Append(SplitMjRespuesInvoice(3))
                        ' The dialog title carries no control number because NControlft was just
                        ' cleared. Only the e-mail address in icorreo is shown to the user.
                        MsgBox("Documento procesado Satisfactoriamente y enviado al Correo: " + icorreo, MsgBoxStyle.Information, "Documento Procesado Control")
                        Return True

                    Else
                        ' On rejection none of the three shared document numbers, NControlft or
                        ' DFactureAnswerSTR is modified, so they keep the previous document's
                        ' values.
                        Return False
                    End If
                Else

                End If
            Case "Smart"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then

                    ' Smart's ProcesaInvoice receives the same argument list as Novus, position
                    ' for position. Its reply is read the same way: field 1 must be lowercase
                    ' "true", and field 3 becomes NControlft.
                    Dim ObjfctMailClass As New FctDig_smart
                    Dim respuesInvoice As String = ObjfctMailClass.ProcesaInvoice(tipofct, nrft, NrofctAfectada, det_Pago, Nserie, Obji,
                                                                              MontoTotalPropio, MontoTotalThirds, SubTotal, prdes, Tot_Desc, prRec, Tot_Recargo,
                                                                              Cond_pago, clinti, cii, diri, tili,
                                                                              icorreo, clintiTerceros, ciiTerceros, FechaEmite,
                                                                              FechaVence, vendedor, Transporte, CajasBul,
                                                                              MontosPagados, MontosPagadosDet,
                                                                              Mipago, mensajeNuevo, PedNum,
                                                                              BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, NroCtrlDev, NmontoIGTF, MoneD, NtasaCambio)

                    Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                    If SplitMjRespuesInvoice(1) = "true" Then
                        NControlft = SplitMjRespuesInvoice(3)
                        MsgBox("Documento procesado Satisfactoriamente y enviado al Correo: " + icorreo, MsgBoxStyle.Information, "Documento Procesado Control Nro: " + NControlft)
                        Return True
                    Else
                        Return False
                    End If
                Else

                End If
            Case "Unidigital"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then
                    Dim ObjfctMailClass As New FctDig_Unidigital
                    Dim respuesInvoice As String = ObjfctMailClass.ProcesaInvoice(tipofct, nrft, NrofctAfectada, det_Pago, Nserie, Obji,
                                                                              MontoTotalPropio, MontoTotalThirds, SubTotal, prdes, Tot_Desc, prRec, Tot_Recargo,
                                                                              Cond_pago, clinti, cii, diri, tili,
                                                                              icorreo, clintiTerceros, ciiTerceros, FechaEmite,
                                                                              FechaVence, vendedor, Transporte, CajasBul,
                                                                              MontosPagados, MontosPagadosDet,
                                                                              Mipago, mensajeNuevo, PedNum,
                                                                              BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, NroCtrlDev, NmontoIGTF, MoneD, NtasaCambio)

                    ' This branch reads fields 1 and 2 and never field 3, so a successful
                    ' Unidigital reply needs only three fields. The control number comes from the
                    ' separate ObtenerNroControl request below.
                    Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                    If SplitMjRespuesInvoice(1) = "true" Then
                        DFactureAnswerSTR.Length = 0 'limpio la respuesta actual del texto guardado previamente
                        ' Unidigital's answer text is in field 2, not field 3.
                        DFactureAnswerSTR.Append(SplitMjRespuesInvoice(2))
                        ' The control number is not taken from this reply. It is fetched by a
                        ' second call, keyed by type code and document number. Nrodoc is read from
                        ' the shared NFacturaGeneral, NCreditoGeneral or NDebitogeneral, so that
                        ' value must already hold this document's number before FacturarcDig is
                        ' called. For example, tipofct = 1 sends "NC" with NCreditoGeneral.
                        Dim Nrodoc As String = NFacturaGeneral
                        ' "FA" with NFacturaGeneral is the default for every tipofct not named
                        ' below, so tipofct = 0 or 7 sends "FA". Values 3 and 4 both send "GD" but
                        ' still read NFacturaGeneral, so a dispatch document shares the
                        ' invoice-number variable.
                        Dim tipodoc As String = "FA"
                        If tipofct = 1 Then
                            tipodoc = "NC"
                            Nrodoc = NCreditoGeneral
                        ElseIf tipofct = 2 Then
                            tipodoc = "ND"
                            Nrodoc = NDebitogeneral
                        ElseIf tipofct = 3 Or tipofct = 4 Then 'Guia despacho y factura exposrtacion
                            tipodoc = "GD"
                            Nrodoc = NFacturaGeneral
                        End If

                        ' The document is already accepted by this point. The method returns True
                        ' whatever this second lookup yields, and that value is shown and kept in
                        ' NControlft.
                        NControlft = ObjfctMailClass.ObtenerNroControl(tipodoc, Nrodoc)
                        MsgBox("Documento procesado Satisfactoriamente y enviado al Correo: " + icorreo, MsgBoxStyle.Information, "Documento Procesado Control Nro: " + NControlft)
                        Return True
                    Else
                        Return False
                    End If
                Else

                End If
            Case "CG"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then
                    ' CG's call and reply handling match the Novus branch exactly: same argument
                    ' list, field 1 as the flag and field 3 as the control number. Only the
                    ' provider class differs.
                    Dim ObjfctMailClass As New FctDig_CGImprenta
                    Dim respuesInvoice As String = ObjfctMailClass.ProcesaInvoice(tipofct, nrft, NrofctAfectada, det_Pago, Nserie, Obji,
                                                                              MontoTotalPropio, MontoTotalThirds, SubTotal, prdes, Tot_Desc, prRec, Tot_Recargo,
                                                                              Cond_pago, clinti, cii, diri, tili,
                                                                              icorreo, clintiTerceros, ciiTerceros, FechaEmite,
                                                                              FechaVence, vendedor, Transporte, CajasBul,
                                                                              MontosPagados, MontosPagadosDet,
                                                                              Mipago, mensajeNuevo, PedNum,
                                                                              BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, NroCtrlDev, NmontoIGTF, MoneD, NtasaCambio)

                    Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                    If SplitMjRespuesInvoice(1) = "true" Then
                        NControlft = SplitMjRespuesInvoice(3)
                        MsgBox("Documento procesado Satisfactoriamente y enviado al Correo: " + icorreo, MsgBoxStyle.Information, "Documento Procesado Control Nro: " + NControlft)
                        Return True
                    Else
                        Return False
                    End If
                Else

                End If
            Case "Serdimpre"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then
                    Dim ObjfctMailClass As New FctDig_Serdimpre
                    Dim respuesInvoice As String = ObjfctMailClass.ProcesaInvoice(tipofct, nrft, NrofctAfectada, det_Pago, Nserie, Obji,
                                                                              MontoTotalPropio, MontoTotalThirds, SubTotal, prdes, Tot_Desc, prRec, Tot_Recargo,
                                                                              Cond_pago, clinti, cii, diri, tili,
                                                                              icorreo, clintiTerceros, ciiTerceros, FechaEmite,
                                                                              FechaVence, vendedor, Transporte, CajasBul,
                                                                              MontosPagados, MontosPagadosDet,
                                                                              Mipago, mensajeNuevo, PedNum,
                                                                              BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, NroCtrlDev, NmontoIGTF, MoneD, NtasaCambio)

                    ' A successful Serdimpre reply needs at least four fields, since both field 2
                    ' and field 3 are read before the dialog is shown.
                    Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                    If SplitMjRespuesInvoice(1) = "true" Then
                        ' Serdimpre puts the control number in field 3 and the answer text in
                        ' field 2.
                        NControlft = SplitMjRespuesInvoice(3)
                        DFactureAnswerSTR.Length = 0 'limpio la respuesta actual del texto guardado previamente
                        DFactureAnswerSTR.Append(SplitMjRespuesInvoice(2))
                        Dim Antiguo As String = NFacturaGeneral
                        Dim Nuevo As String = "FA"
                        If tipofct = 1 Then
                            Nuevo = "NC" 'nota de credito
                            Antiguo = NCreditoGeneral
                        ElseIf tipofct = 2 Then
                            Nuevo = "ND" 'nota de debito
                            Antiguo = NDebitogeneral
                        ElseIf tipofct = 3 Or tipofct = 4 Then
                            Nuevo = "GD" 'nota de remision
                            Antiguo = NFacturaGeneral
                        End If
                        ' The title shows field 3, the value just stored in NControlft, while
                        ' DFactureAnswerSTR now holds field 2 in place of any earlier answer.
                        MsgBox("Documento procesado Satisfactoriamente y enviado al Correo: " + icorreo, MsgBoxStyle.Information, "Documento Procesado Control Nro: " + NControlft)
                        Return True
                    Else
                        Return False
                    End If
                Else

                End If
        End Select
        Return respues
    End Function

    ''' <summary>
    ''' Sends a withholding voucher. Only TheFHKA_VE, Smart, Unidigital and Serdimpre submit
    ''' anything. Novus, E-mision and CG only check the connection and return failure.
    ''' </summary>
    Public Function RealizarRetencioncDig(nmodelo As String,
                                          IdtipoRetencion As Byte,
                                          TotalMontoGlobalDoc As Double,
                                          TotalExentoDoc As Double,
                                          TotalPercibidoDoc As Double,
                                          TotalBaseImpoDoc As Double,
                                          TotalTaxDoc As Double,
                                          TotalTaxRetenidoDoc As Double,
                                          Cii As String,
                                          nameProveedor As String,
                                          Ndireccione As String,
                                          Ntelef As String,
                                          Nemail As String,
                                          NroComprobanteReten As String,
                                          FechaEmite As String,
                                          FechaComprobante As String,
                                          MesFiscal As String,
                                          AnnioFiscal As String,
                                          NtasaCambio As Double,
                                          Obji As Object) As String
        ' RespBool becomes True only after a provider reply whose field 1 is exactly "true". A
        ' failed connectivity check, a rejected reply or an unknown provider name all leave it
        ' False.
        Dim RespBool As Boolean = False

        ' There is no Case Else, so an unrecognized name skips every branch. The caller then
        ' receives the failure result with no dialog and no change to NControlft.
        Select Case Replace(nmodelo, "Factura Digital ", "")

            Case "Novus"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then
                    Dim ObjNovus As New FctDig_Novus
                    RespBool = False
                Else

                End If

            Case "TheFHKA_VE"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then
                    Dim Objadir As New FctDig_TheFhkaVE
                    Dim RsptadoServdis As String = ""
                    ' TheFHKA_VE, Smart, Unidigital and Serdimpre all call ProcesarRetencion with
                    ' the same 19 arguments in the same order. A change to this list therefore has
                    ' to be made in all four branches and in each provider class.
                    RsptadoServdis = Objadir.ProcesarRetencion(IdtipoRetencion, TotalMontoGlobalDoc, TotalExentoDoc, TotalPercibidoDoc, TotalBaseImpoDoc, TotalTaxDoc, TotalTaxRetenidoDoc, Cii, nameProveedor, Ndireccione, Ntelef, Nemail, NroComprobanteReten, FechaEmite, FechaComprobante, MesFiscal, AnnioFiscal, NtasaCambio, Obji)

                    Dim SplitServidor() As String = Split(RsptadoServdis, "|")
                    ' Success needs the exact lowercase "true" in field 1, and field 3 must then
                    ' exist for the control number.
                    If SplitServidor(1) = "true" Then
                        ' Unlike FacturarcDig, success does not return from inside the branch.
                        ' Control leaves the Select and reaches the single Return at the end. A
                        ' rejection likewise falls through, with RespBool still False and no
                        ' message shown.
                        RespBool = True
                        NControlft = SplitServidor(3)
                        ' The dialog names Nemail, the supplier address passed in, and shows the
                        ' control number that was just stored from field 3.
                        MsgBox("Retención procesada Satisfactoriamente y enviado al Correo: " + Nemail, MsgBoxStyle.Information, "Retención Procesada Control Nro: " + NControlft)
                    End If
                Else

                End If

            Case "E-mision"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then
                    RespBool = False
                Else

                End If
            Case "Smart"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then
                    Dim Objadir As New FctDig_smart
                    Dim RsptadoServdis As String = ""
                    RsptadoServdis = Objadir.ProcesarRetencion(IdtipoRetencion, TotalMontoGlobalDoc, TotalExentoDoc, TotalPercibidoDoc, TotalBaseImpoDoc, TotalTaxDoc, TotalTaxRetenidoDoc, Cii, nameProveedor, Ndireccione, Ntelef, Nemail, NroComprobanteReten, FechaEmite, FechaComprobante, MesFiscal, AnnioFiscal, NtasaCambio, Obji)

                    Dim SplitServidor() As String = Split(RsptadoServdis, "|")
                    ' Smart uses the same rule: lowercase "true" in field 1 means success, and
                    ' field 3 must then exist for the control number.
                    If SplitServidor(1) = "true" Then
                        RespBool = True
                        NControlft = SplitServidor(3)
                        MsgBox("Retención procesada Satisfactoriamente y enviado al Correo: " + Nemail, MsgBoxStyle.Information, "Retención Procesada Control Nro: " + NControlft)
                    End If
                Else

                End If
            Case "Unidigital"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then
                    Dim Objadir As New FctDig_Unidigital
                    Dim RsptadoServdis As String = ""
                    RsptadoServdis = Objadir.ProcesarRetencion(IdtipoRetencion, TotalMontoGlobalDoc, TotalExentoDoc, TotalPercibidoDoc, TotalBaseImpoDoc, TotalTaxDoc, TotalTaxRetenidoDoc, Cii, nameProveedor, Ndireccione, Ntelef, Nemail, NroComprobanteReten, FechaEmite, FechaComprobante, MesFiscal, AnnioFiscal, NtasaCambio, Obji)

                    Dim SplitServidor() As String = Split(RsptadoServdis, "|")
                    ' Unidigital's withholding reply carries its control number in field 3. Its
                    ' invoice send in FacturarcDig instead fetches that number by a second
                    ' request.
                    If SplitServidor(1) = "true" Then
                        RespBool = True
                        NControlft = SplitServidor(3)
                        MsgBox("Retención procesada Satisfactoriamente y enviado al Correo: " + Nemail, MsgBoxStyle.Information, "Retención Procesada Control Nro: " + NControlft)
                    End If
                Else

                End If
            Case "CG"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then
                    Dim Objadir As New FctDig_CGImprenta
                    RespBool = False
                End If
            Case "Serdimpre"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then
                    Dim Objadir As New FctDig_Serdimpre
                    Dim RsptadoServdis As String = ""
                    RsptadoServdis = Objadir.ProcesarRetencion(IdtipoRetencion, TotalMontoGlobalDoc, TotalExentoDoc, TotalPercibidoDoc, TotalBaseImpoDoc, TotalTaxDoc, TotalTaxRetenidoDoc, Cii, nameProveedor, Ndireccione, Ntelef, Nemail, NroComprobanteReten, FechaEmite, FechaComprobante, MesFiscal, AnnioFiscal, NtasaCambio, Obji)

                    Dim SplitServidor() As String = Split(RsptadoServdis, "|")
                    If SplitServidor(1) = "true" Then
                        RespBool = True
                        ' Every successful withholding overwrites NControlft, the same variable
                        ' FacturarcDig fills for sales documents. A caller has to read it before
                        ' starting the next operation, or the value is replaced.
                        NControlft = SplitServidor(3)
                        MsgBox("Retención procesada Satisfactoriamente y enviado al Correo: " + Nemail, MsgBoxStyle.Information, "Retención Procesada Control Nro: " + NControlft)
                    End If
                Else

                End If

        End Select
        ' The declared return type is String, so the Boolean is converted on return. Callers
        ' receive the text "True" or "False", never a control number; the control number is left
        ' in NControlft.
        Return RespBool
    End Function

    ''' <summary>
    ''' Applies a withholding to an existing document. Only TheFHKA_VE supports this. Every other
    ''' provider returns False without contacting anything.
    ''' </summary>
    Public Function AplicarRetencionaDocElectronic(nmodelo As String,
                                            tipofct As Integer,
                                            Idtipoc As Int16,
                                            nSerie As String,
                                            NroDocumento As String, nroControl As String, nbaseimpo As Double,
                                            nrocomprobanteReten As String,
                                            fechamisioncompro As String,
                                            TotalTax As Double, TotalRetenido As Double, TotalIslr As Double, TotalIGTF As Double,
                                            TipoComprobatente As String) As Boolean
        ' respuesBool is never changed, so the final Return gives False. It is reached only when
        ' TheFHKA_VE's connectivity check fails or the stripped name matches no Case, because
        ' every other path returns inside the Select.
        Dim respuesBool As Boolean = False
        Select Case Replace(nmodelo, "Factura Digital ", "")

            Case "Novus"
                Return False

            Case "TheFHKA_VE"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then
                    Dim Objadir As New FctDig_TheFhkaVE
                    ' The document is located by tipofct, series, document number and control
                    ' number. The request then carries the taxable base, the voucher number and
                    ' its date, the tax, withheld, ISLR and IGTF amounts, and TipoComprobatente
                    ' last.
                    Dim Dresp As String = Objadir.AplicarRetencionaDocumentoExistente(tipofct,
                                                                                      nSerie, NroDocumento,
                                                                                      nroControl, nbaseimpo, nrocomprobanteReten, fechamisioncompro, TotalTax, TotalRetenido, TotalIslr, TotalIGTF, TipoComprobatente)

                    ' Only field 1 is read, so anything else in the reply is dropped. True means
                    ' only that the provider accepted the withholding.
                    Dim SplitServidor() As String = Split(Dresp, "|")
                    If SplitServidor(1) = "true" Then
                        Return True
                    Else
                        Return False
                    End If
                Else

                End If

            Case "E-mision"
                Return False
            Case "Smart"
                Return False
            Case "Unidigital"
                Return False
            Case "CG"
                Return False
            Case "Serdimpre"
                Return False
        End Select
        Return respuesBool
    End Function

    ''' <summary>
    ''' Deletes a withholding from a purchase document. Only TheFHKA_VE supports this; all others
    ''' return False.
    ''' </summary>
    Public Function BorrarRetencionaDocElectronic(nmodelo As String,
                                            tipofct As Integer,
                                            Idtipoc As Int16,
                                            nSerie As String,
                                            NroDocumento As String,
                       nroControl As String) As Boolean
        ' Stays False. The final Return runs only when TheFHKA_VE's check fails or the name is
        ' unknown, since every other branch returns directly.
        Dim respuesBool As Boolean = False
        Select Case Replace(nmodelo, "Factura Digital ", "")

            Case "Novus"
                Return False
            Case "TheFHKA_VE"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then
                    Dim Objadir As New FctDig_TheFhkaVE
                    ' The document is identified by type, series, number and control number. These
                    ' are the same four keys that ObtenerRetencionaDocElectronic passes to
                    ' GetRetencionINDocumentoCompra.
                    Dim Dresp As String = Objadir.DeleteRetencionINDocumentoCompra(tipofct,
                                                                                      nSerie, NroDocumento,
                                                                                      nroControl)

                    ' Only exact lowercase "true" in field 1 counts as a deletion. For example, a
                    ' reply with "false" or "TRUE" in field 1 both return False.
                    Dim SplitServidor() As String = Split(Dresp, "|")
                    If SplitServidor(1) = "true" Then
                        Return True
                    Else
                        Return False
                    End If
                Else

                End If

            Case "E-mision"
                Return False
            Case "Smart"
                Return False
            Case "Unidigital"
                Return False
            Case "CG"
                Return False
            Case "Serdimpre"
                Return False
        End Select
        Return respuesBool
    End Function

    ''' <summary>
    ''' Looks up a withholding on a purchase document, but only the success flag comes back. Any
    ''' withholding data in the reply is discarded here.
    ''' </summary>
    Public Function ObtenerRetencionaDocElectronic(nmodelo As String,
                                                   tipofct As Integer,
                                                Idtipoc As Int16,
                                                nSerie As String,
                                                NroDocumento As String,
                                                  nroControl As String) As Boolean
        ' Stays False. It is returned only when TheFHKA_VE's check fails or the stripped name
        ' matches none of the seven providers.
        Dim respuesBool As Boolean = False
        Select Case Replace(nmodelo, "Factura Digital ", "")

            Case "Novus"
                Return False
            Case "TheFHKA_VE"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then
                    Dim Objadir As New FctDig_TheFhkaVE
                    Dim Dresp As String = Objadir.GetRetencionINDocumentoCompra(tipofct,
                                                                                      nSerie, NroDocumento,
                                                                                      nroControl)

                    ' The reply is split only to read the flag in field 1, so a successful lookup
                    ' needs at least two fields.
                    Dim SplitServidor() As String = Split(Dresp, "|")
                    If SplitServidor(1) = "true" Then
                        Return True
                    Else
                        Return False
                    End If
                Else

                End If


            Case "E-mision"
                Return False
            Case "Smart"
                Return False
            Case "Unidigital"
                Return False
            Case "CG"
                Return False
            Case "Serdimpre"
                Return False
        End Select
        Return respuesBool
    End Function

    ''' <summary>
    ''' Cancels a document, and each provider identifies it differently. Novus and Smart use type,
    ''' number and control number. TheFHKA_VE and E-mision also need series, date and time.
    ''' Unidigital, CG and Serdimpre use the control number alone.
    ''' </summary>
    Public Function AnularDocumentoDig(nmodelo As String,
                                        tipofct As Integer,
                                       nrft As String,
                                       NroControlfct As String,
                                       Observaciones As String,
                                       Nserie As String, Nfecha As String, Nhora As String) As Boolean
        ' Respues is never assigned, so the final Return gives False for an unknown name or a
        ' failed check. Every branch that receives a reply returns True or False itself.
        Dim Respues As Boolean = False
        Select Case Replace(nmodelo, "Factura Digital ", "")
            Case "Novus"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then

                    Dim ObjfctMailClass As New FctDig_Novus
                    ' Novus and Smart take type, number, control number and observations, in that
                    ' order. A cancellation writes nothing to the shared variables, whether it
                    ' succeeds or fails.
                    Dim respuesInvoice As String = ObjfctMailClass.AnularInvoice(tipofct, nrft, NroControlfct, Observaciones)

                    Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                    If SplitMjRespuesInvoice(1) = "true" Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Case "TheFHKA_VE"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then

                    Dim ObjfctMailClass As New FctDig_TheFhkaVE
                    ' TheFHKA_VE and E-mision take seven arguments, with Nserie first and Nfecha
                    ' and Nhora last. Both calls use the same order, so a change to one usually
                    ' has to be checked against the other.
                    Dim respuesInvoice As String = ObjfctMailClass.AnularInvoice(Nserie, tipofct, nrft, NroControlfct, Observaciones, Nfecha, Nhora)
                    Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                    If SplitMjRespuesInvoice(1) = "true" Then
                        Return True
                    Else
                        Return False
                    End If
                End If

            Case "E-mision"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then

                    Dim ObjfctMailClass As New FctDig_emisionCo
                    Dim respuesInvoice As String = ObjfctMailClass.AnularInvoice(Nserie, tipofct, nrft, NroControlfct, Observaciones, Nfecha, Nhora)
                    Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                    ' E-mision's cancel reply is compared case-sensitively here, unlike its
                    ' FacturarcDig branch, where "TRUE" also counts as success.
                    If SplitMjRespuesInvoice(1) = "true" Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Case "Smart"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then

                    Dim ObjfctMailClass As New FctDig_smart
                    Dim respuesInvoice As String = ObjfctMailClass.AnularInvoice(tipofct, nrft, NroControlfct, Observaciones)
                    Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                    If SplitMjRespuesInvoice(1) = "true" Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Case "Unidigital"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then

                    Dim Objadir As New FctDig_Unidigital

                    ' Only NroControlfct is sent, so it must be filled even though nrft is also
                    ' passed in.
                    Dim respuesInvoice As String = Objadir.AnularInvoice(NroControlfct)
                    Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                    ' The field-1 rule is the same as for the other providers. Unlike Unidigital's
                    ' send, nothing from this reply is copied into DFactureAnswerSTR.
                    If SplitMjRespuesInvoice(1) = "true" Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Case "CG"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then

                    Dim ObjfctMailClass As New FctDig_CGImprenta

                    Dim respuesInvoice As String = ObjfctMailClass.AnularInvoice(NroControlfct)
                    Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                    If SplitMjRespuesInvoice(1) = "true" Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Case "Serdimpre"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then

                    Dim ObjfctMailClass As New FctDig_Serdimpre

                    Dim respuesInvoice As String = ObjfctMailClass.AnularInvoice(NroControlfct)
                    Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                    If SplitMjRespuesInvoice(1) = "true" Then
                        Return True
                    Else
                        Return False
                    End If

                End If

        End Select
        Return Respues
    End Function

    ''' <summary>
    ''' Registers a document number range. Unlike the other operations, this one skips the
    ''' connectivity check and sends the request directly. Only TheFHKA_VE and E-mision support it.
    ''' </summary>
    Public Function AsiganrNumeraciones(nmodelo As String, Nserie As String, tipofct As Integer,
                                        ndocinicia As String,
                                        Ndocfinal As String) As Boolean
        ' Respues stays False and is returned only for a name matching none of the seven, since
        ' every listed Case returns directly.
        Dim Respues As Boolean = False
        Select Case Replace(nmodelo, "Factura Digital ", "")
            Case "Novus"
                Return False
            Case "TheFHKA_VE"
                Dim ObjfctMailClass As New FctDig_TheFhkaVE
                ' Arguments go in the order series, type, first number, last number. The range
                ' limits are passed as text, so no numeric check happens here: for example,
                ' ndocinicia "1" and Ndocfinal "500" reach the provider unchanged.
                Dim respuesInvoice As String = ObjfctMailClass.AsignarNumeraciones(Nserie, tipofct, ndocinicia, Ndocfinal)

                Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                If SplitMjRespuesInvoice(1) = "true" Then
                    Return True
                Else
                    Return False
                End If
            Case "E-mision"
                Dim ObjfctMailClass As New FctDig_emisionCo
                ' E-mision takes the same four arguments in the same order. Its reply needs
                ' lowercase "true" in field 1, the same rule as TheFHKA_VE.
                Dim respuesInvoice As String = ObjfctMailClass.AsignarNumeraciones(Nserie, tipofct, ndocinicia, Ndocfinal)

                Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                If SplitMjRespuesInvoice(1) = "true" Then
                    Return True
                Else
                    Return False
                End If
            Case "Smart"
                Return False
            Case "Unidigital"
                Return False
            Case "CG"
                Return False
            Case "Serdimpre"
                Return False
        End Select
        Return Respues
    End Function

    ''' <summary>
    ''' Resends a document by e-mail. Novus and Smart locate it by control number. TheFHKA_VE and
    ''' E-mision use series, type, control number and document number. Unidigital, CG and Serdimpre
    ''' use type and document number, so nNroControl is ignored for those three.
    ''' </summary>
    Public Function EnvairDocumentoDigEmail(nmodelo As String, nidtipodoc As String, nNroFactura As String, nNroControl As String, emailstr As String, Nserie As String) As Boolean
        ' Respues stays False. It is what the caller receives for an unknown name or when the
        ' chosen provider's connectivity check fails.
        Dim Respues As Boolean = False
        Select Case Replace(nmodelo, "Factura Digital ", "")
            Case "Novus"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then
                    Dim ObjfctMailClass As New FctDig_Novus
                    Dim respuesInvoice As String = ObjfctMailClass.EnviarEmailInvoice(nNroControl, emailstr)
                    Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                    If SplitMjRespuesInvoice(1) = "true" Then
                        Return True
                    Else
                        Return False
                    End If

                End If
            Case "TheFHKA_VE"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then
                    Dim ObjfctMailClass As New FctDig_TheFhkaVE
                    ' The order here is series, type, control number, then the e-mail address,
                    ' with the document number last. E-mision's call below uses the same order, so
                    ' the two must change together.
                    Dim respuesInvoice As String = ObjfctMailClass.EnviarEmailInvoice(Nserie, nidtipodoc, nNroControl, emailstr, nNroFactura)
                    Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                    If SplitMjRespuesInvoice(1) = "true" Then
                        Return True
                    Else
                        Return False
                    End If

                End If
            Case "E-mision"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then
                    Dim ObjfctMailClass As New FctDig_emisionCo
                    Dim respuesInvoice As String = ObjfctMailClass.EnviarEmailInvoice(Nserie, nidtipodoc, nNroControl, emailstr, nNroFactura)
                    Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                    If SplitMjRespuesInvoice(1) = "true" Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Case "Smart"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then
                    Dim ObjfctMailClass As New FctDig_smart
                    Dim respuesInvoice As String = ObjfctMailClass.EnviarEmailInvoice(nNroControl, emailstr)
                    Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                    If SplitMjRespuesInvoice(1) = "true" Then
                        Return True
                    Else
                        Return False
                    End If

                End If
            Case "Unidigital"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then
                    Dim Objadir As New FctDig_Unidigital
                    ' Unidigital, CG and Serdimpre take type, document number and address, in that
                    ' order. nidtipodoc is passed as given and is not mapped to the FA, NC, ND and
                    ' GD codes that FacturarcDig builds from tipofct.
                    Dim respuesInvoice As String = Objadir.EnviarEmailInvoice(nidtipodoc, nNroFactura, emailstr)
                    Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                    If SplitMjRespuesInvoice(1) = "true" Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Case "CG"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then
                    Dim Objadir As New FctDig_CGImprenta
                    Dim respuesInvoice As String = Objadir.EnviarEmailInvoice(nidtipodoc, nNroFactura, emailstr)
                    Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                    If SplitMjRespuesInvoice(1) = "true" Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Case "Serdimpre"
                If VerificarEstadoFactDigital(Replace(nmodelo, "Factura Digital ", "")) = True Then
                    Dim Objadir As New FctDig_Serdimpre
                    Dim respuesInvoice As String = Objadir.EnviarEmailInvoice(nidtipodoc, nNroFactura, emailstr)
                    Dim SplitMjRespuesInvoice() As String = Split(respuesInvoice, "|")
                    If SplitMjRespuesInvoice(1) = "true" Then
                        Return True
                    Else
                        Return False
                    End If
                End If
        End Select
        Return Respues
    End Function

    Friend Function EstadoDocumento(nmodelo As String, ndoc As String, itipodoc As String) As String
        Dim respuesDoc As String = ""
        Select Case Replace(nmodelo, "Factura Digital ", "")
            Case "Novus"
            Case "TheFHKA_VE"
            Case "E-mision"
            Case "Smart"
            Case "Unidigital"
            Case "CG"
                Dim ObjfctMailClass As New FctDig_CGImprenta
                respuesDoc = ""
            Case "Serdimpre"
                Dim ObjfctMailClass As New FctDig_Serdimpre
                respuesDoc = ""
        End Select
        Return respuesDoc
    End Function

    ''' <summary>
    ''' An unknown name returns "".
    ''' </summary>
    Friend Function ObtrenerUrlDefault(nmodelo As String) As String
        ' No connectivity check runs here. Each branch only reads GetLinkDefault from a new object
        ' of the selected class. The local is named objnovus in every branch, but it holds that
        ' branch's own provider class.
        Dim urlobtenida As String = ""
        Select Case Replace(nmodelo, "Factura Digital ", "")
            Case "Novus"
                Dim objnovus As New FctDig_Novus
                urlobtenida = objnovus.GetLinkDefault

            Case "TheFHKA_VE"
                Dim objnovus As New FctDig_TheFhkaVE
                urlobtenida = objnovus.GetLinkDefault

            Case "E-mision"
                Dim objnovus As New FctDig_emisionCo
                urlobtenida = objnovus.GetLinkDefault

            Case "Smart"
                Dim objnovus As New FctDig_smart
                urlobtenida = objnovus.GetLinkDefault

            Case "Unidigital"
                Dim objnovus As New FctDig_Unidigital
                urlobtenida = objnovus.GetLinkDefault

            Case "CG"
                Dim objnovus As New FctDig_CGImprenta
                urlobtenida = objnovus.GetLinkDefault

            Case "Serdimpre"
                Dim objnovus As New FctDig_Serdimpre
                urlobtenida = objnovus.GetLinkDefault

        End Select

        Return urlobtenida
    End Function

    ''' <summary>
    ''' Only E-mision returns a dedicated CUFE validation URL. Unidigital returns its default link,
    ''' the same value as ObtrenerUrlDefault. Every other provider returns "".
    ''' </summary>
    Friend Function ObtrenerUrlCheckQrCufe(nmodelo As String) As String
        Dim urlobtenida As String = ""
        Select Case Replace(nmodelo, "Factura Digital ", "")
            ' VB Case blocks never fall through, so an empty Case such as Novus or TheFHKA_VE ends
            ' the Select with urlobtenida still "".
            Case "Novus"
            Case "TheFHKA_VE"
            Case "E-mision"
                Dim objnovus As New FctDig_emisionCo
                urlobtenida = objnovus.GetValidacionCufeURLDefault

            Case "Smart"

            Case "Unidigital"
                Dim objnovus As New FctDig_Unidigital
                urlobtenida = objnovus.GetLinkDefault

            Case "CG"
                Dim objnovus As New FctDig_CGImprenta

            Case "Serdimpre"
                Dim objnovus As New FctDig_Serdimpre
        End Select

        Return urlobtenida
    End Function


    ''' <summary>
    ''' Only TheFHKA_VE can download a document; every other provider returns False.
    ''' </summary>
    Friend Function Descargar_Documento(nmodelo As String, larutal As String, Nserie As String, nidtipodoc As String, nNroControl As String, nNroDoc As String, tipoFile As String) As Boolean
        Dim respuesDoc As Boolean = False
        Select Case Replace(nmodelo, "Factura Digital ", "")
            Case "Novus"
                respuesDoc = False

            Case "TheFHKA_VE"
                Dim objnovus As New FctDig_TheFhkaVE
                ' TheFHKA_VE's Boolean is returned exactly as the provider class gives it. There
                ' is no pipe reply to split and no connectivity check first. Arguments are series,
                ' type, control number, document number and tipoFile, in that order.
                respuesDoc = objnovus.DescargarDocInvoice(Nserie, nidtipodoc, nNroControl, nNroDoc, tipoFile)

            Case "E-mision"
                respuesDoc = False

            Case "Smart"
                respuesDoc = False

            Case "Unidigital"
                respuesDoc = False

            Case "CG"
                respuesDoc = False
            Case "Serdimpre"
                respuesDoc = False
        End Select
        Return respuesDoc
    End Function
    ''' <summary>
    ''' An unknown name does nothing.
    ''' </summary>
    Friend Sub ListarConfigOptions(nmodelo As String)
        ' Each branch calls its class's ListarConfOptions and then discards the object. Whatever
        ' that call does is the only effect, since this Sub returns nothing.
        Select Case Replace(nmodelo, "Factura Digital ", "")
            Case "Novus"
                Dim objnovus As New FctDig_Novus
                objnovus.ListarConfOptions()
            Case "TheFHKA_VE"
                Dim objnovus As New FctDig_TheFhkaVE
                objnovus.ListarConfOptions()
            Case "E-mision"
                Dim objnovus As New FctDig_emisionCo
                objnovus.ListarConfOptions()
            Case "Smart"
                Dim objnovus As New FctDig_smart
                objnovus.ListarConfOptions()
            Case "Unidigital"
                Dim objnovus As New FctDig_Unidigital
                objnovus.ListarConfOptions()
            Case "CG"
                Dim objnovus As New FctDig_CGImprenta
                objnovus.ListarConfOptions()
            Case "Serdimpre"
                Dim objnovus As New FctDig_Serdimpre
                objnovus.ListarConfOptions()
        End Select
    End Sub

    ''' <summary>
    ''' Number-sequence check. Novus, E-mision and Smart return False without asking the provider,
    ''' so False does not always mean a broken sequence.
    ''' </summary>
    Friend Function ValidarCorrelatios(nmodelo As String) As Boolean
        Dim respuesDoc As Boolean = False
        Select Case Replace(nmodelo, "Factura Digital ", "")
            Case "Novus"
                Dim objnovus As New FctDig_Novus
            Case "TheFHKA_VE"
                Dim objnovus As New FctDig_TheFhkaVE
                ' The provider's Boolean comes back unchanged, with no connectivity check before
                ' it and no reply to parse. Unidigital, CG and Serdimpre below work the same way.
                respuesDoc = objnovus.CheckCorrelativos()
            Case "E-mision"
                Dim objnovus As New FctDig_emisionCo
            Case "Smart"
                Dim objnovus As New FctDig_smart
            Case "Unidigital"
                Dim objnovus As New FctDig_Unidigital
                respuesDoc = objnovus.CheckCorrelativos()
            Case "CG"
                Dim objnovus As New FctDig_CGImprenta
                respuesDoc = objnovus.CheckCorrelativos()
            Case "Serdimpre"
                Dim objnovus As New FctDig_Serdimpre
                respuesDoc = objnovus.CheckCorrelativos()
        End Select
        Return respuesDoc
    End Function

    ''' <summary>
    ''' Same provider-to-check mapping as VerificarEstadoFactDigital; keep the two in step.
    ''' </summary>
    Friend Function CheckComunica(nmodelo As String) As Boolean
        ' None of the operations in this class call this function; they all go through
        ' VerificarEstadoFactDigital. Changing only this copy therefore does not affect sends,
        ' cancellations or e-mails.
        Dim respues As Boolean = False
        Select Case Replace(nmodelo, "Factura Digital ", "")
            Case "Novus"
                Dim ObjfctMailClass As New FctDig_Novus
                respues = ObjfctMailClass.CheckConexionNovus
            Case "TheFHKA_VE"
                'herramientas de certificacion
                Dim ObjfctMailClass As New FctDig_TheFhkaVE
                respues = ObjfctMailClass.CheckConexionTheFactoryHha
            Case "E-mision"
                Dim ObjfctMailClass As New FctDig_emisionCo
                respues = ObjfctMailClass.CheckConexionEmisionCO

            Case "Smart"
                Dim ObjfctMailClass As New FctDig_smart
                respues = ObjfctMailClass.CheckConecction

            Case "Unidigital"
                Dim ObjfctMailClass As New FctDig_Unidigital
                respues = ObjfctMailClass.CheckConnectionion

            Case "CG"
                Dim ObjfctMailClass As New FctDig_CGImprenta
                respues = ObjfctMailClass.CheckConnectionion

            Case "Serdimpre"
                Dim ObjfctMailClass As New FctDig_Serdimpre
                respues = ObjfctMailClass.CheckConnectionion

        End Select
        Return respues
    End Function

    'abre configuracuon de la factura digital
    Public Function OpenProfileConFact(nmodelo As String) As String
        ' Returns the provider's configuration as text, or "" for an unknown name.
        Dim respues As String = ""
        Select Case Replace(nmodelo, "Factura Digital ", "")
            Case "Novus"
                Dim ObjfctMailClass As New FctDig_Novus
                ' Each branch returns its class's OpenConfDfacture text unchanged. No connectivity
                ' check is made before reading it.
                respues = ObjfctMailClass.OpenConfDfacture()
            Case "TheFHKA_VE"
                Dim ObjfctMailClass As New FctDig_TheFhkaVE
                respues = ObjfctMailClass.OpenConfDfacture()
            Case "E-mision"
                Dim ObjfctMailClass As New FctDig_emisionCo
                respues = ObjfctMailClass.OpenConfDfacture()

            Case "Smart"
                Dim ObjfctMailClass As New FctDig_smart
                respues = ObjfctMailClass.OpenConfDfacture()

            Case "Unidigital"
                Dim ObjfctMailClass As New FctDig_Unidigital
                respues = ObjfctMailClass.OpenConfDfacture()

            Case "CG"
                Dim ObjfctMailClass As New FctDig_CGImprenta
                respues = ObjfctMailClass.OpenConfDfacture()

            Case "Serdimpre"
                Dim ObjfctMailClass As New FctDig_Serdimpre
                respues = ObjfctMailClass.OpenConfDfacture()

        End Select
        Return respues
    End Function


    'Guardar cambios de config de la factura digital

    Friend Function SaveProfileConFact(nmodelo As String, whato As String) As Boolean
        ' A Boolean starts as False, so an unknown name returns False.
        Dim respues As Boolean
        Select Case Replace(nmodelo, "Factura Digital ", "")
            Case "Novus"
                Dim ObjfctMailClass As New FctDig_Novus
                ' whato goes to the provider's Save_ConfDfacture untouched, and that Boolean is
                ' returned as is. This method adds no check of its own, so the text must already
                ' be in whatever form the selected provider class accepts.
                respues = ObjfctMailClass.Save_ConfDfacture(whato)
            Case "TheFHKA_VE"
                Dim ObjfctMailClass As New FctDig_TheFhkaVE
                respues = ObjfctMailClass.Save_ConfDfacture(whato)
            Case "E-mision"
                Dim ObjfctMailClass As New FctDig_emisionCo
                respues = ObjfctMailClass.Save_ConfDfacture(whato)

            Case "Smart"
                Dim ObjfctMailClass As New FctDig_smart
                respues = ObjfctMailClass.Save_ConfDfacture(whato)

            Case "Unidigital"
                Dim ObjfctMailClass As New FctDig_Unidigital
                respues = ObjfctMailClass.Save_ConfDfacture(whato)

            Case "CG"
                Dim ObjfctMailClass As New FctDig_CGImprenta
                respues = ObjfctMailClass.Save_ConfDfacture(whato)

            Case "Serdimpre"
                Dim ObjfctMailClass As New FctDig_Serdimpre
                respues = ObjfctMailClass.Save_ConfDfacture(whato)

        End Select
        Return respues
    End Function


    ''' <summary>
    ''' Only Unidigital looks up a control number; every other provider returns "".
    ''' </summary>
    Friend Function ObtenerNumeroControl(nmodelo As String, tipofct As Byte, ndoc As String) As String
        Dim respues As String = ""
        Select Case Replace(nmodelo, "Factura Digital ", "")
            Case "Novus"
                Dim ObjfctMailClass As New FctDig_Novus
                respues = ""
            Case "TheFHKA_VE"
                Dim ObjfctMailClass As New FctDig_TheFhkaVE
                respues = ""
            Case "E-mision"
                Dim ObjfctMailClass As New FctDig_emisionCo
                ' E-mision returns straight away instead of setting respues. The caller gets ""
                ' either way.
                Return ""

            Case "Smart"
                Dim ObjfctMailClass As New FctDig_smart
                respues = ""

            Case "Unidigital"
                Dim ObjfctMailClass As New FctDig_Unidigital
                ' Uses the same tipofct-to-type-code mapping as the Unidigital branch of
                ' FacturarcDig: 1 gives NC, 2 gives ND, 3 or 4 gives GD, and anything else FA.
                Dim tipodoc As String = "FA"
                ' tipofct is a Byte, so only 0 to 255 can arrive. Every value other than 1 to 4,
                ' such as 0 or 200, keeps the type code "FA".
                If tipofct = 1 Then
                    tipodoc = "NC"
                ElseIf tipofct = 2 Then
                    tipodoc = "ND"
                ElseIf tipofct = 3 Or tipofct = 4 Then
                    tipodoc = "GD"
                End If
                ' Unlike FacturarcDig, the document number comes from ndoc rather than the shared
                ' number variables, so any earlier document can be looked up. For example, tipofct
                ' 2 with ndoc "150" asks for type "ND" and number "150".
                respues = ObjfctMailClass.ObtenerNroControl(tipodoc, ndoc)

            Case "CG"
                Dim ObjfctMailClass As New FctDig_CGImprenta
                respues = ""

            Case "Serdimpre"
                Dim ObjfctMailClass As New FctDig_Serdimpre
                respues = ""

        End Select
        Return respues
    End Function


End Class
