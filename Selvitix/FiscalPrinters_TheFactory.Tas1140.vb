' Prints a sale on a fiscal printer by sending text commands one at a time through SendCmdToLast.
' Tas1140_Legal prints item lines prefixed "GF+", and Tas1140_LegNotaCr prints item lines prefixed
' "GC+" with extra reference fields. Both run in the same order: open and check the port, send the
' numbered header lines, send one command per grid row, send "3", apply the global discount and
' surcharge, print the trailing messages, and close with payments or "109", plus an optional
' "199". The PFNerror flag is shared state: a checked failure calls BIO_CancelTR and returns
' False, and a run that ends with PFNerror False closes the port with BIO_Closeport.
Partial Public Class FiscalPrinters_TheFactory

#Region "BIOMATICO"

#Region "BIOMATICO VENEZUELA"


    ''' <summary>
    ''' Obji must be a DataGridView with one row per item. Column 0 is the price, 1 the code, 2 the
    ''' label, 3 the quantity and 5 the tax name. Columns 7, 10, 16, 18 and 19 feed optional extra
    ''' lines. Returns True only when PFNerror is still False after the final step. Header sends and
    ''' item sends are checked, while most note lines are sent without checking the result.
    ''' </summary>
    Friend Function Tas1140_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, Optional ByVal nota1 As String = "", Optional ByVal nota2 As String = "", Optional ByVal CuponDesc As String = "", Optional ByVal NmontoIGTF As Double = 0) As Boolean
        Dim datos As DataGridView = Obji
        Dim Para As Double
        Dim Tota, cantidad As Double
        Dim TipoTaza As Char
        Dim SendCmd As Boolean
        Dim Lar2 As Integer = 127
        Dim Uniddad As String = "F+"
        BIO_Iniciopts()
        ' If the first status read returns True, the error flag is set, the code waits 100 ms and
        ' reinitialises the ports through BIO_IniciarPuertosInForze. The error is cleared only
        ' when a second read returns False.
        If BIO_GetReadStatus() Then
            PFNerror = True
            Threading.Thread.Sleep(100)
            BIO_IniciarPuertosInForze()
            If Not BIO_GetReadStatus() Then
                PFNerror = False
            Else
                PFNerror = True
            End If
        Else
            PFNerror = False
        End If
        ' A port failure here cancels before anything is printed, so no header or item line has
        ' been sent yet.
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If
        BIO_Checkflagf21()
        System.Threading.Thread.Sleep(20)
        Dim aswLefc As String
        Dim code As Short
        Dim code2 As Short
        Dim Cuiday As String
        Try
            Dim Lar As Integer = 40
            ' VB compares a String with Nothing as if it were "", so an empty name or ID also
            ' skips the whole customer block. The order, vendor and condition lines below are
            ' still printed.
            If clinti <> Nothing And cii <> Nothing Then
                SendCmd = SendCmdToLast("iR*" & Left(cii, 40), 50)
                If Not SendCmd Then
                    BIO_CancelTR()
                    Return False
                End If
                SendCmd = SendCmdToLast("iS*" & Left(clinti, Lar), 50)
                If Not SendCmd Then
                    BIO_CancelTR()
                    Return False
                End If

                ' Names longer than 40 characters get a second, uppercased line with characters 41
                ' to 80. Its send result is not checked.
                If clinti.Length > Lar Then
                    SendCmd = SendCmdToLast("i00" & Mid(UCase(clinti), Lar + 1, Lar), 50)
                End If

                ' The variable code numbers the free header lines. Format(code, "00") gives two
                ' digits, so the third line goes out as "i03". An address longer than 40
                ' characters takes two numbered lines, with characters 41 to 80 on the second.
                If diri <> Nothing Then
                    code = code + 1
                    SendCmd = SendCmdToLast("i" & Format(code, "00") & Left(diri, Lar), 50)
                    If diri.Length > Lar Then
                        code = code + 1
                        SendCmd = SendCmdToLast("i" & Format(code, "00") & Mid(diri, Lar + 1, Lar), 50)
                    End If
                End If
                ' The phone and operator share one line. For example, tili "555" and operator
                ' "OP1" give "Tlf: 555 Operador: OP1", cut to 40 characters.
                Cuiday = ""
                If tili <> Nothing Then Cuiday = Cuiday & "Tlf: " & tili & " "
                If OperadorDiariodeTurno <> "" Then Cuiday = Cuiday & "Operador: " & OperadorDiariodeTurno
                If Cuiday <> "" Then
                    code = code + 1
                    SendCmd = SendCmdToLast("i" & Format(code, "00") & Left(Cuiday, Lar), 50)
                End If
            End If
            aswLefc = ""

            ' The order part is cut to 19 characters and followed by two spaces, which leaves 21
            ' characters for "Vend: " plus the seller, for 40 in total. PedNum 1234 gives "Pedido:
            ' 1234  Vend: ...". A vendedor of two characters or fewer is left out. Because this
            ' line sits outside the customer block, it becomes "i01" when that block was skipped.
            aswLefc = Left("Pedido: " & PedNum, 19) & "  "
            If vendedor.Length > 2 Then aswLefc &= Left("Vend: " & vendedor, Lar - 19)
            code = code + 1
            SendCmd = SendCmdToLast("i" & Format(code, "00") & Left(aswLefc, Lar), 50)

            aswLefc = ""
            ' The packages part takes at most 15 characters plus a space, which leaves Lar - 16 =
            ' 24 characters for the transport, so the line fits 40. The line is sent only when at
            ' least one of the two was given.
            If CajasBul <> Nothing Then
                aswLefc = Left("Bultos: " & CajasBul, 15) & " "
            End If
            If Transporte <> "" Then aswLefc &= Left("Transp: " & Transporte, Lar - 16)
            If aswLefc.Length > 1 Then
                code = code + 1
                SendCmd = SendCmdToLast("i" & Format(code, "00") & Left(aswLefc, Lar), 50)
            End If
            ' While fewer than nine numbered lines are in use, the next number carries the payment
            ' condition. A credit sale (Cond_pago True) adds FechaVence after "Vence: ". Otherwise
            ' the line reads "VENTA DE CONTADO".
            If code < 9 Then
                code = code + 1
                SendCmd = SendCmdToLast("i" & Format(code, "00") & Left(aswLefc, Lar), 50)
                If Cond_pago = True Then
                    SendCmd = SendCmdToLast("i" & Format(code, "00") & Left("VENTA A CREDITO, Vence: " & FechaVence, Lar), 50)
                Else
                    SendCmd = SendCmdToLast("i" & Format(code, "00") & Left("VENTA DE CONTADO", Lar), 50)
                End If
            End If

            System.Threading.Thread.Sleep(1)
            ' A last check of PFNerror before the first item, so an error flag raised since the
            ' start cancels the receipt before any sale line is printed.
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If

            For r As Integer = 0 To datos.Rows.Count - 1 Step 1
                Para = 0
                ' The tax name in column 5 picks the rate digit: DevTaxNameSTR entries 0, 1, 2, 3
                ' and 5 map to "0", "1", "2", "3" and "4". Any other name falls back to "0".
                If datos.Item(5, r).Value = DevTaxNameSTR(0) Then
                    TipoTaza = "0"
                ElseIf datos.Item(5, r).Value = DevTaxNameSTR(1) Then
                    TipoTaza = "1"
                ElseIf datos.Item(5, r).Value = DevTaxNameSTR(2) Then
                    TipoTaza = "2"
                ElseIf datos.Item(5, r).Value = DevTaxNameSTR(3) Then
                    TipoTaza = "3"
                ElseIf datos.Item(5, r).Value = DevTaxNameSTR(5) Then
                    TipoTaza = "4"
                Else
                    TipoTaza = "0"
                End If

                ' A non-numeric value in column 16 leaves Para at 0, so no per-item discount line
                ' follows.
                If IsNumeric(datos.Item(16, r).Value) = True Then
                    Para = datos.Item(16, r).Value
                End If

                cantidad = datos.Item(3, r).Value
                Tota = (cantidad * CDbl(datos.Item(0, r).Value))

                Dim prLabel1 As String = datos.Item(2, r).Value
                ' When Fis1 is set, the item code goes in front of the label between bars. Code
                ' "A12" and label "Widget" give "|A12|Widget".
                If Fis1 = True Then prLabel1 = "|" & (datos.Item(1, r).Value.ToString) & "|" & datos.Item(2, r).Value


                Dim CMD As String = ""
                ' A row with a price of zero or less prints only its label as a "@" text line, not
                ' a sale line. The per-item discount below also requires a positive price.
                If CDbl(datos.Item(0, r).Value) <= 0 Then
                    CMD = "@" & Left(ReemP(prLabel1), Lar2)
                Else
                    ' Quantity goes with two decimals and price with three, always with a dot as
                    ' decimal separator. Rate "1", quantity 2 and price 15.5 give
                    ' "GF+12.00||15.500||" followed by the label.
                    Dim aswOrd As String = cantidad.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    Dim aswOrd2 As String = CDbl(datos.Item(0, r).Value).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)
                    CMD = "G" & (Uniddad) & TipoTaza + aswOrd + "||" & aswOrd2 & "||" & Left(ReemP(prLabel1), Lar2)
                End If
                ' Retry loop for the item command. After a send, the inner loop sleeps 40 ms once
                ' if the send succeeded, or 40 times (1.6 s) if it failed, since SendCmd does not
                ' change inside it. A first failure only reads the status and tries again. A
                ' failure on the second send cancels the receipt and returns False, so at most two
                ' sends happen in practice.
                Dim vcount As Integer = 0
                Dim iCloop As Byte = 0
                Do
                    If CMD <> "" Then
                        iCloop += 1
                        SendCmd = SendCmdToLast(CMD, 50)

                        vcount = 0
                        Do
                            Threading.Thread.Sleep(40)
                            vcount += 1
                        Loop Until SendCmd = True Or vcount = 40

                        If vcount >= 40 And SendCmd = False Then
                            BIO_GetReadStatus()
                            If iCloop <> 1 Then

                                BIO_CancelTR()
                                Return False
                            End If
                        End If
                    End If
                Loop Until SendCmd = True OrElse iCloop = 3
                ' The per-item discount goes out right after its item as "GP-*" with two decimals,
                ' so Para 10 gives "GP-*10.00". A failure here cancels the receipt.
                If Para > 0 And CDbl(datos.Item(0, r).Value) > 0 Then
                    Dim aswOrd3 As String = Para.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    SendCmd = SendCmdToLast("GP-*" & aswOrd3, 50)
                    System.Threading.Thread.Sleep(10)
                    If Not SendCmd Then
                        BIO_CancelTR()
                        Return (False)
                    End If
                End If
                ' When Fis3 is set, a label longer than 127 characters continues on a "@" line
                ' with characters 128 to 254.
                If Fis3 = True And prLabel1.Length > Lar2 Then
                    SendCmd = SendCmdToLast("@" & Mid(prLabel1, Lar2 + 1, Lar2), 50)
                End If
                ' The lot line needs both columns 18 and 19 to be non-empty. For example "A7" and
                ' "B2" print "Lote # A7-B2".
                If Fis7 = True And CStr(datos.Item(18, r).Value) <> "" And CStr(datos.Item(19, r).Value) <> "" Then
                    Dim str As String = "Lote # " & datos.Item(18, r).Value & "-" & datos.Item(19, r).Value
                    SendCmd = SendCmdToLast("@" & Left(str, Lar2), 50)
                End If
                If Fis2 = True And datos.Item(7, r).Value <> Nothing Then
                    ' "@ Garantia: " takes up 12 of the characters, so the value is cut to Lar2 -
                    ' 11 = 116.
                    SendCmd = SendCmdToLast("@ Garantia: " & Left(datos.Item(7, r).Value, Lar2 - 11), 50)
                End If
                ' The serials in column 10 are split on "#", and the loop stops one element before
                ' the last. "S1#S2#" splits into {"S1", "S2", ""} and prints S1 and S2. A last
                ' serial that has no trailing "#" would not be printed. Nothing is printed while
                ' PREPARAsERIAL is True.
                If Trim(datos.Item(10, r).Value) <> "" And PREPARAsERIAL = False Then
                    Dim dim1Array = Split(datos.Item(10, r).Value, "#")
                    For i As Integer = LBound(dim1Array) To UBound(dim1Array) - 1 Step 1
                        SendCmd = SendCmdToLast("@" & Left("S/N: " & dim1Array(i), Lar2), 50)
                        System.Threading.Thread.Sleep(20)
                    Next
                End If
                ' A per-item barcode is built only when SIcodigobarra and Fis6 are set and
                ' CodPartfis is positive. It is made from the row's code, price, order number and
                ' row index, and an empty result is not sent.
                If SIcodigobarra = True Then
                    If Fis6 = True And CodPartfis > 0 Then
                        Dim CodigoBarra As String = BIO_CodigoBarra(PrepareCodeClic(datos.Item(1, r).Value, datos.Item(0, r).Value, PedNum, r), "Y")
                        If CodigoBarra <> "" Then
                            SendCmd = SendCmdToLast(CodigoBarra, 50)
                        End If
                    End If
                End If
            Next
            If CuponDesc <> "" Then
                ' CuponDesc must hold at least three "|"-separated fields, and fields 1 and 2 are
                ' printed. "x|10%|PROMO" gives "*** DCTO 10% - PROMO ***".
                Dim partes As String() = Split(CuponDesc, "|")
                SendCmd = SendCmdToLast("@" & Left("*** DCTO " & partes(1) & " - " & partes(2) & " ***", Lar2), 50)
            End If
            ' "3" follows the last item and comes before the global discount, surcharge and
            ' payments. Its failure cancels the receipt.
            SendCmd = SendCmdToLast("3", 50)
            System.Threading.Thread.Sleep(10)
            If SendCmd = False Then
                BIO_CancelTR()
                Return (False)
            End If
            If Fis5 = True Then
                If SIcodigobarra = True Then
                    ' The order barcode uses the flag "y", while the per-item barcode uses "Y".
                    Dim CodigoBarra As String = BIO_CodigoBarra(PedNum, "y")
                    If CodigoBarra <> "" Then
                        SendCmd = SendCmdToLast(CodigoBarra, 50)
                    End If
                End If
            End If
            ' The global discount and surcharge use the same two-decimal form as the item
            ' discount, with "-" and "+" respectively. Each is sent only when positive, and each
            ' failure cancels the receipt.
            If prdes > 0 Then
                Dim Fnum1 As String = prdes.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                SendCmd = SendCmdToLast("GP-*" & Fnum1, 50)
                Threading.Thread.Sleep(10)
                If SendCmd = False Then
                    BIO_CancelTR()
                    Return (False)
                End If
            End If
            If prRec > 0 Then
                Dim Fnum1 As String = prRec.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                SendCmd = SendCmdToLast("GP+*" & Fnum1, 50)
                Threading.Thread.Sleep(10)
                If SendCmd = False Then
                    BIO_CancelTR()
                    Return (False)
                End If
            End If
            ' Trailing messages are numbered with code2, which starts again at 1 and does not
            ' depend on the header counter. A message must be longer than two characters to print.
            ' FisMsgDynamic takes a second line for characters 41 to 80.
            If mensajeNuevo.Length > 2 Then
                code2 = code2 + 1
                SendCmd = SendCmdToLast("i" & Format(code2, "00") & Left(mensajeNuevo, Lar), 50)
            End If
            If FisMsgDynamic.Length > 2 Then
                code2 = code2 + 1
                SendCmd = SendCmdToLast("i" & Format(code2, "00") & Left(FisMsgDynamic.ToString, Lar), 50)
                If FisMsgDynamic.Length > Lar Then
                    code2 = code2 + 1
                    SendCmd = SendCmdToLast("i" & Format(code2, "00") & Mid(FisMsgDynamic.ToString, Lar + 1, Lar), 50)
                End If
            End If

            If Fis8 = True Then
                code2 = code2 + 1
                ' The exchange-rate note from ColetillaTasaCambioFiscal is split at character 30.
                ' The first line takes characters 1 to 30, and the second takes everything from 31
                ' on without a length cut.
                Dim Coletilla As String = ColetillaTasaCambioFiscal(MontoApagar, 0)
                SendCmd = SendCmdToLast("i" & Format(code2, "00") & Left(Coletilla, 30), 50)
                code2 = code2 + 1
                SendCmd = SendCmdToLast("i" & Format(code2, "00") & Mid(Coletilla, 31), 50)
            End If
            ' A credit sale with no IGTF amount closes with "109". With an IGTF amount, or on a
            ' cash sale, payments are recorded through BIO_MediosdePagos. A failure cancels the
            ' receipt.
            If (Cond_pago) Then
                If NmontoIGTF > 0 Then
                    SendCmd = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    Threading.Thread.Sleep(50)
                Else
                    SendCmd = SendCmdToLast("109", 50)
                    Threading.Thread.Sleep(50)
                End If
            Else
                SendCmd = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                Threading.Thread.Sleep(50)
            End If
            If Not SendCmd Then
                BIO_CancelTR()
                Return False
            End If
            If VlFlag50 = 1 Then SendCmd = SendCmdToLast("199", 50)
            If Not SendCmd Then PFNerror = True
            ' Success is decided by PFNerror, not by the last SendCmd, since most header and note
            ' sends are not checked; a failed 199 sets it. The port is closed only on success. On
            ' failure the receipt is cancelled only if the status read reports True.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return False
            End If
        Catch ex As Exception

            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Follows the same flow as Tas1140_Legal with these differences: the item prefix is "GC+", the
    ''' customer lines are always sent, and the reference fields "iF*", "iI*" and "iD*" are added.
    ''' It has no order, vendor, transport or condition lines, no per-item barcode, no coupon line,
    ''' and no dynamic or exchange-rate notes. Most pauses are 50 ms.
    ''' </summary>
    Friend Function Tas1140_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        Dim datos As DataGridView = Obji
        Dim Para As Double
        Dim Tota, cantidad As Double
        Dim TipoTaza As Char
        Dim SendCmd As Boolean
        Dim Lar2 As Integer = 127
        Dim Uniddad As String = "C+"
        BIO_Iniciopts()
        ' The startup matches Tas1140_Legal, except that BIO_Checkflagf21 runs before the PFNerror
        ' check, so it is called even when the port check failed.
        If BIO_GetReadStatus() Then
            PFNerror = True
            Threading.Thread.Sleep(100)
            BIO_IniciarPuertosInForze()
            If Not BIO_GetReadStatus() Then
                PFNerror = False
            Else
                PFNerror = True
            End If
        Else
            PFNerror = False
        End If
        BIO_Checkflagf21()
        System.Threading.Thread.Sleep(10)
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If
        Dim code2 As Short
        Dim code As Short
        Try
            Dim Lar As Integer = 40
            ' Because VB treats Nothing as "" here, a missing name or ID is also replaced by "No
            ' Aplica". The name goes first here, and the ID is cut to 30 characters instead of 40.
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"
            SendCmd = SendCmdToLast("iS*" & Left(clinti, Lar), 50)
            If Not SendCmd Then
                BIO_CancelTR()
                Return False
            End If
            SendCmd = SendCmdToLast("iR*" & Left(cii, 30), 50)
            If Not SendCmd Then
                BIO_CancelTR()
                Return False
            End If
            If serialprt1 = "" Then serialprt1 = "No Aplica"
            ' A failure in the three reference sends does not return at once. It sets PFNerror,
            ' and the check before the items then cancels the receipt. nota1 is cut to 15
            ' characters and serialprt1 to 32.
            SendCmd = SendCmdToLast("iF*" & Left(nota1, 15), 50)
            If Not SendCmd Then
                PFNerror = True
            End If
            SendCmd = SendCmdToLast("iI*" & Left(serialprt1, 32), 50)
            If Not SendCmd Then
                PFNerror = True
            End If
            ' A nota2 longer than eight characters is cut to its first six and last two, so
            ' "ABCDEFGHIJ" becomes "ABCDEFIJ". Shorter values go out unchanged.
            SendCmd = SendCmdToLast("iD*" & If(Len(nota2) > 8, Left(nota2, 6) & Right(nota2, 2), nota2), 50)
            If Not SendCmd Then
                PFNerror = True
            End If
            ' The numbered header lines start at "i01" here, since code starts at 0 and no order
            ' line comes first.
            If diri <> Nothing Then
                code = code + 1
                SendCmd = SendCmdToLast("i" & Format(code, "00") & Left(diri, Lar), 50)
                If diri.Length > Lar Then
                    code = code + 1
                    SendCmd = SendCmdToLast("i" & Format(code, "00") & Mid(diri, Lar + 1, Lar), 50)
                End If
            End If
            Dim Cuiday As String = ""
            If tili <> Nothing Then Cuiday = Cuiday & "Tlf: " & tili & " "
            If OperadorDiariodeTurno <> "" Then Cuiday = Cuiday & "Operador: " & OperadorDiariodeTurno
            If Cuiday <> "" Then
                code = code + 1
                SendCmd = SendCmdToLast("i" & Format(code, "00") & Left(Cuiday, Lar), 50)
            End If
            System.Threading.Thread.Sleep(10)
            ' This check turns any failed reference line from above into a cancellation before the
            ' first item is printed.
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If
            ' The per-row processing matches Tas1140_Legal: the same tax mapping, label prefix,
            ' two-send retry, per-item discount and extra lines, but without the per-item barcode.
            For r As Integer = 0 To datos.Rows.Count - 1 Step 1
                Para = 0
                If datos.Item(5, r).Value = DevTaxNameSTR(0) Then
                    TipoTaza = "0"
                ElseIf datos.Item(5, r).Value = DevTaxNameSTR(1) Then
                    TipoTaza = "1"
                ElseIf datos.Item(5, r).Value = DevTaxNameSTR(2) Then
                    TipoTaza = "2"
                ElseIf datos.Item(5, r).Value = DevTaxNameSTR(3) Then
                    TipoTaza = "3"
                ElseIf datos.Item(5, r).Value = DevTaxNameSTR(5) Then
                    TipoTaza = "4"
                Else
                    TipoTaza = "0"
                End If

                If IsNumeric(datos.Item(16, r).Value) = True Then
                    Para = datos.Item(16, r).Value
                End If

                cantidad = datos.Item(3, r).Value
                Tota = (cantidad * CDbl(datos.Item(0, r).Value))

                Dim prLabel1 As String = datos.Item(2, r).Value
                If Fis1 = True Then prLabel1 = "|" & (datos.Item(1, r).Value.ToString) & "|" & datos.Item(2, r).Value


                Dim CMD As String = ""
                If CDbl(datos.Item(0, r).Value) <= 0 Then
                    CMD = "@" & Left(ReemP(prLabel1), Lar2)
                Else
                    Dim aswOrd As String = cantidad.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    Dim aswOrd2 As String = CDbl(datos.Item(0, r).Value).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)
                    CMD = "G" & (Uniddad) & TipoTaza + aswOrd + "||" & aswOrd2 & "||" & Left(ReemP(prLabel1), Lar2)
                End If
                Dim vcount As Integer = 0
                Dim iCloop As Byte = 0
                Do
                    If CMD <> "" Then
                        iCloop += 1
                        SendCmd = SendCmdToLast(CMD, 50)

                        vcount = 0
                        Do
                            Threading.Thread.Sleep(40)
                            vcount += 1
                        Loop Until SendCmd = True Or vcount = 40

                        If vcount >= 40 And SendCmd = False Then
                            BIO_GetReadStatus()
                            If iCloop <> 1 Then

                                BIO_CancelTR()
                                Return False
                            End If
                        End If
                    End If
                Loop Until SendCmd = True OrElse iCloop = 3
                ' The per-item discount is sent only for rows with a positive price, and its
                ' failure cancels the receipt.
                If Para > 0 And CDbl(datos.Item(0, r).Value) > 0 Then
                    Dim aswOrd3 As String = Para.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    SendCmd = SendCmdToLast("GP-*" & aswOrd3, 50)
                    System.Threading.Thread.Sleep(50)
                    If Not SendCmd Then
                        BIO_CancelTR()
                        Return (False)
                    End If
                End If
                If Fis3 = True And prLabel1.Length > Lar2 Then
                    SendCmd = SendCmdToLast("@" & Mid(prLabel1, Lar2 + 1, Lar2), 50)
                End If
                If Fis7 = True And CStr(datos.Item(18, r).Value) <> "" And CStr(datos.Item(19, r).Value) <> "" Then
                    Dim str As String = "Lote # " & datos.Item(18, r).Value & "-" & datos.Item(19, r).Value
                    SendCmd = SendCmdToLast("@" & Left(str, Lar2), 50)
                End If
                If Fis2 = True And datos.Item(7, r).Value <> Nothing Then
                    SendCmd = SendCmdToLast("@ Garantia: " & Left(datos.Item(7, r).Value, Lar2 - 11), 50)
                End If
                If Trim(datos.Item(10, r).Value) <> "" And PREPARAsERIAL = False Then
                    Dim dim1Array = Split(datos.Item(10, r).Value, "#")
                    For i As Integer = LBound(dim1Array) To UBound(dim1Array) - 1 Step 1
                        SendCmd = SendCmdToLast("@" & Left("S/N: " & dim1Array(i), Lar2), 50)
                        System.Threading.Thread.Sleep(20)
                    Next
                End If

            Next
            ' "3" closes the item section before the global discount and surcharge. Its failure
            ' cancels the receipt.
            SendCmd = SendCmdToLast("3", 50)
            System.Threading.Thread.Sleep(50)
            If SendCmd = False Then
                BIO_CancelTR()
                Return (False)
            End If
            If Fis5 = True Then
                If SIcodigobarra = True Then
                    Dim CodigoBarra As String = BIO_CodigoBarra(PedNum, "y")
                    If CodigoBarra <> "" Then
                        SendCmd = SendCmdToLast(CodigoBarra, 50)
                    End If
                End If
            End If
            If prdes > 0 Then
                Dim Fnum1 As String = prdes.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                SendCmd = SendCmdToLast("GP-*" & Fnum1, 50)
                System.Threading.Thread.Sleep(50)
                If SendCmd = False Then
                    BIO_CancelTR()
                    Return (False)
                End If
            End If
            If prRec > 0 Then
                Dim Fnum1 As String = prRec.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                SendCmd = SendCmdToLast("GP+*" & Fnum1, 50)
                System.Threading.Thread.Sleep(50)
                If SendCmd = False Then
                    BIO_CancelTR()
                    Return (False)
                End If
            End If
            ' Only mensajeNuevo is printed as a trailing message. It is numbered "i01" by code2,
            ' which is separate from the header counter.
            If mensajeNuevo.Length > 2 Then
                code2 = code2 + 1
                SendCmd = SendCmdToLast("i" & Format(code2, "00") & Left(mensajeNuevo, Lar), 50)
            End If
            ' The payment rules match Tas1140_Legal: a credit sale with no IGTF amount sends
            ' "109", and every other case goes through BIO_MediosdePagos.
            If (Cond_pago) Then
                If NmontoIGTF > 0 Then
                    SendCmd = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    Threading.Thread.Sleep(50)
                Else
                    SendCmd = SendCmdToLast("109", 50)
                    Threading.Thread.Sleep(50)
                End If
            Else
                SendCmd = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                Threading.Thread.Sleep(50)
            End If
            If Not SendCmd Then
                BIO_CancelTR()
                Return False
            End If
            If VlFlag50 = 1 Then SendCmd = SendCmdToLast("199", 50)
            If Not SendCmd Then PFNerror = True
            ' Because PFNerror was already checked before the items, at this point it reflects a
            ' failed "199" or a flag raised during the later steps.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return (False)
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function


#End Region

#End Region
End Class
