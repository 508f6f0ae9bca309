' Prints credit notes and debit notes on a fiscal printer by sending a fixed sequence of printer
' commands built from the rows of a DataGridView. Each function calls AEG_Iniciopts and sends a
' header. It then sends the affected-document fields and one item line per grid row, with an
' optional per-item adjustment and an extra text line. After the rows it sends a subtotal discount
' or surcharge, the payments, an optional footer and barcode, and then closes the document. Any
' failed step cancels the transaction through AEG_CancelTR, and the class-wide PFNerror flag
' records header, close and exception failures. The two functions differ only in the Ncd or Ndb
' command set and in the type code, 1 or 2, passed to the shared commands.
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths

Partial Public Class FiscalPrinters_Aeg

#Region "NotasCredito y Debito"

    ''' <summary>
    ''' Prints one credit note from the grid in Obji and returns True only when the close succeeds
    ''' and PFNerror stays False. The printer commands must keep this order: header,
    ''' affected-document fields, items, subtotal adjustment, payments, footer, barcode, close.
    ''' </summary>
    Friend Function AEG_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        ' The cast and AEG_Iniciopts run before the Try, so an exception in either goes to the
        ' caller instead of the message box below.
        Dim Jx As DataGridView = Obji
        Dim pppRecCargo As Double
        Dim pppCant, pppDescRec As Double
        ' Character limit applied to the lot text and to the warranty value.
        Dim NumCaja As Integer = 48

        Dim I As Integer
        Dim okey As Boolean

        AEG_Iniciopts()
        Try
            ' PFNerror is shared with the rest of the class. It is reset here and set True when
            ' the header or the close fails or an exception is caught.
            PFNerror = False

            okey = Fis_Ncd_Header()
            If Not okey Then
                PFNerror = True
            End If
            '-------------------------------------------- 1,2,3
            If PFNerror = True Then
                AEG_CancelTR()
                Return False
            End If

            Dim cadena As String = "Pedido: " & PedNum
            ' "Pedido: " takes 8 characters, leaving 11 for the number. PedNum 1234 gives "Pedido:
            ' 1234", which is passed with the customer fields below.
            Dim CadenaNc As String = Microsoft.VisualBasic.Left(cadena, 19)

            '------------- Recibo/Credito ---------
            Dim typeCred As Byte = 1
            ' Type code 1 tags each affected-document field as belonging to a credit note. nota1,
            ' nota2 and serialprt1 go to the document, date and printer-serial commands in that
            ' order, followed by cii.
            okey = Fis_DocAfected(typeCred, nota1)
            If Not okey Then
                AEG_GetReadStatus()
                AEG_CancelTR()
                Return False
            End If
            okey = Fis_DateDocAfected(typeCred, nota2)
            If Not okey Then
                AEG_GetReadStatus()
                AEG_CancelTR()
                Return False
            End If
            okey = Fis_DocSerialPrinterAfected(typeCred, serialprt1)
            If Not okey Then
                AEG_GetReadStatus()
                AEG_CancelTR()
                Return False
            End If
            okey = Fis_RifDocAfected(typeCred, cii)
            If Not okey Then
                AEG_GetReadStatus()
                AEG_CancelTR()
                Return False
            End If
            ' OperadorDiariodeTurno is a class-level value, not a parameter.
            okey = Fis_RazSocialDocAfected(typeCred, clinti, diri, tili, vendedor, OperadorDiariodeTurno, CadenaNc)
            If Not okey Then
                AEG_GetReadStatus()
                AEG_CancelTR()
                Return False
            End If
            '-------------------------------------------- 1,2,3
            For I = 0 To Jx.Rows.Count - 1

                Dim typeTax As Byte = 1 '0 exento 1 Ali 2,3,4
                ' Column 5 holds the tax name. Matches with DevTaxNameSTR(1), (2), (3) or (5)
                ' select codes 2, 3, 4 or 5, and any other name keeps 1. For example, a row whose
                ' name equals DevTaxNameSTR(3) is sent with code 4.
                If Jx.Item(5, I).Value = DevTaxNameSTR(1) Then
                    typeTax = 2
                ElseIf Jx.Item(5, I).Value = DevTaxNameSTR(2) Then
                    typeTax = 3
                ElseIf Jx.Item(5, I).Value = DevTaxNameSTR(3) Then
                    typeTax = 4
                ElseIf Jx.Item(5, I).Value = DevTaxNameSTR(5) Then
                    typeTax = 5
                End If

                ' Quantity comes from column 0 and unit price from column 3. Column 16 feeds the
                ' per-item adjustment only when it is numeric, so blank or text values leave 0 and
                ' no adjustment is sent.
                pppCant = Jx.Item(0, I).Value
                pppDescRec = 0
                If IsNumeric(Jx.Item(16, I).Value) Then
                    pppDescRec = CDbl(Jx.Item(16, I).Value)
                End If
                pppRecCargo = Jx.Item(3, I).Value
                Dim grandTot As Double = pppRecCargo * pppCant

                '----------------------------------------Descripccion del producto
                Dim L1 As String = Jx.Item(2, I).Value
                ' With Fis1 set, column 1 is placed before the column 2 description, separated by
                ' one space.
                If Fis1 = True Then
                    L1 = Jx.Item(1, I).Value.ToString & " " & Jx.Item(2, I).Value
                End If

                ' Keeps the exact words "FACTURA" and "TOTAL" out of item text, so "TOTAL FACTURA"
                ' is sent as "T*TAL F*CTUR*". Replace is case-sensitive, so lower-case spellings
                ' pass unchanged.
                okey = Fis_Ncd_SendItem(L1.Replace("FACTURA", "F*CTUR*").Replace("TOTAL", "T*TAL"), typeTax, pppRecCargo, pppCant)
                If Not okey Then
                    AEG_GetReadStatus()
                    AEG_CancelTR()
                    Return False
                End If
                If pppDescRec > 0 Then
                    ' Sent right after its item line, so it applies to the line just printed.
                    ' Unlike the other steps, a failure here cancels without calling
                    ' AEG_GetReadStatus first.
                    okey = Fis_Ncd_DescRecByItem(0, False, pppDescRec)
                    If Not okey Then
                        AEG_CancelTR()
                        Return False
                    End If
                End If
                '------------------------------------------------------------
                '---------------Extra items---------------------------->

                Dim extras As String = ""

                ' Lot, warranty and serial texts are concatenated with no separator and sent as
                ' one extra line after the item.
                If Fis7 = True And CStr(Jx.Item(18, I).Value) <> "" And CStr(Jx.Item(19, I).Value) <> "" Then
                    Dim MLote As String = "Lote Nro. " & Jx.Item(18, I).Value & "-" & Jx.Item(19, I).Value
                    ' The 48-character cut covers the whole "Lote Nro. " text, whereas the
                    ' warranty below cuts only its value, so that text can reach 58 characters.
                    extras &= Microsoft.VisualBasic.Left(MLote, NumCaja)
                End If

                If Fis2 = True And Jx.Item(7, I).Value <> "" Then
                    extras &= "Garantia: " & Microsoft.VisualBasic.Left(Jx.Item(7, I).Value, NumCaja)
                End If

                If Trim(Jx.Item(10, I).Value) <> "" And PREPARAsERIAL = False Then
                    ' Serial numbers are separated by "#" and the loop stops one element before
                    ' the end, so "A1#B2#" prints as "S/N: A1 B2 ".
                    Dim partes() As String = Split(Jx.Item(10, I).Value, "#")
                    Dim Cad As Object = ("S/N: ")
                    For x = LBound(partes) To UBound(partes) - 1
                        Cad &= (partes(x) & " ")
                    Next
                    extras &= (Cad)
                End If


                If Not extras.Equals("") Then
                    Fis_Ncd_SendExtraItem(extras)
                End If
                '-----------------------------------DescuentoTotalscuento Global
            Next

            ' The type stays 0 with amount 0 when neither percentage is positive, and the command
            ' is still sent. prRec is tested last, so with prdes 5 and prRec 3 only type 2 with 3
            ' is sent.
            Dim tyDesRec As Byte = 0
            Dim cantDesRec As Double = 0
            If prdes > 0 Then
                tyDesRec = 1
                cantDesRec = prdes
            End If
            If prRec > 0 Then
                tyDesRec = 2
                cantDesRec = prRec
            End If

            okey = Fis_Ncd_SubTotalDctoRec(tyDesRec, cantDesRec)
            If Not okey Then
                AEG_GetReadStatus()
                AEG_CancelTR()
                Return False
            End If
            '-----------------------------------------------------
            '-----------------------Medios de Pago--------------

            okey = Fis_MediosdePagos(1, Cond_pago, MontoApagar, MontosPagados, NmontoIGTF)
            ' The leading 1 in the payment call matches the credit-note type code used for the
            ' affected-document fields.
            If Not okey Then
                AEG_GetReadStatus()
                AEG_CancelTR()
                Return False
            End If

            '------------------------------------------------------------------
            Dim msgCr As String = ""
            Dim TsaCr As String = ""
            Dim Pubcidad As String = ""

            ' Messages of two characters or fewer are dropped. A Nothing mensajeNuevo throws here
            ' and ends in the Catch.
            If mensajeNuevo.Length > 2 Then
                msgCr = mensajeNuevo.ToString
            End If

            If Fis8 = True Then
                ' With Fis8 set, the exchange-rate line is built from MontoApagar.
                TsaCr = ColetillaTasaCambioFiscal(MontoApagar, 0)
            End If
            If FisMsgDynamic.Length > 2 Then
                ' FisMsgDynamic is class-level. Only text longer than 2 characters is used, cut to
                ' 40 characters.
                Pubcidad = Microsoft.VisualBasic.Left(FisMsgDynamic.ToString, 40)
            End If
            ' The footer command is sent only when at least one of the three texts is non-empty.
            If msgCr <> "" Or TsaCr <> "" Or Pubcidad <> "" Then
                okey = Fis_Fct_SendFooterInvoice(msgCr, TsaCr, Pubcidad)
            End If

            ' A barcode is printed only when both Fis5 and SIcodigobarra are set, and PedNum is
            ' passed to it.
            If Fis5 = True Then
                If SIcodigobarra = True Then
                    Fis_CodeBarras(3, PedNum, 3)
                End If
            End If

            ' A failed close does not return here. It sets PFNerror, so the cancel below runs and
            ' AEG_Closeport is still called.
            okey = Fis_Ncd_CloseDoc()
            If Not okey Then
                PFNerror = True
            End If

            Dim okeyGlobal As Boolean = True
            If PFNerror = True Then
                AEG_CancelTR()
                okeyGlobal = False
            End If
            ' Only this path reaches AEG_Closeport. The earlier returns leave after AEG_CancelTR
            ' alone.
            Call AEG_Closeport()

            AEG_LegNotaCr = okeyGlobal
        Catch ex As Exception
            ' Any exception inside the Try shows this message, cancels the transaction and reports
            ' failure without calling AEG_Closeport.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            AEG_CancelTR()
            PFNerror = True
            AEG_LegNotaCr = False
        End Try

    End Function

    ''' <summary>
    ''' Prints one debit note in the same order as AEG_LegNotaCr. It uses the Ndb header, item,
    ''' per-item, extra-line, subtotal and close commands, passes type code 2 to the
    ''' affected-document and payment commands, and returns True only if the close succeeds with
    ''' PFNerror False.
    ''' </summary>
    Friend Function AEG_LegNotaDebito(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        ' As in the credit note, the cast and AEG_Iniciopts precede the Try, so their exceptions
        ' reach the caller.
        Dim Jx As DataGridView = Obji
        Dim pppRecCargo As Double
        Dim pppCant, pppDescRec As Double
        Dim NumCaja As Integer = 48

        Dim I As Integer
        Dim okey As Boolean

        AEG_Iniciopts()
        Try
            ' PFNerror is reset for this document. After an exception or a failed header or close
            ' it is left True.
            PFNerror = False

            okey = Fis_Ndb_Header()
            If Not okey Then
                PFNerror = True
            End If
            '-------------------------------------------- 1,2,3
            If PFNerror = True Then
                AEG_CancelTR()
                Return False
            End If


            Dim cadena As String = "Pedido: " & PedNum
            ' "Pedido: " plus PedNum, limited to 19 characters, is passed to the customer-data
            ' command.
            Dim CadenaNc As String = Microsoft.VisualBasic.Left(cadena, 19)

            '------------- Recibo/Credito ---------
            Dim typeCred As Byte = 2
            ' Type code 2 tags the affected-document fields as belonging to a debit note. Each
            ' failure reads status and cancels before returning False.
            okey = Fis_DocAfected(typeCred, nota1)
            If Not okey Then
                AEG_GetReadStatus()
                AEG_CancelTR()
                Return False
            End If
            okey = Fis_DateDocAfected(typeCred, nota2)
            If Not okey Then
                AEG_GetReadStatus()
                AEG_CancelTR()
                Return False
            End If
            okey = Fis_DocSerialPrinterAfected(typeCred, serialprt1)
            If Not okey Then
                AEG_GetReadStatus()
                AEG_CancelTR()
                Return False
            End If
            okey = Fis_RifDocAfected(typeCred, cii)
            If Not okey Then
                AEG_GetReadStatus()
                AEG_CancelTR()
                Return False
            End If
            okey = Fis_RazSocialDocAfected(typeCred, clinti, diri, tili, vendedor, OperadorDiariodeTurno, CadenaNc)
            If Not okey Then
                AEG_GetReadStatus()
                AEG_CancelTR()
                Return False
            End If
            '-------------------------------------------- 1,2,3
            For I = 0 To Jx.Rows.Count - 1

                Dim typeTax As Byte = 1 '0 exento 1 Ali 2,3,4
                ' Same tax mapping as the credit note: DevTaxNameSTR(1), (2), (3) and (5) give
                ' codes 2 to 5, and any other name gives 1.
                If Jx.Item(5, I).Value = DevTaxNameSTR(1) Then
                    typeTax = 2
                ElseIf Jx.Item(5, I).Value = DevTaxNameSTR(2) Then
                    typeTax = 3
                ElseIf Jx.Item(5, I).Value = DevTaxNameSTR(3) Then
                    typeTax = 4
                ElseIf Jx.Item(5, I).Value = DevTaxNameSTR(5) Then
                    typeTax = 5
                End If

                pppCant = Jx.Item(0, I).Value
                pppDescRec = 0
                If IsNumeric(Jx.Item(16, I).Value) Then
                    pppDescRec = CDbl(Jx.Item(16, I).Value)
                End If
                pppRecCargo = Jx.Item(3, I).Value
                Dim grandTot As Double = pppRecCargo * pppCant

                '----------------------------------------Descripccion del producto
                Dim L1 As String = Jx.Item(2, I).Value
                If Fis1 = True Then
                    L1 = Jx.Item(1, I).Value.ToString & " " & Jx.Item(2, I).Value
                End If

                ' The same word masking applies, so "TOTAL" becomes "T*TAL" in the item text.
                okey = Fis_Ndb_SendItem(L1.Replace("FACTURA", "F*CTUR*").Replace("TOTAL", "T*TAL"), typeTax, pppRecCargo, pppCant)
                If Not okey Then
                    AEG_GetReadStatus()
                    AEG_CancelTR()
                    Return False
                End If
                If pppDescRec > 0 Then
                    ' Sent only when column 16 is numeric and positive. A failure cancels without
                    ' reading status.
                    okey = Fis_Ndb_DescRecByItem(0, False, pppDescRec)
                    If Not okey Then
                        AEG_CancelTR()
                        Return False
                    End If
                End If
                '------------------------------------------------------------
                '---------------Extra items---------------------------->

                Dim extras As String = ""

                ' Extra texts are joined without separators into one line, sent through the
                ' debit-note extra command.
                If Fis7 = True And CStr(Jx.Item(18, I).Value) <> "" And CStr(Jx.Item(19, I).Value) <> "" Then
                    Dim MLote As String = "Lote Nro. " & Jx.Item(18, I).Value & "-" & Jx.Item(19, I).Value
                    extras &= Microsoft.VisualBasic.Left(MLote, NumCaja)
                End If

                If Fis2 = True And Jx.Item(7, I).Value <> "" Then
                    extras &= "Garantia: " & Microsoft.VisualBasic.Left(Jx.Item(7, I).Value, NumCaja)
                End If

                If Trim(Jx.Item(10, I).Value) <> "" And PREPARAsERIAL = False Then
                    Dim partes() As String = Split(Jx.Item(10, I).Value, "#")
                    Dim Cad As Object = ("S/N: ")
                    For x = LBound(partes) To UBound(partes) - 1
                        Cad &= (partes(x) & " ")
                    Next
                    extras &= (Cad)
                End If


                If Not extras.Equals("") Then
                    Fis_Ndb_SendExtraItem(extras)
                End If
                '-----------------------------------DescuentoTotalscuento Global
            Next

            Dim tyDesRec As Byte = 0
            Dim cantDesRec As Double = 0
            ' When both are positive, prRec wins because it is assigned last.
            If prdes > 0 Then
                tyDesRec = 1
                cantDesRec = prdes
            End If
            If prRec > 0 Then
                tyDesRec = 2
                cantDesRec = prRec
            End If

            okey = Fis_Ndb_SubTotalDctoRec(tyDesRec, cantDesRec)
            If Not okey Then
                AEG_GetReadStatus()
                AEG_CancelTR()
                Return False
            End If
            '-----------------------------------------------------
            '-----------------------Medios de Pago--------------

            okey = Fis_MediosdePagos(2, Cond_pago, MontoApagar, MontosPagados, NmontoIGTF)
            ' The payment call above passes 2, the debit-note code, with the same amounts and IGTF
            ' value.
            If Not okey Then
                AEG_GetReadStatus()
                AEG_CancelTR()
                Return False
            End If

            '------------------------------------------------------------------
            Dim msgCr As String = ""
            Dim TsaCr As String = ""
            Dim Pubcidad As String = ""

            ' The footer texts follow the same rules as the credit note: more than 2 characters
            ' for messages and 40 characters for FisMsgDynamic.
            If mensajeNuevo.Length > 2 Then
                msgCr = mensajeNuevo.ToString
            End If

            If Fis8 = True Then
                TsaCr = ColetillaTasaCambioFiscal(MontoApagar, 0)
            End If
            If FisMsgDynamic.Length > 2 Then
                Pubcidad = Microsoft.VisualBasic.Left(FisMsgDynamic.ToString, 40)
            End If
            If msgCr <> "" Or TsaCr <> "" Or Pubcidad <> "" Then
                okey = Fis_Fct_SendFooterInvoice(msgCr, TsaCr, Pubcidad)
            End If

            If Fis5 = True Then
                If SIcodigobarra = True Then
                    Fis_CodeBarras(3, PedNum, 3)
                End If
            End If

            ' A failed close sets PFNerror so the cancel below runs and AEG_Closeport is still
            ' called.
            okey = Fis_Ndb_CloseDoc()
            If Not okey Then
                PFNerror = True
            End If

            Dim okeyGlobal As Boolean = True
            If PFNerror = True Then
                AEG_CancelTR()
                okeyGlobal = False
            End If
            ' Reached only after the close attempt. The early returns above skip it.
            Call AEG_Closeport()

            AEG_LegNotaDebito = okeyGlobal
        Catch ex As Exception
            ' Exceptions in the Try end here with a message, a cancel and a False result.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            AEG_CancelTR()
            PFNerror = True
            AEG_LegNotaDebito = False
        End Try
    End Function

#End Region

End Class
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
