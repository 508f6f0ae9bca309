' Prints a sale on the fiscal printer by sending text commands through SendCmdToLast, with two
' variants that differ in item marker, line widths and retry behaviour. The first function sends
' items as "GD+" lines with descriptions of up to 120 characters, and the second sends "GF+" lines
' with up to 127. Both follow the same order: start the ports and read the status (reopening once
' if needed), send the header lines, walk the grid rows sending item lines and their extra "@"
' lines, then send the subtotal "3", global discount and surcharge, footer messages, payment and
' the optional "199". The shared PFNerror field carries status and non-critical failures to the
' final decision. A failed critical command calls BIO_CancelTR and returns False at once.
Imports System.Web.Script.Serialization
Imports System.Threading

Imports System.Linq
Imports ZXing


Partial Public Class FiscalPrinters_TheFactory

#Region "Biopago"


    'Biopago ' Biopago ' Biopago ' Biopago ' Biopago
    Friend Function HKA20_LegNotaDebito(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double,
                                 ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
                                 ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String,
                                 ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                                 ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double,
                                 ByVal mensajeNuevo As String, ByVal PedNum As Integer,
                                 ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean

        Dim Monto As Double
        Dim tasa As Char
        Dim PlaceHold As Short
        Dim PlaceMsg As Short
        Dim TO_T As Double

        ' Obji must hold a DataGridView. The cast happens before the Try, so any other object
        ' raises an exception that this method does not catch. The grid columns used are 0
        ' quantity, 1 code, 2 description, 3 unit price, 5 tax name, 7 warranty, 10 serials, 16
        ' per-item "GP-*" value, and 18 and 19 lot parts.
        Dim PV As DataGridView = Obji

        Dim IVA As Double

        Dim fcp As Boolean
        ' Canticar caps the description on the item line and on each "@" extra line. lchar caps
        ' the header and footer lines.
        Dim Canticar As Integer = 120
        Dim gdescr As String = "D+"
        BIO_Iniciopts()

        ' If the first status read reports a problem, the ports are opened again after 100 ms.
        ' A clean first or second read clears PFNerror, so a True left over from an earlier call
        ' does not by itself make this return False.
        If BIO_GetReadStatus() Then
            PFNerror = True

            ''''''''''''''''''''' réplica Flag F21
            Threading.Thread.Sleep(100)
            BIO_IniciarPuertosInForze()

            If BIO_GetReadStatus() Then
                PFNerror = True
            Else
                PFNerror = False
            End If
        Else
            PFNerror = False
        End If
        ' This runs whatever the status read returned, before PFNerror is tested. BIO_Legal calls
        ' it only when the status is clean.
        BIO_Checkflagf21()
        If PFNerror Then
            BIO_CancelTR()


            Return False
        Else

            Try
                Dim lchar As Integer = 48

                ' Empty name or ID become "No Aplica", so these two commands always carry text.
                ' These two are the only header commands whose failure cancels right away.
                If clinti = "" Then clinti = "No Aplica"
                If cii = "" Then cii = "No Aplica"


                ' The name is cut to 34 characters and the ID to 30.
                fcp = SendCmdToLast("iS*" & Left(clinti, 34), 50)

                If Not fcp Then
                    BIO_CancelTR()
                    Return False
                End If

                fcp = SendCmdToLast("iR*" & Left(cii, 30), 50)

                If Not fcp Then
                    BIO_CancelTR()

                    Return False
                End If

                If serialprt1 = "" Then serialprt1 = "No Aplica"
                ' Failures of the nota1, serial and nota2 commands only set PFNerror, so the
                ' remaining header lines are still sent before PFNerror is checked. nota2 becomes
                ' its first 6 plus its last 2 characters. "ABCDEFGHIJ" gives "ABCDEFIJ", while a
                ' short "ABCDE" gives "ABCDEDE" because the two parts overlap.
                fcp = SendCmdToLast("iF*" & Left(nota1, 15), 50)
                If Not fcp Then
                    PFNerror = True
                End If
                fcp = SendCmdToLast("iI*" & Left(serialprt1, 32), 50)
                If Not fcp Then
                    PFNerror = True
                End If
                fcp = SendCmdToLast("iD*" & Left(nota2, 6) & Right(nota2, 2), 50)
                If Not fcp Then
                    PFNerror = True
                End If


                ' Comparing a String with Nothing in VB treats "" as equal, so an empty address is
                ' skipped too. PlaceHold starts at 0, so the address goes to "i01" and, if it is
                ' longer than 48 characters, continues on "i02". Anything past 96 characters is
                ' dropped, and failures here are not checked.
                If Not diri = Nothing Then 'para evitar error en el caso de NO haber Direccion del cliente
                    PlaceHold += 1
                    fcp = SendCmdToLast("i" & Format(PlaceHold, "00") & Left(diri, lchar), 50)
                    If diri.Length > lchar Then
                        PlaceHold += 1
                        fcp = SendCmdToLast("i" & Format(PlaceHold, "00") & Mid(diri, lchar + 1, lchar), 50)
                    End If
                End If

                ' Phone and operator share one header line cut to 48 characters. With a two-line
                ' address this becomes "i03", otherwise "i02" or "i01".
                Dim flagtlf As String = ""
                If Not tili = Nothing Then
                    flagtlf = "Tlf: " & tili & " "
                End If
                If Not OperadorDiariodeTurno = "" Then
                    flagtlf &= "Operador: " & OperadorDiariodeTurno
                End If
                If Not flagtlf = "" Then
                    PlaceHold += 1
                    fcp = SendCmdToLast("i" & Format(PlaceHold, "00") & Left(flagtlf, lchar), 50)
                End If

                Threading.Thread.Sleep(50)

                If PFNerror Then
                    BIO_CancelTR()


                    Return False
                End If

                ' Tax names DevTaxNameSTR(0) to (3) map to rates "0" to "3", and DevTaxNameSTR(5)
                ' maps to "4". Any other name gives rate "0".
                For i As Integer = 0 To PV.Rows.Count - 1
                    If PV(5, i).Value = DevTaxNameSTR(0) Then
                        tasa = "0"
                    ElseIf PV(5, i).Value = DevTaxNameSTR(1) Then
                        tasa = "1"
                    ElseIf PV(5, i).Value = DevTaxNameSTR(2) Then
                        tasa = "2"

                    ElseIf PV(5, i).Value = DevTaxNameSTR(3) Then
                        tasa = "3"
                    ElseIf PV(5, i).Value = DevTaxNameSTR(5) Then
                        tasa = "4"
                    Else
                        tasa = "0"
                    End If

                    ' IVA is declared outside the loop and is reset to 0 when column 16 is not
                    ' numeric.
                    If IsNumeric(PV(16, i).Value) Then
                        IVA = CDbl(PV(16, i).Value)
                    Else
                        IVA = 0
                    End If


                    ' Monto is the unit price from column 3. TO_T is price times quantity and is
                    ' only used when a failed item line ends the receipt.
                    Monto = PV(3, i).Value
                    TO_T = Monto * CDbl(PV(0, i).Value)

                    Dim producto As String = PV(2, i).Value

                    ' With Fis1 the code is prefixed as "|code|description". The prefix counts
                    ' toward the 120-character limit and toward the Fis3 continuation check.
                    If Fis1 Then
                        producto = "|" & PV(1, i).Value.ToString & "|" & PV(2, i).Value
                    End If

                    ' Rows with quantity 0 or less get no item line or amount here. Their extra
                    ' lines (lot, warranty, serials) are still sent.
                    If CDbl(PV(0, i).Value) > 0 Then
                        Dim MONTO1 As String = Monto.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                        Dim CANT1 As String = CDbl(PV(0, i).Value).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)
                        ' For price 12.5, quantity 2 and rate "1": "GD+112.50||2.000||" plus up to
                        ' 120 description characters, always with a dot as decimal separator.
                        Dim LinTos As String = "G" & gdescr & tasa & MONTO1 & "||" & CANT1 & "||" & Left(ReemP(producto), Canticar)

                        Dim cpar As Integer = 0
                        fcp = SendCmdToLast(LinTos, 50)
                        ' A True result leaves after one 20 ms pause. After a False one the line
                        ' is sent again after each 20 ms pause, up to 30 times, before the cancel
                        ' below.
                        Do
                            Threading.Thread.Sleep(20)
                            cpar += 1
                            If fcp = False Then fcp = SendCmdToLast(LinTos, 50)
                        Loop Until fcp = True Or cpar = 30
                        If cpar >= 30 And fcp = False Then

                            ' Before cancelling, TotalWorkBs receives the total of the row whose
                            ' item line could not be sent.
                            TotalWorkBs = TO_T
                            BIO_GetReadStatus()


                            BIO_CancelTR()


                            Return False
                        End If
                    End If

                    ' The per-item "GP-*" command is sent right after its own item line and only
                    ' for rows with a positive quantity. Its failure cancels the receipt.
                    If IVA > 0 And CDbl(PV(0, i).Value) > 0 Then
                        Dim IVA1 As String = IVA.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                        fcp = SendCmdToLast("GP-*" & IVA1, 50)
                        Threading.Thread.Sleep(50)

                        If Not fcp Then
                            BIO_CancelTR()


                            Return False
                        End If
                    End If

                    ' With Fis3, characters 121 to 240 of producto go on an "@" line without
                    ' passing through ReemP. Anything beyond 240 characters is not printed.
                    If Fis3 And producto.Length > Canticar Then
                        fcp = SendCmdToLast("@" & Mid(producto, Canticar + 1, Canticar), 50)
                    End If
                    ' The lot line needs both columns non-empty. For example, "A12" and "07" give
                    ' "@Lote # A12-07".
                    If Fis7 And CStr(PV(18, i).Value) <> "" And CStr(PV(19, i).Value) <> "" Then
                        Dim Lote As String = "Lote # " & PV(18, i).Value & "-" & PV(19, i).Value
                        fcp = SendCmdToLast("@" & Left(Lote, Canticar), 50)
                    End If

                    ' The warranty text is cut to Canticar - 11 characters, then prefixed by "@
                    ' Garantia: ".
                    If Fis2 And PV(7, i).Value <> Nothing Then
                        fcp = SendCmdToLast("@ Garantia: " & Left(PV(7, i).Value, Canticar - 11), 50)
                    End If

                    ' Serials are split on "#" and the loop stops before the last piece. "S1#S2#"
                    ' prints S1 and S2, but "S1#S2" prints only S1. Failures of these lines are
                    ' ignored.
                    If Trim(PV(10, i).Value) <> "" And PREPARAsERIAL = False Then
                        Dim Seriales() As String = Split(PV(10, i).Value, "#")
                        For f As Integer = LBound(Seriales) To UBound(Seriales) - 1
                            fcp = SendCmdToLast("@" & Left("S/N: " & Seriales(f), Canticar), 50)
                            Threading.Thread.Sleep(20)
                        Next
                    End If

                Next i


                ' "3" is sent once after all rows and before the global discount and surcharge. A
                ' failure cancels the receipt.
                fcp = SendCmdToLast("3", 50)
                Threading.Thread.Sleep(50)
                If Not fcp Then
                    BIO_CancelTR()


                    Return False
                End If

                ' A barcode built from PedNum is sent only when both Fis5 and SIcodigobarra are
                ' set. An empty result sends nothing.
                If Fis5 Then
                    If SIcodigobarra Then
                        Dim CodigoBarras As String = BIO_CodigoBarra(PedNum, "y")
                        If Not CodigoBarras = "" Then
                            fcp = SendCmdToLast(CodigoBarras, 50)
                        End If
                    End If
                End If
                'Comienza en Descuentos================**********************************************
                If prdes > 0 Then
                    ' prdes goes out with two decimals and a dot separator on the same "GP-*"
                    ' command used per item. For example, 5 becomes "GP-*5.00".
                    Dim totdescuentoGravable As String = prdes.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    fcp = SendCmdToLast("GP-*" & totdescuentoGravable, 50)
                    Threading.Thread.Sleep(50)
                    If Not fcp Then
                        BIO_CancelTR()


                        Return False
                    End If

                End If

                ' A surcharge uses "GP+*" with the same formatting. A failure of either command
                ' cancels the receipt.
                If prRec > 0 Then
                    Dim totrecargoGravable As String = prRec.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    fcp = SendCmdToLast("GP+*" & totrecargoGravable, 50)
                    Threading.Thread.Sleep(50)
                    If Not fcp Then
                        BIO_CancelTR()


                        Return False
                    End If

                End If


                ' Mensaje tipo campaña
                If mensajeNuevo.Length > 2 Then
                    ' PlaceMsg counts separately from PlaceHold and starts at 0, so the campaign
                    ' message is sent as "i01". It is sent only when it is longer than 2
                    ' characters and is cut to 48.
                    PlaceMsg += 1
                    fcp = SendCmdToLast("i" & Format(PlaceMsg, "00") & Left(mensajeNuevo, lchar), 50)
                End If


                ' For credit sales (Cond_pago True), the payment routine runs only when there is
                ' an IGTF amount; otherwise the single command "109" is sent. Cash sales always go
                ' through BIO_MediosdePagos. Either way the result lands in fcp and a False
                ' cancels the receipt.
                If Cond_pago = True Then
                    If NmontoIGTF > 0 Then
                        fcp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                        Threading.Thread.Sleep(50)
                    Else
                        fcp = SendCmdToLast("109", 50)
                        Threading.Thread.Sleep(50)
                    End If
                Else
                    ''''''''''''''''FORMAS DE PAGOS ''''''''''''''

                    fcp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)


                    Threading.Thread.Sleep(50)
                End If
                If Not fcp Then
                    BIO_CancelTR()
                    Return False
                End If


                ' When VlFlag50 is 1, "199" is sent. A failure does not cancel here but sets
                ' PFNerror, which then makes the method return False.
                If VlFlag50 = 1 Then 'esperar la impresion de formas depago'''''CONFIRMAR
                    fcp = SendCmdToLast("199", 50)
                    If Not fcp Then PFNerror = True
                End If

                ' A failed payment cancels the receipt and a failed close sets PFNerror. PFNerror
                ' decides the result, and the cancel is sent only if the status read reports a
                ' problem.
                If Not PFNerror Then

                    ' The ports are closed through BIO_Closeport only on this successful path.
                    BIO_Closeport()
                    Return True
                Else
                    If BIO_GetReadStatus() Then
                        BIO_CancelTR()
                    End If

                    Return False
                End If
            Catch ex As Exception
                ' Any exception in the Try shows a blocking message box, then cancels the receipt
                ' and leaves PFNerror True for the caller.
                MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
                BIO_CancelTR()
                PFNerror = True

                Return False

            End Try
        End If
    End Function


    Friend Function BIO_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double,
                                 ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
                                 ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String,
                                 ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                                 ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double,
                                 ByVal mensajeNuevo As String, ByVal PedNum As Integer,
                                 Optional ByVal nota1 As String = "", Optional ByVal nota2 As String = "", Optional ByVal CuponDesc As String = "", Optional ByVal NmontoIGTF As Double = 0) As Boolean
        Dim Monto As Double
        Dim tasa As Char
        Dim PlaceHold As Short
        Dim PlaceMsg As Short
        Dim TO_T As Double

        ' Same grid layout and same Obji cast as the first function, again outside the Try.
        Dim PV As DataGridView = Obji

        Dim IVA As Double
        Dim fcp As Boolean
        ' Item lines here use the "F+" marker and allow 127 description characters. Header and
        ' footer lines are cut to 40.
        Dim Canticar As Integer = 127

        Dim gdescr As String = "F+"

        BIO_Iniciopts()


        If BIO_GetReadStatus() Then
            PFNerror = True

            ''''''''''''''''''''' réplica Flag F21
            Threading.Thread.Sleep(100)
            BIO_IniciarPuertosInForze()

            If BIO_GetReadStatus() Then
                PFNerror = True
            Else
                PFNerror = False
            End If
        Else
            PFNerror = False
        End If

        ' Unlike the first function, BIO_Checkflagf21 runs only after a clean status, followed by
        ' a 20 ms pause.
        If PFNerror Then
            BIO_CancelTR()
            Return False
        Else
            BIO_Checkflagf21()
            Threading.Thread.Sleep(20)
            Try

                Dim lchar As Integer = 40

                ' The whole customer block is skipped unless both name and ID are non-empty, with
                ' no "No Aplica" fallback. The ID goes before the name, and only these two
                ' commands cancel on failure.
                If clinti <> Nothing And cii <> Nothing Then ''''datos del cliente

                    fcp = SendCmdToLast("iR*" & Left(cii, 40), 50) 'ci
                    Threading.Thread.Sleep(30)
                    If Not fcp Then
                        BIO_CancelTR()
                        Return False
                    End If

                    fcp = SendCmdToLast("iS*" & Left(clinti, lchar), 50) 'nombre
                    Threading.Thread.Sleep(30)
                    If Not fcp Then
                        BIO_CancelTR()
                        Return False
                    End If

                    ' A name over 40 characters continues in upper case on "i00" for characters 41
                    ' to 80. PlaceHold is not advanced, so the address still starts at "i01".
                    If clinti.Length > lchar Then
                        fcp = SendCmdToLast("i00" & Mid(UCase(clinti), lchar + 1, lchar), 50)
                    End If

                    If Not diri = Nothing Then
                        PlaceHold += 1
                        fcp = SendCmdToLast("i" & Format(PlaceHold, "00") & Left(diri, lchar), 50)
                        If diri.Length > lchar Then
                            PlaceHold += 1
                            fcp = SendCmdToLast("i" & Format(PlaceHold, "00") & Mid(diri, lchar + 1, lchar), 50)
                        End If
                    End If

                    Dim flagtlf As String = ""
                    If Not tili = Nothing Then
                        flagtlf = "Tlf: " & tili & " "
                    End If
                    If Not OperadorDiariodeTurno = "" Then
                        flagtlf &= "Operador: " & OperadorDiariodeTurno
                    End If
                    If Not flagtlf = "" Then
                        PlaceHold += 1
                        fcp = SendCmdToLast("i" & Format(PlaceHold, "00") & Left(flagtlf, lchar), 50)
                    End If

                End If

                '''''''''''mensajes editables para la factura ESQUINA DERECHO SUPERIOR ''''''
                Dim strMsg As String = ""

                ' The order line is always sent, even without customer data. For PedNum 1234 it
                ' starts "Pedido: 1234  " (14 characters), and a vendor name longer than 2
                ' characters adds "Vend: ..." cut to 21 characters.
                strMsg = Left("Pedido: " & PedNum, 19) & "  "
                If vendedor.Length > 2 Then
                    strMsg &= Left("Vend: " & vendedor, lchar - 19)
                End If
                PlaceHold += 1
                fcp = SendCmdToLast("i" & Format(PlaceHold, "00") & Left(strMsg, lchar), 50)

                strMsg = ""
                ' Packages take up to 15 characters plus a space, and transport up to 24. The line
                ' is sent only if something was added.
                If CajasBul <> Nothing Then
                    strMsg = Left("Bultos: " & CajasBul, 15) & " "

                End If
                If Not Transporte = "" Then
                    strMsg &= Left("Transp: " & Transporte, lchar - 16)
                End If
                If strMsg.Length > 1 Then
                    PlaceHold += 1
                    fcp = SendCmdToLast("i" & Format(PlaceHold, "00") & Left(strMsg, lchar), 50)
                End If

                ' PlaceHold is at most 5 here (two address lines, phone, order and packages). This
                ' number is sent twice: first with strMsg again, then with the credit or cash
                ' text. In the credit text, "VENTA A CREDITO, Vence: " uses 24 characters, leaving
                ' 16 for FechaVence.
                If PlaceHold < 9 Then
                    PlaceHold += 1
                    fcp = SendCmdToLast("i" & Format(PlaceHold, "00") & Left(strMsg, lchar), 50)
                    If Cond_pago = True Then
                        fcp = SendCmdToLast("i" & Format(PlaceHold, "00") & Left("VENTA A CREDITO, Vence: " & FechaVence, lchar), 50)
                    Else
                        fcp = SendCmdToLast("i" & Format(PlaceHold, "00") & Left("VENTA DE CONTADO", lchar), 50)
                    End If
                End If

                Threading.Thread.Sleep(50)

                If PFNerror Then
                    BIO_CancelTR()
                    Return False
                End If
                '////////PRODUCTOS//////////////
                Threading.Thread.Sleep(30)
                For i As Integer = 0 To PV.Rows.Count - 1
                    If PV(5, i).Value = DevTaxNameSTR(0) Then
                        tasa = "0"
                    ElseIf PV(5, i).Value = DevTaxNameSTR(1) Then
                        tasa = "1"
                    ElseIf PV(5, i).Value = DevTaxNameSTR(2) Then
                        tasa = "2"

                    ElseIf PV(5, i).Value = DevTaxNameSTR(3) Then
                        tasa = "3"
                    ElseIf PV(5, i).Value = DevTaxNameSTR(5) Then
                        tasa = "4"
                    Else
                        tasa = "0"
                    End If

                    If IsNumeric(PV(16, i).Value) Then
                        IVA = CDbl(PV(16, i).Value)
                    Else
                        IVA = 0
                    End If


                    Monto = PV(3, i).Value
                    TO_T = Monto * CDbl(PV(0, i).Value)
                    Dim producto As String = PV(2, i).Value

                    If Fis1 Then
                        producto = "|" & PV(1, i).Value.ToString & "|" & PV(2, i).Value
                    End If

                    '//////ciclo dentro de for para repetir producto si no esta bien impreso///////
                    Dim LinTos As String = ""
                    ' Rows with quantity 0 or less send their description as a plain "@" line. In
                    ' the first function such rows send no line of their own.
                    If CDbl(PV(0, i).Value) <= 0 Then '// DESCRIPCION DE PRODUCTO CUANDO PRECIO Y CANTIDAD SON 0
                        LinTos = "@" & Left(ReemP(producto), Canticar)

                    Else ' PARA PRODUCTO CON PRECIO Y CANTIDAD. no incluir columnas de desc total recargo total, por separado revisarlo

                        Dim MONTO1 As String = Monto.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                        Dim CANT1 As String = CDbl(PV(0, i).Value).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)
                        LinTos = "G" & gdescr & tasa & MONTO1 & "||" & CANT1 & "||" & Left(ReemP(producto), Canticar)

                    End If
                    ' Each round sends the line once and never resends it within the round. A
                    ' success leaves after one 40 ms pause, while a failure waits 40 times 40 ms
                    ' (about 1.6 s) and reads the status. The first failed round starts a second
                    ' round with one resend, and a second failure cancels, so a line is sent at
                    ' most twice.
                    Dim cpar As Integer = 0
                    Dim cparCics As Byte = 0
                    Do
                        cparCics += 1
                        cpar = 0
                        fcp = SendCmdToLast(LinTos, 50)
                        Do
                            Threading.Thread.Sleep(40)
                            cpar += 1
                        Loop Until fcp = True Or cpar = 40
                        If cpar >= 40 And fcp = False Then
                            BIO_GetReadStatus()
                            If cparCics = 1 Then
                                Continue Do
                            Else

                                BIO_CancelTR()
                                Return False
                            End If
                        End If
                        Exit Do
                    Loop

                    ' Same per-item "GP-*" rule as the first function, with a 60 ms pause.
                    If IVA > 0 And CDbl(PV(0, i).Value) > 0 Then
                        Dim IVA1 As String = IVA.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                        fcp = SendCmdToLast("GP-*" & IVA1, 50)
                        Threading.Thread.Sleep(60)
                        If Not fcp Then
                            BIO_CancelTR()
                            Return False
                        End If
                    End If

                    If Fis3 And producto.Length > Canticar Then
                        fcp = SendCmdToLast("@" & Mid(producto, Canticar + 1, Canticar), 50)
                    End If
                    If Fis7 And CStr(PV(18, i).Value) <> "" And CStr(PV(19, i).Value) <> "" Then
                        Dim Lote As String = "Lote # " & PV(18, i).Value & "-" & PV(19, i).Value
                        fcp = SendCmdToLast("@" & Left(Lote, Canticar), 50)
                    End If

                    If Fis2 And PV(7, i).Value <> Nothing Then
                        fcp = SendCmdToLast("@ Garantia: " & Left(PV(7, i).Value, Canticar - 11), 50)

                    End If

                    If Trim(PV(10, i).Value) <> "" And PREPARAsERIAL = False Then
                        Dim Seriales() As String = Split(PV(10, i).Value, "#")
                        For f As Integer = LBound(Seriales) To UBound(Seriales) - 1
                            fcp = SendCmdToLast("@" & Left("S/N: " & Seriales(f), Canticar), 50)
                            Threading.Thread.Sleep(50)
                        Next
                    End If
                    ' The per-row barcode needs SIcodigobarra, Fis6 and a positive CodPartfis. It
                    ' is built by PrepareCodeClic from code, quantity, PedNum and row index, and
                    ' is passed "Y" where the order barcode passes "y".
                    If SIcodigobarra Then

                        If Fis6 And CodPartfis > 0 Then
                            Dim CodigoBarras As String = BIO_CodigoBarra(PrepareCodeClic(PV(1, i).Value, PV(0, i).Value, PedNum, i), "Y")
                            If Not CodigoBarras = "" Then
                                fcp = SendCmdToLast(CodigoBarras, 50)
                            End If
                        End If
                    End If

                Next i


                ' CuponDesc is split on "|" and fields 1 and 2 are printed. For example,
                ' "X|10%|AB1" gives "*** DCTO 10% - AB1 ***". Fewer than three fields raises an
                ' index error that the Catch turns into a cancel.
                If Not CuponDesc = "" Then 'y aqui para programar la impresión del cupón de descuento
                    Dim tx As String()
                    tx = Split(CuponDesc, "|")
                    fcp = SendCmdToLast("@" & Left("*** DCTO " & tx(1) & " - " & tx(2) & " ***", Canticar), 50)
                    Threading.Thread.Sleep(60)

                End If

                'CON TOTAL==(SUB TOTAL)-DESCUENTO+RECARGO
                Dim rno1 As Byte = 0
                ' The subtotal "3" uses the same two-round scheme as the item lines: one send per
                ' round, a 1.6 s wait on failure and a cancel after the second failed round.
                Do
                    rno1 += 1
                    Dim cparv As Integer = 0
                    fcp = SendCmdToLast("3", 50)
                    Do
                        Threading.Thread.Sleep(40)
                        cparv += 1
                    Loop Until fcp = True Or cparv = 40
                    If cparv >= 40 And fcp = False Then
                        BIO_GetReadStatus()


                        If rno1 = 1 Then
                            Continue Do
                        Else

                            BIO_CancelTR()
                            Return False
                        End If
                    End If
                    Exit Do
                Loop

                If Fis5 Then
                    If SIcodigobarra Then
                        Dim CodigoBarras As String = BIO_CodigoBarra(PedNum, "y")
                        If Not CodigoBarras = "" Then
                            fcp = SendCmdToLast(CodigoBarras, 50)
                        End If
                    End If
                End If


                If prdes > 0 Then
                    Dim totdescuentoGravable As String = prdes.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    fcp = SendCmdToLast("GP-*" & totdescuentoGravable, 50)
                    Threading.Thread.Sleep(50)
                    If Not fcp Then
                        BIO_CancelTR()
                        Return False
                    End If

                End If

                If prRec > 0 Then
                    Dim totrecargoGravable As String = prRec.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    fcp = SendCmdToLast("GP+*" & totrecargoGravable, 50)
                    Threading.Thread.Sleep(50)
                    If Not fcp Then
                        BIO_CancelTR()
                        Return False
                    End If

                End If


                ' Mensaje tipo campaña
                If mensajeNuevo.Length > 2 Then
                    PlaceMsg += 1
                    fcp = SendCmdToLast("i" & Format(PlaceMsg, "00") & Left(mensajeNuevo, lchar), 50)
                End If


                ' The dynamic message takes the next footer number after the campaign message, so
                ' its numbering depends on whether that message was sent.
                If FisMsgDynamic.Length > 2 Then
                    PlaceMsg += 1
                    fcp = SendCmdToLast("i" & Format(PlaceMsg, "00") & Left(FisMsgDynamic.ToString, lchar), 50)
                    ' A dynamic message longer than 40 characters uses a second footer line for
                    ' characters 41–80.
                    If FisMsgDynamic.Length > lchar Then
                        PlaceMsg += 1
                        fcp = SendCmdToLast("i" & Format(PlaceMsg, "00") & Mid(FisMsgDynamic.ToString, lchar + 1, lchar), 50)
                    End If
                End If

                ' With Fis8, the line from ColetillaTasaCambioFiscal for MontoApagar goes on the
                ' next footer number, cut to 40.
                If Fis8 Then
                    PlaceMsg += 1
                    fcp = SendCmdToLast("i" & Format(PlaceMsg, "00") & Left(ColetillaTasaCambioFiscal(MontoApagar, 0), lchar), 50)
                End If

                ' Extra payment details are sent with the current PlaceMsg before payment. The
                ' result of this call is not read.
                BIO_ExtraDatosdePagos(MontosPagadosDet, PlaceMsg)

                ' The payment choice matches the first function, except for the 100 ms pauses.
                If Cond_pago = True Then
                    If NmontoIGTF > 0 Then
                        fcp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                        Threading.Thread.Sleep(100)
                    Else
                        fcp = SendCmdToLast("109", 50)
                        Threading.Thread.Sleep(100)
                    End If
                Else
                    fcp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    Threading.Thread.Sleep(100)
                End If
                If Not fcp Then
                    BIO_CancelTR()
                    Return False
                End If


                If VlFlag50 = 1 Then 'esperar la impresion de formas depago'''''CONFIRMAR
                    fcp = SendCmdToLast("199", 50)
                    If Not fcp Then PFNerror = True
                End If

                ' The final check is the same as in the first function: success closes the ports,
                ' otherwise the cancel is sent only when a new status read reports a problem.
                Threading.Thread.Sleep(100)
                If Not PFNerror Then
                    BIO_Closeport()


                    Return True
                Else
                    If BIO_GetReadStatus() Then
                        BIO_CancelTR()
                    End If

                    Return False
                End If
            Catch ex As Exception
                ' As in the first function, any exception shows the message, cancels the receipt
                ' and sets PFNerror.
                MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
                BIO_CancelTR()
                PFNerror = True

                Return False

            End Try
        End If

    End Function



#End Region


End Class
