' Prints a fiscal receipt from the rows of a DataGridView by sending text commands to the printer
' through SendCmdToLast, in a fixed order. The order is: prepare the printer and check its status,
' send the header lines, send each item with its extra lines, send the "3" command, then barcode,
' discount, surcharge, footer lines and payment. Both functions share the class field PFNerror and
' the flags Fis1 to Fis8 and SIcodigobarra. When a checked command fails, or an exception occurs,
' the pending transaction is cancelled with BIO_CancelTR and the function returns False. After a
' success the port is closed with BIO_Closeport.
Imports Selvitix.PrintDriverFiscal
Imports System.Runtime.InteropServices.Marshal

Imports Microsoft.VisualBasic
Imports System.Drawing.Printing.DefaultPrintController
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Math
Imports System.Security.Cryptography

Partial Public Class FiscalPrinters_TheFactory

#Region "Fiscales"

    ''' <summary>
    ''' Prints one receipt using the "d" item prefix, 37-character descriptions and 38-character
    ''' header text. Amounts are sent as digit strings with their separators removed. It returns
    ''' True only when PFNerror is still False at the end.
    ''' </summary>
    Friend Function Tas_LegNotaCr_OLD(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double,
       ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
       ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String,
       ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String,
       ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String,
       ByVal Mipago1 As Double, ByVal mensajeNuevo As String,
       ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean

        Dim grd As DataGridView = CType(Obji, DataGridView)
        Dim subtotw, totw As Double
        Dim codigo As Char
        Dim resp As Boolean
        ' Maximum description length for each item or "@" line; longer text is cut or, with Fis3,
        ' continued on one more "@" line.
        Dim lonxLinea As Integer = 37
        Dim idBill As String = "d" 'FacturaA Devolucion
        Dim contlineaDINAMICOl As Int16
        Dim valiva As Double

        ' The status read goes into the shared PFNerror before anything is sent; a True status
        ' cancels the pending transaction and aborts without printing.
        BIO_Iniciopts()
        PFNerror = BIO_GetReadStatus()
        BIO_Checkflagf21()
        Thread.Sleep(10)

        If PFNerror Then BIO_CancelTR() : Return False

        Try
            Dim MaxLengRazSoc As Integer = 38

            ' Empty name or ID values are replaced, so the "iR*" and "iS*" commands never carry an
            ' empty value.
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"

            resp = SendCmdToLast("iR*" & Left(cii, 30), 50)
            If Not resp Then BIO_CancelTR() : Return False

            ' The name field holds 25 characters (38 minus 13). For example, a 30-character name
            ' sends characters 1 to 25 here, and characters 26 to 30, uppercased, on the "i00"
            ' line below.
            resp = SendCmdToLast("iS*" & Left(clinti, MaxLengRazSoc - 13), 50)
            If Not resp Then BIO_CancelTR() : Return False

            If clinti.Length > MaxLengRazSoc - 13 Then
                resp = SendCmdToLast("i00" & Mid(UCase(clinti), MaxLengRazSoc - 13 + 1, MaxLengRazSoc), 50)
            End If

            If serialprt1 = "" Then serialprt1 = "N/A"

            ' A failure of these three commands only sets PFNerror, so all three are still
            ' attempted; the receipt is cancelled at the check after the address and phone lines.
            ' nota2 is sent as its first six plus last two characters, so "ABCDEFGH12" becomes
            ' "ABCDEF12".
            resp = SendCmdToLast("iF*" & Left(nota1, 15), 50)
            If Not resp Then PFNerror = True

            resp = SendCmdToLast("iD*" & Left(nota2, 6) & Right(nota2, 2), 50)
            If Not resp Then PFNerror = True

            resp = SendCmdToLast("iI*" & Left(serialprt1, 32), 50)
            If Not resp Then PFNerror = True


            ' y numbers the extra header lines: an address goes out as "i01", and the phone as
            ' "i01" or "i02" depending on whether an address was sent. The results of these sends
            ' are not checked.
            Dim y As Short

            If diri <> Nothing Then
                y += 1
                resp = SendCmdToLast("i" & Format(y, "00") & Left(diri, MaxLengRazSoc), 50)
            End If

            If tili <> Nothing Then
                y += 1
                resp = SendCmdToLast("i" & Format(y, "00") & Left("Tlf: " & tili, MaxLengRazSoc), 50)
            End If


            Thread.Sleep(50)
            If PFNerror Then BIO_CancelTR() : Return False

            ' Each grid row produces its item line plus optional tax, continuation, lot, warranty
            ' and serial lines, all sent in that order before the next row.
            For j As Integer = 0 To grd.Rows.Count - 1
                ' Column 5 holds the tax name. Entries 1, 2 and 3 of DevTaxNameSTR map to their
                ' own digit, while entries 0, 4, 5 and any unmatched name map to "0".
                If grd.Item(5, j).Value = DevTaxNameSTR(0) Then
                    codigo = "0"
                ElseIf grd.Item(5, j).Value = DevTaxNameSTR(1) Then
                    codigo = "1"
                ElseIf grd.Item(5, j).Value = DevTaxNameSTR(2) Then
                    codigo = "2"
                ElseIf grd.Item(5, j).Value = DevTaxNameSTR(3) Then
                    codigo = "3"
                ElseIf grd.Item(5, j).Value = DevTaxNameSTR(4) Then
                    codigo = "0"
                ElseIf grd.Item(5, j).Value = DevTaxNameSTR(5) Then
                    codigo = "0"
                Else
                    codigo = "0"
                End If

                ' A row whose column 16 is not numeric has no rate.
                If IsNumeric(grd.Item(16, j).Value) Then
                    valiva = grd.Item(16, j).Value
                Else
                    valiva = 0
                End If

                ' Column 3 is the price and column 0 the quantity. totw is used only for
                ' TotalWorkBs, and only when the item command finally fails.
                subtotw = grd.Item(3, j).Value
                totw = (subtotw * CDbl(grd.Item(0, j).Value))
                Dim despro As String = (grd.Item(2, j).Value)
                ' With Fis1 the column 1 value is put in front, as "code-description", and the
                ' 37-character limit below applies to the combined text.
                If Fis1 Then despro = grd.Item(1, j).Value.ToString & "-" & grd.Item(2, j).Value

                ' Rows with zero or negative quantity send no item command or tax line here, but
                ' their lot, warranty and serial lines are still sent.
                If CDbl(grd.Item(0, j).Value) <= 0 Then

                Else

                    ' Both numbers become bare digit strings: a quantity of 2 formats as
                    ' "00002.000" and is sent as "00002000", and the price goes through IdBsFormat
                    ' the same way. The command is "d", then the tax digit, the price digits, the
                    ' quantity digits and up to 37 characters of ReemP's output.
                    Dim cleanOur1 As String = Replace(Replace(Format(subtotw, IdBsFormat), ",", ""), ".", "")
                    Dim cleanOut2 As String = Replace(Replace(Format(CDbl(grd.Item(0, j).Value), "00000.000"), ",", ""), ".", "")
                    Dim comandito As String = idBill & codigo & cleanOur1 & cleanOut2 & Left(ReemP(despro), lonxLinea)

                    ' A failed command is sent again after each 20 ms pause, up to 30 times, before
                    ' the receipt is cancelled.
                    Dim cicloz As Integer = 0
                    resp = SendCmdToLast(comandito, 50)
                    Do
                        Thread.Sleep(20)
                        cicloz += 1
                        If Not resp Then resp = SendCmdToLast(comandito, 50)
                    Loop Until resp Or cicloz = 30
                    ' After the last failed attempt, the line total is stored in TotalWorkBs and
                    ' the status is read before the transaction is cancelled.
                    If cicloz >= 30 And Not resp Then
                        TotalWorkBs = totw
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                ' The column 16 value follows its item as a "p-" command, the same prefix used for
                ' the overall discount below. Rows that sent no item command skip it.
                If valiva > 0 And CDbl(grd.Item(0, j).Value) > 0 Then

                    Dim impi As String = Format(valiva, "00.00")
                    ' Both separators are removed, so 12.5 is sent as "1250" in any culture.
                    resp = SendCmdToLast("p-" & Replace(Replace(impi, ",", ""), ".", ""), 50)
                    Thread.Sleep(50)
                    If Not resp Then BIO_CancelTR() : Return False

                End If

                ' The continuation holds characters 38 to 74 of the description; text past
                ' character 74 is not printed.
                If Fis3 And despro.Length > lonxLinea Then resp = SendCmdToLast("@" & Mid(despro, lonxLinea + 1, lonxLinea), 50)

                ' The lot line needs both columns 18 and 19 filled and is cut to 37 characters.
                If Fis7 And CStr(grd.Item(18, j).Value) <> "" And CStr(grd.Item(19, j).Value) <> "" Then

                    Dim RastreoCadena As String = "Lote # " & grd.Item(18, j).Value & "-" & grd.Item(19, j).Value
                    resp = SendCmdToLast("@" & Left(RastreoCadena, lonxLinea), 50)

                End If

                ' The warranty text from column 7 is cut to 26 characters (37 minus 11), which
                ' accounts for the " Garantia: " prefix.
                If Fis2 And grd.Item(7, j).Value <> Nothing Then
                    resp = SendCmdToLast("@ Garantia: " & Left(grd.Item(7, j).Value, lonxLinea - 11), 50)
                End If

                ' Column 10 holds serials separated by "#". The loop stops before the last
                ' element, so "S1#S2#" prints S1 and S2, and text after the final "#" is never
                ' sent. PREPARAsERIAL suppresses all serial lines.
                If Trim(grd.Item(10, j).Value) <> "" And Not PREPARAsERIAL Then
                    Dim serialeset() As String = Split(grd.Item(10, j).Value, "#")
                    For js = LBound(serialeset) To UBound(serialeset) - 1
                        resp = SendCmdToLast("@" & Left("S/N: " & serialeset(js), lonxLinea), 50)
                        Thread.Sleep(20)
                    Next
                End If

            Next

            ' "3" comes after the last item and before the barcode, discount, surcharge and footer
            ' commands; if it fails, the receipt is cancelled.
            resp = SendCmdToLast("3", 50)
            Thread.Sleep(50)
            If Not resp Then BIO_CancelTR() : Return False

            If Fis5 Then
                If SIcodigobarra Then
                    ' The barcode data comes from the order number; an empty result sends nothing.
                    Dim sendbar As String = BIO_CodigoBarra(PedNum, "y")
                    If Not sendbar = "" Then resp = SendCmdToLast(sendbar, 50)
                End If
            End If

            ' Global discount and surcharge percentages use the same separator-free "00.00" digits
            ' as the item line, so 5 becomes "0500". Either failure cancels the receipt.
            If prdes > 0 Then
                Dim impd As String = Format(prdes, "00.00")
                resp = SendCmdToLast("p-" & Replace(Replace(impd, ",", ""), ".", ""), 50)
                Thread.Sleep(50)
                If Not resp Then BIO_CancelTR() : Return False
            End If

            If prRec > 0 Then
                Dim impr As String = Format(prRec, "00.00")
                resp = SendCmdToLast("p+" & Replace(Replace(impr, ",", ""), ".", ""), 50)
                Thread.Sleep(50)
                If Not resp Then BIO_CancelTR() : Return False
            End If


            ' The condition text is later embedded in the order line, which is cut to 38
            ' characters again, so a long due date can be trimmed there.
            Dim CondVal As String = "CONTADO"

            If Cond_pago = True Then
                CondVal = Left("CREDITO, Vence: " & FechaVence, MaxLengRazSoc)
            End If

            Dim ventadis As String = ""

            ventadis = "Pedido: " & PedNum & " " & CondVal & " "

            ' Footer lines use their own counter starting at zero. mensajeNuevo must not be
            ' Nothing, because reading its Length would throw into the Catch block.
            contlineaDINAMICOl += 1
            resp = SendCmdToLast("i" & Format(contlineaDINAMICOl, "00") & Left(ventadis, MaxLengRazSoc), 50)

            If mensajeNuevo.Length > 2 Then
                contlineaDINAMICOl += 1
                resp = SendCmdToLast("i" & Format(contlineaDINAMICOl, "00") & Left(mensajeNuevo.ToUpper, MaxLengRazSoc), 50)
            End If

            ' Credit sales close with the fixed "109" command. Cash sales pass the paid amounts to
            ' BIO_MediosdePagos with zero as its last argument.
            If Cond_pago = True Then
                resp = SendCmdToLast("109", 50)
                Thread.Sleep(50)
                If Not resp Then BIO_CancelTR() : Return False

            Else

                resp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                If Not resp Then BIO_CancelTR() : Return False

            End If

            ' On success the port is closed. Otherwise the status is read again, and the
            ' transaction is cancelled only when that read returns True.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return False
            End If

        Catch ec As Exception

            ' Any exception, such as a non-numeric quantity in CDbl, shows a message box, cancels
            ' the transaction and leaves PFNerror set for the caller.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Prints one receipt using the "F+" item prefix, invariant-culture decimal text and
    ''' descriptions of up to 120 characters. It adds operator, seller, package, coupon,
    ''' exchange-rate and IGTF handling. The optional arguments default to empty or zero, which
    ''' skips the coupon line and passes zero IGTF to payment.
    ''' </summary>
    Friend Function ACLPP9_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double,
        ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
        ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String,
        ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String,
        ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String,
        ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, Optional ByVal nota1 As String = "", Optional ByVal nota2 As String = "", Optional ByVal CuponDesc As String = "", Optional ByVal NmontoIGTF As Double = 0) As Boolean

        Dim grd As DataGridView = CType(Obji, DataGridView)
        Dim subtotw, totw As Double
        Dim codigo As Char
        Dim resp As Boolean
        Dim lonxLinea As Integer = 120 'Considerar para esta funcion el max de caracteres  por linea
        Dim idBill As String = "F+" 'FacturaA Devolucion
        Dim y As Short
        Dim contlineaDINAMICOl As Short

        BIO_Iniciopts()
        PFNerror = BIO_GetReadStatus()
        BIO_Checkflagf21()
        Thread.Sleep(20)


        If PFNerror Then BIO_CancelTR() : Return False

        Try
            Dim MaxLengRazSoc As Integer = 48
            Dim valiva As Double
            ' The customer block, with address, phone and operator, is printed only when both name
            ' and ID are given. Otherwise the order line is the first numbered header line.
            If Not clinti = "" And Not cii = "" Then

                resp = SendCmdToLast("iR*" & Left(cii, 30), 50)
                If Not resp Then BIO_CancelTR() : Return False

                resp = SendCmdToLast("iS*" & Left(clinti, 34), 50)
                If Not resp Then BIO_CancelTR() : Return False

                ' Name overflow goes uppercased on "i00": characters 35 onward, up to 48 of them.
                If clinti.Length > 34 Then
                    resp = SendCmdToLast("i00" & Mid(UCase(clinti), 35, MaxLengRazSoc), 50)
                End If

                If diri <> Nothing Then
                    y += 1
                    resp = SendCmdToLast("i" & Format(y, "00") & Left(diri, MaxLengRazSoc), 50)
                    ' An address longer than 48 characters continues on one more header line, from
                    ' character 49.
                    If diri.Length > MaxLengRazSoc Then
                        y += 1
                        resp = SendCmdToLast("i" & Format(y, "00") & Mid(diri, MaxLengRazSoc + 1, MaxLengRazSoc), 50)
                    End If
                End If

                ' Phone and operator share one header line, written as "Tlf: <phone> Operador:
                ' <name>" and cut to 48 characters.
                Dim operdep As String = ""
                If tili <> Nothing Then operdep &= "Tlf: " & tili & " "
                If OperadorDiariodeTurno <> "" Then operdep &= "Operador: " & OperadorDiariodeTurno

                If Not operdep = "" Then
                    y += 1
                    resp = SendCmdToLast("i" & Format(y, "00") & Left(operdep, MaxLengRazSoc), 50)
                End If
            End If

            Dim vendedor2 As String = ""

            ' The order part is cut to 19 characters and then followed by two spaces. A seller
            ' name is added, limited to 29 characters, only when it is longer than two characters.
            vendedor2 = Left("Pedido: " & PedNum, 19) & "  "

            If vendedor.Length > 2 Then

                vendedor2 &= Left("Vend: " & vendedor, MaxLengRazSoc - 19)

            End If


            y += 1
            resp = SendCmdToLast("i" & Format(y, "00") & Left(vendedor2, MaxLengRazSoc), 50)

            vendedor2 = ""


            ' The package count is cut to 15 characters including its prefix, and the transport
            ' text to 32. The line is sent only when at least one of them is present.
            If CajasBul <> Nothing Then
                vendedor2 = Left("Bultos: " & CajasBul, 15) & " "
            End If

            If Transporte <> "" Then
                vendedor2 &= Left("Transp: " & Transporte, MaxLengRazSoc - 16)
            End If

            If vendedor2.Length > 1 Then
                y += 1
                resp = SendCmdToLast("i" & Format(y, "00") & Left(vendedor2, MaxLengRazSoc), 50)
            End If

            ' The sale-condition line is added only while y is below 9, so header numbering stops
            ' at 09.
            If y < 9 Then
                y += 1
                resp = SendCmdToLast("i" & Format(y, "00") & Left(vendedor2, MaxLengRazSoc), 50)
                If Cond_pago = True Then
                    resp = SendCmdToLast("i" & Format(y, "00") & Left("VENTA A CREDITO, Vence: " & FechaVence, MaxLengRazSoc), 50)
                Else
                    resp = SendCmdToLast("i" & Format(y, "00") & Left("VENTA DE CONTADO", MaxLengRazSoc), 50)
                End If

            End If

            Thread.Sleep(50)
            If PFNerror Then BIO_CancelTR() : Return False

            ' The tax mapping differs from the older method: entry 5 maps to "4", and entry 4
            ' falls to the default "0".
            For j As Integer = 0 To grd.Rows.Count - 1
                If grd.Item(5, j).Value = DevTaxNameSTR(0) Then
                    codigo = "0"
                ElseIf grd.Item(5, j).Value = DevTaxNameSTR(1) Then
                    codigo = "1"
                ElseIf grd.Item(5, j).Value = DevTaxNameSTR(2) Then
                    codigo = "2"
                ElseIf grd.Item(5, j).Value = DevTaxNameSTR(3) Then
                    codigo = "3"
                ElseIf grd.Item(5, j).Value = DevTaxNameSTR(5) Then
                    codigo = "4"
                Else
                    codigo = "0"
                End If

                If IsNumeric(grd.Item(16, j).Value) Then
                    valiva = grd.Item(16, j).Value
                Else
                    valiva = 0
                End If

                subtotw = grd.Item(3, j).Value
                totw = (subtotw * CDbl(grd.Item(0, j).Value))

                Dim despro As String = (grd.Item(2, j).Value)
                If Fis1 Then despro = "|" & grd.Item(1, j).Value.ToString & "|" & grd.Item(2, j).Value

                Dim comandito As String = ""

                ' Rows with zero or negative quantity are printed as a plain "@" text line rather
                ' than skipped.
                If CDbl(grd.Item(0, j).Value) <= 0 Then
                    comandito = "@" & Left(ReemP(despro), lonxLinea)
                Else

                    ' For example, tax digit 1, price 12.5, quantity 2 and text "PAN" give
                    ' "GF+112.50||2.000||PAN". Invariant culture keeps the dot separator whatever
                    ' the system culture is.
                    Dim subtotA As String = subtotw.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    Dim Canticad As String = CDbl(grd.Item(0, j).Value).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)

                    comandito = "G" & idBill & codigo & subtotA & "||" & Canticad & "||" & Left(ReemP(despro), lonxLinea)

                End If
                ' The command is sent at most twice. After a failed send, the loop waits 40 × 40
                ' ms (1.6 s) without resending, the status is read, and GoTo repeats the send
                ' once; a second failure cancels. A successful send still waits one 40 ms pause.
                Dim cicloz As Integer = 0
                Dim cicloyu As Byte = 0
IntentoNum:
                cicloyu += 1
                cicloz = 0
                resp = SendCmdToLast(comandito, 50)
                Do
                    Thread.Sleep(40)
                    cicloz += 1
                Loop Until resp Or cicloz = 40

                If cicloz >= 40 And Not resp Then
                    BIO_GetReadStatus()
                    If cicloyu = 1 Then GoTo IntentoNum Else BIO_CancelTR() : Return False
                End If

                ' For example, 12.5 is sent as "GP-*12.50"; a failure cancels the receipt.
                If valiva > 0 And CDbl(grd.Item(0, j).Value) > 0 Then
                    Dim impi As String = valiva.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    resp = SendCmdToLast("GP-*" & impi, 50)
                    Thread.Sleep(50)
                    If Not resp Then BIO_CancelTR() : Return False
                End If

                If Fis3 And despro.Length > lonxLinea Then resp = SendCmdToLast("@" & Mid(despro, lonxLinea + 1, lonxLinea), 50)

                If Fis7 And CStr(grd.Item(18, j).Value) <> "" And CStr(grd.Item(19, j).Value) <> "" Then
                    Dim RastreoCadena As String = "Lote # " & grd.Item(18, j).Value & "-" & grd.Item(19, j).Value
                    resp = SendCmdToLast("@" & Left(RastreoCadena, lonxLinea), 50)
                End If

                If Fis2 And grd.Item(7, j).Value <> Nothing Then
                    resp = SendCmdToLast("@ Garantia: " & Left(grd.Item(7, j).Value, lonxLinea - 11), 50)
                End If

                If Trim(grd.Item(10, j).Value) <> "" And Not PREPARAsERIAL Then
                    Dim serialeset() As String = Split(grd.Item(10, j).Value, "#")
                    For js = LBound(serialeset) To UBound(serialeset) - 1
                        resp = SendCmdToLast("@" & Left("S/N: " & serialeset(js), lonxLinea), 50)
                        Thread.Sleep(20)
                    Next
                End If
                ' Per-item barcodes need SIcodigobarra, Fis6 and a positive CodPartfis. Their data
                ' combines the column 1 code, the quantity, the order number and the row index.
                If SIcodigobarra Then
                    If Fis6 And CodPartfis > 0 Then
                        Dim sendbar As String = BIO_CodigoBarra(PrepareCodeClic(grd.Item(1, j).Value, grd.Item(0, j).Value, PedNum, j), "Y")
                        If Not sendbar = "" Then resp = SendCmdToLast(sendbar, 50)
                    End If
                End If
            Next

            ' CuponDesc must have at least three "|"-separated fields, and fields 1 and 2 form the
            ' line. With fewer fields an exception is raised and handled by the Catch block, which
            ' cancels the receipt.
            If CuponDesc <> "" Then
                Dim Cupo() As String = Split(CuponDesc, "|")
                resp = SendCmdToLast("@" & Left("*** DCTO " & Cupo(1) & " - " & Cupo(2) & " ***", lonxLinea), 50)
            End If

            resp = SendCmdToLast("3", 50)
            Thread.Sleep(10)
            If Not resp Then BIO_CancelTR() : Return False

            If Fis5 Then
                If SIcodigobarra Then
                    Dim sendbar As String = BIO_CodigoBarra(PedNum, "y")
                    If Not sendbar = "" Then resp = SendCmdToLast(sendbar, 50)
                End If
            End If


            If prdes > 0 Then
                Dim impd As String = prdes.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                resp = SendCmdToLast("GP-*" & impd, 50)
                Thread.Sleep(10)
                If Not resp Then BIO_CancelTR() : Return False
            End If

            If prRec > 0 Then
                Dim impr As String = prRec.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                resp = SendCmdToLast("GP+*" & impr, 50)
                Thread.Sleep(10)
                If Not resp Then BIO_CancelTR() : Return False
            End If

            ' The footer counter starts at zero, separate from y. Unlike the older method, this
            ' message is not uppercased.
            If mensajeNuevo.Length > 2 Then
                contlineaDINAMICOl += 1
                resp = SendCmdToLast("i" & Format(contlineaDINAMICOl, "00") & Left(mensajeNuevo, MaxLengRazSoc), 50)
            End If

            ' FisMsgDynamic must not be Nothing, because its Length is read unconditionally.
            If FisMsgDynamic.Length > 2 Then
                contlineaDINAMICOl += 1
                resp = SendCmdToLast("i" & Format(contlineaDINAMICOl, "00") & Left(FisMsgDynamic.ToString, MaxLengRazSoc), 50)
                ' Dynamic text longer than 48 characters continues from character 49 on a second
                ' line. Anything beyond 96 characters is dropped.
                If FisMsgDynamic.Length > MaxLengRazSoc Then
                    contlineaDINAMICOl += 1
                    resp = SendCmdToLast("i" & Format(contlineaDINAMICOl, "00") & Mid(FisMsgDynamic.ToString, MaxLengRazSoc + 1, MaxLengRazSoc), 50)
                End If
            End If

            ' With Fis8, a line built by ColetillaTasaCambioFiscal from the amount due is added,
            ' cut to 48 characters.
            If Fis8 Then
                contlineaDINAMICOl += 1
                resp = SendCmdToLast("i" & Format(contlineaDINAMICOl, "00") & Left(ColetillaTasaCambioFiscal(MontoApagar, 0), MaxLengRazSoc), 50)
            End If

            ' Receives the paid-amount details and the current footer count, after all the other
            ' footer lines have been sent.
            BIO_ExtraDatosdePagos(MontosPagadosDet, contlineaDINAMICOl)

            ' Credit sales go through BIO_MediosdePagos only when an IGTF amount is present and
            ' otherwise close with "109". Cash sales always go through BIO_MediosdePagos.
            If Cond_pago = True Then
                If NmontoIGTF > 0 Then
                    resp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    Thread.Sleep(50)
                Else
                    resp = SendCmdToLast("109", 50)
                    Thread.Sleep(50)
                End If
            Else
                resp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                Thread.Sleep(50)
            End If
            If Not resp Then BIO_CancelTR() : Return False
            ' With VlFlag50 equal to 1, a "199" command follows the payment. Its failure only sets
            ' PFNerror, which leads to the cancel branch below.
            If VlFlag50 = 1 Then resp = SendCmdToLast("199", 50)
            If Not resp Then PFNerror = True

            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return False
            End If

        Catch ec As Exception

            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False

        End Try

    End Function
#End Region

End Class
