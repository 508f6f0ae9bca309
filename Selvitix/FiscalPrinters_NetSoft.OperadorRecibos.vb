' Holds printer routines for one partial class. Two methods lay out multi-line reports: an
' operator cash summary and a payment receipt. A third prints free text. Each of these opens a
' document with RIGAbrirDNF, emits lines through RIGTextoNF and closes it with RIGCerrarDNF. Most
' of the remaining methods send a single command and read its reply, which counts as success only
' when the reply, or its first pipe-separated field, is exactly "OK". Any exception becomes a
' False return, sometimes after a message box.
Partial Public Class FiscalPrinters_NetSoft

    ''' <summary>
    ''' Prints the operator cash summary from a pipe-separated record, where isizes is the line
    ''' width in characters. Per-currency amounts go in groups of three (Mone, Monex1, Monex2), and
    ''' most amount lines are skipped when their value is not above zero.
    ''' </summary>
    Friend Function RIG_OPERADOR(ByVal isizes As Int16, ByVal parametros As String, ByVal objtt1 As DataGridView, ByVal objtt2 As DataGridView) As Boolean
        Dim rCMDOS As Boolean = False
        If isizes > 70 Then
        Else
        End If

        ' If the document cannot be opened, the method returns False before anything is printed
        ' and without calling RIGCerrarDNF.
        Dim RESP As Boolean = RIGAbrirDNF()
        If RESP = False Then Return False

        Try
            Dim itemsC() As String
            ' Fields are used by position: 1 operator, 2 start, 3 close, 4-6 opening float, 7-9
            ' cash balance, 13-15 income, 16-18 outflow, 19-30 and 37-39 settlement by payment
            ' type, 31-34 base-currency-only items, 36/10/11 settlement totals and 12 the grand
            ' total. A record with fewer than 40 fields raises an index error, which the Catch
            ' handles.
            itemsC = Split(parametros, "|")
            ' Left cuts the title to the line width, so a long operator name is truncated rather
            ' than wrapped.
            RIGTextoNF(Left("INFORME OPERADOR " & itemsC(1), isizes))
            If RESP = False Then Return False
            RIGTextoNF("Fecha de Reporte: " & Main.LblFecaja.Text)

            RIGTextoNF(StrDup(isizes, "-"))

            RIGTextoNF("Operador: " & itemsC(1))
            RIGTextoNF("Inicio: " & itemsC(2))
            RIGTextoNF("Cierre: " & itemsC(3))

            RIGTextoNF(StrDup(isizes, "-"))

            ' A rate line appears only when the converted rate for that currency is positive. The
            ' rate is formatted with DecTot decimals.
            If DevMonedaValorcambioInternaDBL(Monex1.ToString) > 0 Then
                ' Two-column layout: the label is padded with spaces and cut to isizes-18
                ' characters, then a space, then the value right-aligned in 17 characters. With
                ' isizes = 40 that is 22 + 1 + 17 = 40 characters.
                RIGTextoNF(Left("TASA DE CAMBIO " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & My_Formati(DevMonedaValorcambioInternaDBL(Monex1.ToString), DecTot, 1), 17))
            End If

            If DevMonedaValorcambioInternaDBL(Monex2.ToString) > 0 Then
                RIGTextoNF(Left("TASA DE CAMBIO " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & My_Formati(DevMonedaValorcambioInternaDBL(Monex2.ToString), DecTot, 1), 17))
            End If

            ' The separator follows the rate block only when at least one rate line was printed.
            If DevMonedaValorcambioInternaDBL(Monex1.ToString) > 0 Or DevMonedaValorcambioInternaDBL(Monex2.ToString) > 0 Then
                RIGTextoNF(StrDup(isizes, "-"))
            End If

            ' Each field is a string compared with 0, so it is converted to a number first. A
            ' non-numeric field throws, and the Catch closes the document and returns False.
            If itemsC(4) > 0 Then
                RIGTextoNF(Left("Fondo de Caja en " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(4), 17))
            End If

            If itemsC(5) > 0 Then
                RIGTextoNF(Left("Fondo de Caja en " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(5), 17))
            End If

            If itemsC(6) > 0 Then
                RIGTextoNF(Left("Fondo de Caja en " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(6), 17))
            End If

            RIGTextoNF(StrDup(isizes, "-"))

            If itemsC(7) > 0 Then
                RIGTextoNF(Left("Saldo Efectivo en " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(7), 17))
            End If

            If itemsC(8) > 0 Then
                RIGTextoNF(Left("Saldo Efectivo en " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(8), 17))
            End If

            If itemsC(9) > 0 Then
                RIGTextoNF(Left("Saldo Efectivo en " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(9), 17))
            End If

            RIGTextoNF(StrDup(isizes, "-"))
            RIGTextoNF("- TOTAL DE TRANSACIONES -")
            RIGTextoNF(StrDup(isizes, "-"))

            ' Income and outflow in the base currency are always printed, even when zero. Only the
            ' Monex1 and Monex2 lines are conditional.
            RIGTextoNF(Left("Total Ingresos " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(13), 17))

            If itemsC(14) > 0 Then
                RIGTextoNF(Left("Total Ingresos " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(14), 17))
            End If

            If itemsC(15) > 0 Then
                RIGTextoNF(Left("Total Ingresos " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(15), 17))
            End If

            RIGTextoNF(Left("Total Salidas " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(16), 17))

            If itemsC(17) > 0 Then
                RIGTextoNF(Left("Total Salidas " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(17), 17))
            End If

            If itemsC(18) > 0 Then
                RIGTextoNF(Left("Total Salidas " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(18), 17))
            End If

            RIGTextoNF(StrDup(isizes, "-"))
            RIGTextoNF("- CUADRE DE CAJA -")
            RIGTextoNF(StrDup(isizes, "-"))

            If itemsC(19) > 0 Then
                RIGTextoNF(Left("Efectivo " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(19), 17))
            End If

            If itemsC(20) > 0 Then
                RIGTextoNF(Left("Efectivo " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(20), 17))
            End If

            If itemsC(21) > 0 Then
                RIGTextoNF(Left("Efectivo " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(21), 17))
            End If

            If itemsC(22) > 0 Then
                RIGTextoNF(Left("Tarjetas Débito " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(22), 17))
            End If

            If itemsC(23) > 0 Then
                RIGTextoNF(Left("Tarjetas Débito " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(23), 17))
            End If

            If itemsC(24) > 0 Then
                RIGTextoNF(Left("Tarjetas Débito " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(24), 17))
            End If

            If itemsC(25) > 0 Then
                RIGTextoNF(Left("Tarjetas Crédito " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(25), 17))
            End If

            If itemsC(26) > 0 Then
                RIGTextoNF(Left("Tarjetas Crédito " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(26), 17))
            End If

            If itemsC(27) > 0 Then
                RIGTextoNF(Left("Tarjetas Crédito " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(27), 17))
            End If

            If itemsC(28) > 0 Then
                RIGTextoNF(Left("Transferencias " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(28), 17))
            End If

            If itemsC(29) > 0 Then
                RIGTextoNF(Left("Transferencias " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(29), 17))
            End If

            If itemsC(30) > 0 Then
                RIGTextoNF(Left("Transferencias " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(30), 17))
            End If

            ' Mobile payments use fields 37-39 but are printed after the transfer lines, so print
            ' order does not follow field order.
            If itemsC(37) > 0 Then
                RIGTextoNF(Left("Pago Movil " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(37), 17))
            End If

            If itemsC(38) > 0 Then
                RIGTextoNF(Left("Pago Movil " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(38), 17))
            End If

            If itemsC(39) > 0 Then
                RIGTextoNF(Left("Pago Movil " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(39), 17))
            End If

            ' Receivables, credit notes, cheques and withholdings are printed only in the base
            ' currency.
            If itemsC(31) > 0 Then
                RIGTextoNF(Left("Por Cobrar " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(31), 17))
            End If

            If itemsC(32) > 0 Then
                RIGTextoNF(Left("Notas de Crédito " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(32), 17))
            End If

            If itemsC(33) > 0 Then
                RIGTextoNF(Left("Cheques " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(33), 17))
            End If

            If itemsC(34) > 0 Then
                RIGTextoNF(Left("Retenciones " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(34), 17))
            End If

            RIGTextoNF(StrDup(isizes, "-"))

            ' The base-currency settlement total comes from field 36, while the Monex1 and Monex2
            ' totals come from fields 10 and 11.
            RIGTextoNF(Left("Total cuadre " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(36), 17))

            If itemsC(10) > 0 Then
                RIGTextoNF(Left("Total cuadre " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(10), 17))
            End If

            If itemsC(11) > 0 Then
                RIGTextoNF(Left("Total cuadre " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(11), 17))
            End If

            ' The grand total in the base currency is printed without a zero check.
            RIGTextoNF(Left("Totalizado todo en " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & itemsC(12), 17))

            ' A failed close is reported as False even though all lines were sent.
            RESP = RIGCerrarDNF()
            If RESP = False Then Return False

            Return True

        Catch ex As Exception
            ' The document is closed here so that an exception does not leave it open. The close
            ' result is ignored because False is returned anyway.
            RIGCerrarDNF()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Prints a payment receipt from a tab-separated record: 0 concept, 1 ID, 2 payer name, 3
    ''' identity number, 4 document number, 5 initial debt, 6 its date, 7 debt before payment, 8
    ''' amount paid, 9 payment method.
    ''' </summary>
    Friend Function RIG_ReciboPos(ByVal detmon As String, ByVal isizes As Int16) As Boolean

        If isizes > 70 Then
        Else
        End If

        Dim RESP As Boolean = RIGAbrirDNF()
        If RESP = False Then Return False

        Try

            Dim itemsC(12) As String
            ' In Visual Basic an empty string also equals Nothing, so "" returns False here as
            ' well. The document opened above is closed before this path returns.
            If detmon = Nothing Then
                RIGCerrarDNF()
                Return False
            Else
                ' Split replaces the 13-element array with as many elements as the record has
                ' fields. Fewer than ten fields raise an index error, which the Catch handles.
                itemsC = Split(detmon, vbTab)

                RIGTextoNF("RECIBO")
                RIGTextoNF(StrDup(isizes, "-"))
                RIGTextoNF("   Hemos recibido de:")
                RIGTextoNF(Left(itemsC(2).ToUpper, isizes))
                ' The identity line is prefixed with IDpais and cut to the line width like the
                ' other text lines.
                RIGTextoNF(Left(IDpais.ToString & ": " & itemsC(3).ToUpper & "  ID " & itemsC(1), isizes))


                RIGTextoNF(Left("Por concepto de: " & itemsC(0).ToUpper, isizes))
                RIGTextoNF(Left("Documento #: " & itemsC(4).ToUpper & " Por " & Mone.ToString & itemsC(8), isizes))

                RIGTextoNF(Left("Deuda Inicial " & Mone.ToString & itemsC(5).ToUpper & ", Del: " & itemsC(6), isizes))

                ' The current-debt line is printed only when field 7 is numeric. A non-numeric
                ' amount paid counts as 0. For example, "150" and "40" print 110, formatted with
                ' DecTot decimals.
                If IsNumeric(itemsC(7)) Then
                    Dim dd1 As Double = CDbl(itemsC(7))
                    Dim dd2 As Double

                    If IsNumeric(itemsC(8)) Then
                        dd2 = CDbl(itemsC(8))

                    Else
                        dd2 = 0
                    End If

                    RIGTextoNF(Left("Deuda Actual " & Mone.ToString & My_Formati(dd1 - dd2, DecTot, 0), isizes))
                End If


                ' The blank-looking lines leave space on paper before the signature and stamp
                ' labels.
                RIGTextoNF("                       ")
                RIGTextoNF(Left("Forma de Pago: " & itemsC(9).ToUpper, isizes))
                RIGTextoNF("     ")

                RIGTextoNF("Firma")
                RIGTextoNF("Sello")

            End If


            RESP = RIGCerrarDNF()
            If RESP = False Then Return False

            Return True

        Catch ex As Exception
            RIGCerrarDNF()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Prints arbitrary text followed by a fixed identification footer, inside its own document
    ''' opened and closed around it.
    ''' </summary>
    Friend Function RIGPrintText(ByVal TextTest As String) As Boolean

        Dim RESP As Boolean = RIGAbrirDNF()
        If RESP = False Then Return False

        Try

            RIGTextoNF(TextTest)
            If RESP = False Then Return False

            RIGTextoNF("Sistemas DordaBex - Selvitix ".ToString & " " & "1.1.35".ToString)

            RESP = RIGCerrarDNF()
            If RESP = False Then Return False

            Return True

        Catch ex As Exception

            Return False
        End Try

    End Function

    Friend Function RIG_CambiatasasIval(t1 As Double, t2 As Double, t3 As Double) As Boolean
        Dim tasa1, tasa2, tasa3 As String

        RIGiniciaPuerto()

        Try
            tasa1 = Replace(CStr(t1), ",", "")
            tasa2 = Replace(CStr(t2), ",", "")
            tasa3 = Replace(CStr(t3), ",", "")

            Return False
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", vbInformation, "Respuesta de Impresora")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends a date and time change through CambioFechaHora after initialising the port. Only an
    ''' exact "OK" reply returns True.
    ''' </summary>
    Friend Function RIG_CambiarFecha(cfecha As String, chora As String) As Boolean

        RIGiniciaPuerto()

        Try

            cfecha = Replace(cfecha, "/", "")
            ' After the slashes are removed, the first four and last two characters are kept, so
            ' an eight-digit value such as 12345678 becomes 123478.
            cfecha = Left(cfecha, 4) & Right(cfecha, 2)
            chora = Replace(chora, ":", "")
            ' Only the first four digits of the time are kept, so 12:34:56 becomes 1234 and the
            ' seconds are dropped.
            chora = Left(chora, 4)

            Dim rr1 As String = CambioFechaHora(cfecha, chora)
            ' The caller is held for 700 ms after the command, before the reply is tested.
            Threading.Thread.Sleep(700)
            If rr1 = "OK" Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            MsgBox("Ha ocurrido un error", vbInformation, "Respuesta de Impresora")
            Return False
        End Try
    End Function

    Private Function RIG_DescuentoPorcen(nprod As String, ncanti As String, nprecio As String) As Boolean


        Dim rr1 As String = ""
        Try
            ' CDbl throws on a non-numeric quantity, which the Catch turns into False.
            rr1 = DescuentoX(nprod, CDbl(ncanti))
            ' When the reply is not "OK", execution reaches the end of the function, which returns
            ' the Boolean default, False.
            If rr1 = "OK" Then
                Return True
            End If
            Dim rp(3) As String
        Catch ex As Exception

            Return False
        End Try

    End Function
    Private Function RIG_ItemProd(nprod As String, ncanti As String, nprecio As String, niva As String) As Boolean

        Dim rr1 As String = ""

        Try
            ' Quantity and price are sent as bare digits, whichever decimal separator they carry.
            ncanti = Replace(Replace(ncanti, ",", ""), ".", "")
            ' Both separators are removed, so "12.50" is sent as 1250 and "1,000.00" as 100000.
            ' The number of decimals in the value therefore decides the magnitude the printer
            ' receives.
            nprecio = Replace(Replace(nprecio, ",", ""), ".", "")
            rr1 = ItemFiscaL(nprod, ncanti, nprecio, niva)
            Dim rp() As String
            rp = Split(rr1, "|")
            ' Only the first pipe-separated field of the reply is checked. An empty reply splits
            ' into one empty field, so the test fails without an index error.
            If rp(0) = "OK" Then
                Return True
            End If
            Return False

        Catch ex As Exception

            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sends the partial close of the fiscal document. Unlike the total close, this method shows a
    ''' message box when an exception occurs.
    ''' </summary>
    Private Function RIG_CierreParcial() As Boolean

        Dim rr1 As String = ""

        Try
            rr1 = CerrarDocFiscalParcialmente()
            Dim rp() As String
            rp = Split(rr1, "|")
            If rp(0) = "OK" Then
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            MsgBox("Ha ocurrido un error", vbInformation, "Respuesta de Impresora")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends the total close of the fiscal document. Success means the first pipe-separated field
    ''' of the reply is "OK", and exceptions return False silently.
    ''' </summary>
    Friend Function RIG_CierreTotal() As Boolean

        Dim rr1 As String = ""

        Try
            rr1 = CerrarDocFiscal()
            Dim rp() As String
            rp = Split(rr1, "|")
            If rp(0) = "OK" Then
                Return True
            Else

                Return False
            End If
        Catch ex As Exception

            Return False
        End Try
    End Function

    Friend Function RIGReport_AuditoriaPNumero(ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdoRDEN As String) As Boolean

        Dim rCMDOS As Boolean = False
        RIGiniciaPuerto()

        Try
            ' Val keeps the leading number and Format pads it to four digits, so "12" becomes
            ' "0012" and text with no leading digits becomes "0000".
            zeta1 = Format(Val(zeta1), "0000")
            zeta2 = Format(Val(zeta2), "0000")

            ' The padded range and cmdoRDEN are passed unchanged to the audit-memory report
            ' command. A short pause follows before the reply is split and checked.
            Dim rr1 As String = RepMemoriaAuditoriaxNumero(zeta1, zeta2, cmdoRDEN)
            Threading.Thread.Sleep(50)
            Dim rp() As String
            rp = Split(rr1, "|")

            If rp(0) = "OK" Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception

            MsgBox("Ha ocurrido un error", vbInformation, "Respuesta de Impresora")
            Return False

        End Try

    End Function


End Class
