' Prints one fiscal document on a printer from a grid of line items, sending every piece as a text
' command through SendCmdToLast. Tas_LegNotaCr first checks that the printer answers, retrying
' once after BIO_IniciarPuertosInForze. It then sends the customer and reference fields, and for
' each grid row an item or text line with its tax code, discount and extra lines. After a fixed
' "3" command come the global discount or surcharge, the footer lines, and either a credit command
' or the payment breakdown. The shared PFNerror flag records failures, and every hard failure
' calls BIO_CancelTR before returning False.
Partial Public Class FiscalPrinters_TheFactory

    ''' <summary>
    ''' Returns True only when every mandatory command succeeded and PFNerror is still False at the
    ''' end, in which case the port is closed through BIO_Closeport.
    ''' </summary>
    Friend Function Tas_LegNotaCr(det_Pago As String, Obji As Object, MontoApagar As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, MontosPagados As Double(), MontosPagadosDet As String(), Mipago1 As Double, mensajeNuevo As String, PedNum As Integer, nota1 As String, nota2 As String, serialprt1 As String) As Boolean

        'THE FACTORY HKA -------------------------------------------------------------------------------------------------------
        Dim row As Integer
        Dim TaxCode As Char
        Dim unis As Double
        Dim reng As Double
        Dim sta As Boolean

        ' Obji must be a DataGridView; the fixed column indexes below (0, 1, 2, 3, 5, 7, 10, 16,
        ' 18, 19) are read from every row.
        Dim Obj As DataGridView = Obji
        ' Caps the text sent for an item description; when Fis3 is set, longer descriptions
        ' continue on a second "@" line.
        Dim maxch1 As Integer = 118

        Dim Art_TaxSel As String = "C+"

        BIO_Iniciopts()
        ' A True result from BIO_GetReadStatus means the status could not be read, so one more
        ' attempt is made after 100 ms before PFNerror is settled.
        If BIO_GetReadStatus() Then
            PFNerror = True 'NO SE PUDO OBTENER EL ESTATUS DE LA IMPRESORA
            Threading.Thread.Sleep(100)
            BIO_IniciarPuertosInForze()
            If BIO_GetReadStatus() Then
                PFNerror = True 'SI NO SE PUDO OBTENER EL ESTATUS DE LA IMP, DA ERROR EN LECTURA
            Else
                PFNerror = False 'Si se comunica y está bien. con otro puerto
            End If
        Else
            PFNerror = False
        End If
        BIO_Checkflagf21()

        Threading.Thread.Sleep(10)
        ' Aborts before any document data is sent when the printer did not answer either attempt.
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If

        Try

            ' Width of header and footer text lines; the first name command takes 38 - 13 = 25
            ' characters of it.
            Dim longposeDESC As Integer = 38
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"
            ' Empty customer id and name are replaced by "No Aplica" above, so these two mandatory
            ' commands always carry text; either failure cancels.
            sta = SendCmdToLast("iR*" & Microsoft.VisualBasic.Left(cii, 30), 50)
            If Not sta Then
                BIO_CancelTR()
                Return False
            End If
            sta = SendCmdToLast("iS*" & Microsoft.VisualBasic.Left(clinti, longposeDESC - 13), 50)
            If Not sta Then
                BIO_CancelTR()
                Return False
            End If
            ' A name longer than 25 characters continues uppercased on an "i00" line, e.g. a
            ' 30-character name sends characters 26 to 30 there.
            If clinti.Length > longposeDESC - 13 Then sta = SendCmdToLast("i00" & Microsoft.VisualBasic.Mid(Microsoft.VisualBasic.UCase(clinti), longposeDESC - 13 + 1, longposeDESC), 50)

            If serialprt1 = "" Then serialprt1 = "N/A"
            ' These three reference fields only set PFNerror on failure, so all of them are
            ' attempted and the combined result is checked further down.
            sta = SendCmdToLast("iF*" & Microsoft.VisualBasic.Left(nota1, 15), 50)
            If Not sta Then PFNerror = True
            ' A value longer than 8 characters keeps its first 6 and last 2, e.g. "1234567890"
            ' becomes "12345690".
            sta = SendCmdToLast("iD*" & If(Len(nota2) > 8, Microsoft.VisualBasic.Left(nota2, 6) & Microsoft.VisualBasic.Right(nota2, 2), nota2), 50)
            If Not sta Then PFNerror = True
            sta = SendCmdToLast("iI*" & Microsoft.VisualBasic.Left(serialprt1, 32), 50)
            If Not sta Then PFNerror = True

            ' ct1 numbers the header text lines from 01, and ct2 numbers the footer lines
            ' separately, also from 01.
            Dim ct1 As Int16
            Dim ct2 As Int16
            ' In Visual Basic a string compared with Nothing is compared as an empty string, so
            ' this runs for any non-empty address.
            If diri <> Nothing Then
                ct1 = ct1 + 1
                sta = SendCmdToLast("i" & Format(ct1, "00") & Microsoft.VisualBasic.Left(diri, longposeDESC), 50)
            End If


            Dim conti As String = ""
            ' Phone and operator share one line, truncated to 38 characters together.
            If tili <> Nothing Then conti = conti & "Tlf: " & tili & " "
            If OperadorDiariodeTurno <> "" Then conti &= "Operador: " & OperadorDiariodeTurno

            If conti <> "" Then
                ct1 = ct1 + 1
                sta = SendCmdToLast("i" & Format(ct1, "00") & Microsoft.VisualBasic.Left(conti, longposeDESC), 50)
            End If

            Threading.Thread.Sleep(50)

            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If

            For row = 0 To Obj.Rows.Count - 1
                ' Maps the tax name in column 5 to a code; DevTaxNameSTR(5) yields "4", index 4 is
                ' not tested, and unmatched names fall back to "0".
                If Obj.Item(5, row).Value = DevTaxNameSTR(0) Then
                    TaxCode = "0"
                ElseIf Obj.Item(5, row).Value = DevTaxNameSTR(1) Then
                    TaxCode = "1"
                ElseIf Obj.Item(5, row).Value = DevTaxNameSTR(2) Then
                    TaxCode = "2"
                ElseIf Obj.Item(5, row).Value = DevTaxNameSTR(3) Then
                    TaxCode = "3"
                ElseIf Obj.Item(5, row).Value = DevTaxNameSTR(5) Then
                    TaxCode = "4"
                Else
                    TaxCode = "0"
                End If
                Dim PorcDescuent As Double = 0
                ' A non-numeric column 16 leaves the item discount at 0, so no discount command is
                ' sent.
                If IsNumeric(Obj.Item(16, row).Value) Then PorcDescuent = Obj.Item(16, row).Value

                unis = Obj.Item(3, row).Value
                reng = unis * CDbl(Obj.Item(0, row).Value)

                Dim newstr As String = Obj.Item(2, row).Value
                ' With Fis1 the item code from column 1 is placed between bars in front of the
                ' description.
                If Fis1 Then newstr = "|" & Obj.Item(1, row).Value.ToString & "|" & Obj.Item(2, row).Value
                Dim comando As String = ""

                ' Rows whose column 0 value is zero or negative are printed as plain "@" text
                ' lines instead of priced items.
                If CDbl(Obj.Item(0, row).Value) <= 0 Then
                    comando = "@" & Left(ReemP(newstr), maxch1)
                Else
                    Dim A1precio As String = unis.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    Dim A1unis As String = CDbl(Obj.Item(0, row).Value).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)
                    ' Example: tax code "1", column 3 = 12.5 and column 0 = 2 give
                    ' "GC+112.50||2.000||" followed by the description.
                    comando = "G" & Art_TaxSel & TaxCode & A1precio & "||" & A1unis & "||" & Left(ReemP(newstr), maxch1)
                End If


                Dim x As Integer = 0
                Dim intentos As Byte = 0
                ' The send result is fixed once SendCmdToLast returns, so the inner loop sleeps 40
                ' ms once on success or 40 times (1.6 s) on failure. After a failure the status is
                ' read and the command is sent once more; a second failure cancels the document.
                Do
                    If comando <> "" Then
                        intentos = intentos + 1
                        sta = SendCmdToLast(comando, 50)
                        Do
                            Threading.Thread.Sleep(40)
                            x = x + 1
                        Loop Until sta Or x = 40
                        If x >= 40 And sta = False Then
                            BIO_GetReadStatus()
                            If intentos = 1 Then
                                x = 0
                                Continue Do
                            End If
                            BIO_CancelTR()
                            Return False
                        End If
                    End If
                    Exit Do
                Loop

                'DESCUENTO INDIVIDUAL
                If PorcDescuent > 0 And CDbl(Obj.Item(0, row).Value) > 0 Then
                    Dim A1precio As String = PorcDescuent.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    sta = SendCmdToLast("GP-*" & A1precio, 50)
                    Threading.Thread.Sleep(50)
                    If Not sta Then
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                ' Sends characters 119 to 236 of the description as a continuation line.
                If Fis3 And newstr.Length > maxch1 Then
                    sta = SendCmdToLast("@" & Mid(newstr, maxch1 + 1, maxch1), 50)
                End If
                ' The lot line needs Fis7 and both columns 18 and 19 non-empty; its result, like
                ' the warranty and serial lines, does not stop the document.
                If Fis7 And CStr(Obj.Item(18, row).Value) <> "" And CStr(Obj.Item(19, row).Value) <> "" Then
                    Dim LoteText As String
                    LoteText = "Lote # " & Obj.Item(18, row).Value & "-" & Obj.Item(19, row).Value
                    sta = SendCmdToLast("@" & Microsoft.VisualBasic.Left(LoteText, maxch1), 50)
                End If

                If Fis2 And Obj.Item(7, row).Value <> Nothing Then
                    sta = SendCmdToLast("@ Garantia: " & Microsoft.VisualBasic.Left(CStr(Obj.Item(7, row).Value), maxch1 - 11), 50)
                End If

                ' Serials are split on "#" and the last element is not sent, e.g. "A1#B2#" prints
                ' "S/N: A1" and "S/N: B2".
                If Trim(CStr(Obj.Item(10, row).Value)) <> "" And PREPARAsERIAL = False Then
                    Dim Seriales() As String = Split(CStr(Obj.Item(10, row).Value), "#")
                    Dim obt1 As Integer
                    For obt1 = LBound(Seriales) To UBound(Seriales) - 1
                        sta = SendCmdToLast("@" & Microsoft.VisualBasic.Left("S/N: " & Seriales(obt1), maxch1), 50)
                        Threading.Thread.Sleep(20)
                    Next
                End If

            Next

            ' Sent once after all rows and before the global adjustments; a failure cancels.
            sta = SendCmdToLast("3", 50)

            Threading.Thread.Sleep(50)
            If Not sta Then
                BIO_CancelTR()
                Return False
            End If

            If Fis5 Then
                If SIcodigobarra = True Then

                    ' The barcode is built from the order number and is only sent when
                    ' BIO_CodigoBarra returns non-empty text.
                    Dim codigobart2 As String = BIO_CodigoBarra(CStr(PedNum), "y")

                    If codigobart2 <> "" Then sta = SendCmdToLast(codigobart2, 50)

                End If
            End If

            ' The global discount and surcharge use the same GP- and GP+ forms as the item
            ' discount, but are sent after the "3" command.
            If prdes > 0 Then
                Dim A1precio As String = prdes.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                sta = SendCmdToLast("GP-*" & A1precio, 50)
                Threading.Thread.Sleep(50)
                If Not sta Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            If prRec > 0 Then
                Dim A1precio As String = prRec.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                sta = SendCmdToLast("GP+*" & A1precio, 50)
                Threading.Thread.Sleep(50)
                If Not sta Then
                    BIO_CancelTR()
                    Return False
                End If
            End If


            Dim TextCp1 As String = "CONTADO"
            ' Credit terms show the due date, and the whole text is cut to 38 characters.
            If Cond_pago Then TextCp1 = Microsoft.VisualBasic.Left("CREDITO, Vence: " & FechaVence, longposeDESC)
            Dim newstrm As String = ""
            newstrm = "Pedido: " & PedNum & " " & TextCp1 & " "

            ct2 = ct2 + 1
            sta = SendCmdToLast("i" & Format(ct2, "00") & Microsoft.VisualBasic.Left(newstrm, longposeDESC), 50)

            ' A vendor name of two characters or fewer gets no line.
            If vendedor.Length > 2 Then
                ct2 = ct2 + 1
                sta = SendCmdToLast("i" & Format(ct2, "00") & Microsoft.VisualBasic.Left("Vendedor: " & vendedor, longposeDESC), 50)
            End If

            newstrm = ""
            If CajasBul <> Nothing Then
                ' Bultos is held to 15 characters plus a space and Transp to 22, so the combined
                ' line fits the 38-character width.
                newstrm = Microsoft.VisualBasic.Left("Bultos: " & CajasBul, 15) & " "
            End If
            If Transporte <> "" Then newstrm = newstrm & Microsoft.VisualBasic.Left("Transp: " & Transporte, longposeDESC - 16)

            If newstrm.Length > 1 Then
                ct2 = ct2 + 1
                sta = SendCmdToLast("i" & Format(ct2, "00") & Microsoft.VisualBasic.Left(newstrm, longposeDESC), 50)
            End If

            If mensajeNuevo.Length > 2 Then
                ct2 = ct2 + 1
                sta = SendCmdToLast("i" & Format(ct2, "00") & Microsoft.VisualBasic.Left(mensajeNuevo.ToUpper, longposeDESC), 50)
            End If

            ' A credit sale sends the fixed "109" command, while a cash sale passes the amounts to
            ' BIO_MediosdePagos, and a failure in either path cancels.
            If Cond_pago Then
                'enviar comando de credito
                sta = SendCmdToLast("109", 50)
                Threading.Thread.Sleep(50)
                If Not sta Then
                    BIO_CancelTR()
                    Return False
                End If
            Else
                If Not BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0) Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' PFNerror can still be True here from the reference fields. The cancel is then only
            ' issued if the status read fails again.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return False
            End If

        Catch ex As Exception
            ' Any exception shows a message, cancels the document and leaves PFNerror set for
            ' callers.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

End Class
