' Prints a fiscal invoice (BIO_Legal812) and a fiscal credit note (BIO_LegNotaCr812) by sending
' text commands to a fiscal printer, taking item data from the rows of a DataGridView. Both
' methods follow the same order: check or reopen the ports, send header lines, send one item
' command per row with that row's discount and text lines, send "3", apply the global discount and
' surcharge, add trailer messages, send the payment commands and, if VlFlag50 is 1, send "199".
' Every direct command goes through SendCmdToLast with the argument 50. Short Thread.Sleep pauses
' separate the steps. A failed essential step calls BIO_CancelTR and returns False. The shared
' PFNerror flag records port and late failures and decides the final result, and BIO_Closeport is
' called only on success.
Imports System.Threading
Imports System.Web.Script.Serialization
Imports DTPDFiscalCOM
Imports Selvitix.ModMain

Partial Public Class FiscalPrinters_TheFactory

    ''' <summary>
    ''' Builds and prints one invoice and returns True only when PFNerror is still False at the end.
    ''' Obji must be a DataGridView. The grid columns used are 0 quantity, 1 code, 2 description, 3
    ''' unit price, 5 tax name, 7 warranty, 10 '#'-separated serials, 16 row discount, and 18 and 19
    ''' lot parts. Cond_pago True marks a credit sale, and CuponDesc holds '|'-separated coupon
    ''' fields.
    ''' </summary>
    Friend Function BIO_Legal812(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, _
                                     ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, _
                                     ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, _
                                     ByVal FechaEmite As String, ByVal FechaVence As String, _
                                     ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, _
                                     ByVal MontosPagados() As Double, _
                                     ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, _
                                     ByVal PedNum As Integer, Optional ByVal nota1 As String = "", Optional ByVal nota2 As String = "", _
                                     Optional ByVal CuponDesc As String = "",
                                     Optional ByVal NmontoIGTF As Double = 0) As Boolean
        'Facturar (Factura)
        Dim Hecho As Boolean

        Dim ConsEsc As Integer
        Dim byte_cant As Long, TotalMas As Double

        Dim DescuentoTot As Boolean
        Dim consDes As Integer, consFP As Integer, consPV As Integer 'para distribucion de Descuentos y Pagos
        Dim ConsZ As Integer, ConsAMRE As Integer

        ' The cast happens before the Try, so a non-grid Obji throws to the caller without the
        ' message box or BIO_CancelTR.
        Dim dvg_rec As System.Windows.Forms.DataGridView = Obji
        Dim RowsCount As Integer

        Dim TotalWork As Double
        Dim mpreciounit As Double
        Dim cantidad As Double
        Dim tasa As String

        Dim Intentos As Boolean
        Dim r As Double
        Dim CntLinxFac As Integer
        Dim i As Integer, shorti As Short, shortj As Short
        Dim strcobrodeiva As Char
        Dim lenLinea As Integer
        Dim nombrePrt As String

        Dim MensMaxFac As Integer
        ' Caps the description text in each item and "@" line at 127 characters. Under Fis3, the
        ' rest of a longer description goes onto a second "@" line.
        Dim lenLinPrint As Integer = 127
        ' Goes between "G" and the tax code in every item command. The credit note uses "C+" here,
        ' which is the only difference between the two item line formats.
        Dim SpaceCmd As String = "F+"
        Dim logtmp As Boolean

        ' BIO_GetReadStatus returning True counts as a port problem. The ports are then reopened
        ' once after a 100 ms pause, and PFNerror is set only if the second check also returns
        ' True.
        BIO_Iniciopts()
        'validamos que los puertos esten habilitados
        If BIO_GetReadStatus() Then
            PFNerror = True
            Thread.Sleep(100)

            BIO_IniciarPuertosInForze()
            If BIO_GetReadStatus() Then
                PFNerror = True
            Else
                PFNerror = False
            End If

        Else
            PFNerror = False
        End If

        ' A port failure cancels before any document data reaches the printer.
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If
        ' The flag check and the short pause come before the first header command.
        BIO_Checkflagf21()
        Thread.Sleep(50)

        Intentos = False
        r = 0
        CntLinxFac = 0

        Try

            'carga los datos de Cliente y Documento planilla y venta (Ped. VenN.)
            Dim MaxLengAUX As Integer = 40
            Dim cii1 As String = ""
            Dim j3 As Short = 0
            ' In VB a String compared with Nothing treats "" as Nothing, so an empty name or ID
            ' skips the whole customer block, including the address and phone lines.
            If clinti <> Nothing And cii <> Nothing Then

                ' The ID goes with "iR*" and the name with "iS*", each cut to 40 characters. A
                ' failed send of either one cancels the document.
                Hecho = SendCmdToLast("iR*" & Left(cii, 40), 50)
                Thread.Sleep(30)
                If Not Hecho Then
                    BIO_CancelTR()
                    Return False
                End If
                Hecho = SendCmdToLast("iS*" & Left(clinti, MaxLengAUX), 50)
                Thread.Sleep(30)
                If Not Hecho Then
                    BIO_CancelTR()
                    Return False
                End If
                ' Characters 41 to 80 of a longer name go, upper-cased, under the fixed number
                ' "00". For a 55-character name, characters 41 to 55 are sent. The result of this
                ' send is not checked.
                If clinti.Length > MaxLengAUX Then
                    Hecho = SendCmdToLast("i00" & Mid(UCase(clinti), MaxLengAUX + 1, MaxLengAUX), 50)
                End If
                If diri <> Nothing Then
                    ' Header lines are numbered i01, i02... by j3, formatted as two digits. An
                    ' address longer than 40 characters takes a second numbered line.
                    j3 = j3 + 1 : Hecho = SendCmdToLast("i" & Format(j3, "00") & Left(diri, MaxLengAUX), 50)
                    If diri.Length > MaxLengAUX Then j3 = j3 + 1 : Hecho = SendCmdToLast("i" & Format(j3, "00") & Mid(diri, MaxLengAUX + 1, MaxLengAUX), 50)
                End If

                Dim tel_cli As String = ""

                ' Phone and operator share one header line, and the whole line is cut to 40
                ' characters, so a long phone number can push the operator name out.
                If tili <> Nothing Then tel_cli = tel_cli + "Tlf: " & tili & " "
                If OperadorDiariodeTurno <> "" Then tel_cli = tel_cli & "Operador: " & OperadorDiariodeTurno

                If tel_cli <> "" Then j3 = j3 + 1 : Hecho = SendCmdToLast("i" & Format(j3, "00") & Left(tel_cli, MaxLengAUX), 50)
            End If

            Dim VenN As String = ""
            ' The order part is cut to 19 characters and followed by two spaces. The vendor part
            ' gets the remaining 21. For PedNum 1234, "Pedido: 1234" plus two spaces is 14
            ' characters, so at most 35 are used. The order line is sent even when the customer
            ' block was skipped, and then it takes number 01.
            VenN = Left("Pedido: " & PedNum, 19) & "  "
            If vendedor.Length > 2 Then VenN = VenN + Left("Vend: " & vendedor, MaxLengAUX - 19)
            j3 = j3 + 1
            Hecho = SendCmdToLast("i" & Format(j3, "00") & Left(VenN, MaxLengAUX), 50)

            Dim TRansp1 As String = ""
            ' Bundles take up to 15 characters plus a space, and transport takes up to 24. The
            ' Length > 1 test lets the line go out when either one is present.
            If CajasBul <> Nothing Then TRansp1 = Left("Bultos: " & CajasBul, 15) & " "
            If Transporte <> "" Then TRansp1 = TRansp1 & Left("Transp: " & Transporte, MaxLengAUX - 16)
            If TRansp1.Length > 1 Then
                j3 = j3 + 1
                Hecho = SendCmdToLast("i" & Format(j3, "00") & Left(TRansp1, MaxLengAUX), 50)
            End If
            ' While fewer than nine header numbers are in use, one more number is taken. TRansp1
            ' is sent under it, and then the credit line with its due date, or the cash line, is
            ' sent under that same number.
            If j3 < 9 Then
                j3 = j3 + 1
                Hecho = SendCmdToLast("i" & Format(j3, "00") & Left(TRansp1, MaxLengAUX), 50)
                If Cond_pago Then
                    Hecho = SendCmdToLast("i" & Format(j3, "00") & Left("VENTA A CREDITO, Vence: " & FechaVence, MaxLengAUX), 50)

                Else
                    Hecho = SendCmdToLast("i" & Format(j3, "00") & Left("VENTA DE CONTADO", MaxLengAUX), 50)
                End If
            End If

            Thread.Sleep(50)
            'CARGA DE ITEMS

            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If
            Thread.Sleep(30)

            ' Tax codes come from matching column 5 against DevTaxNameSTR indexes 0 to 3, which
            ' give "0" to "3", and index 5, which gives "4". Any other name, including the one at
            ' index 4, falls back to "0". For example, a row whose tax name equals
            ' DevTaxNameSTR(2) gets code "2".
            For RowsCount = 0 To dvg_rec.Rows.Count - 1
                'obtenemos la cantidad de elementos multiplicado por el vlbc, para obtener total de fila

                If dvg_rec.Item(5, RowsCount).Value = DevTaxNameSTR(0) Then
                    strcobrodeiva = "0"
                ElseIf dvg_rec.Item(5, RowsCount).Value = DevTaxNameSTR(1) Then
                    strcobrodeiva = "1"
                ElseIf dvg_rec.Item(5, RowsCount).Value = DevTaxNameSTR(2) Then
                    strcobrodeiva = "2"
                ElseIf dvg_rec.Item(5, RowsCount).Value = DevTaxNameSTR(3) Then
                    strcobrodeiva = "3"
                ElseIf dvg_rec.Item(5, RowsCount).Value = DevTaxNameSTR(5) Then
                    strcobrodeiva = "4" 'tipo extento
                Else
                    strcobrodeiva = "0"
                End If

                ' The row discount is reset for each row and taken from column 16 only when that
                ' value is numeric, so a blank cell means no discount.
                r = 0
                If IsNumeric(dvg_rec.Item(16, RowsCount).Value) Then r = CDbl(dvg_rec.Item(16, RowsCount).Value)

                mpreciounit = CDbl(dvg_rec.Item(3, RowsCount).Value)
                TotalWork = CDbl(mpreciounit * CDbl(dvg_rec.Item(0, RowsCount).Value))

                Dim pdctoAUX As String
                pdctoAUX = dvg_rec.Item(2, RowsCount).Value

                ' Under Fis1 the description is prefixed with the item code as
                ' "|code|description".
                If Fis1 Then pdctoAUX = "|" & dvg_rec.Item(1, RowsCount).Value.ToString & "|" & dvg_rec.Item(2, RowsCount).Value

                'FisPrinter.G1 Item.Item QtyCajas Price TasaNo TasaVal TotalItem 
                'DescItem

                Dim ln1 As String = ""
                ' A row with zero or negative quantity prints only its description as an "@" text
                ' line, with no price, tax or discount.
                If CDbl(dvg_rec.Item(0, RowsCount).Value) <= 0 Then
                    ln1 = "@" & Left(ReemP(pdctoAUX), lenLinPrint)
                Else
                    ' The invariant culture keeps "." as the decimal separator whatever the
                    ' Windows locale. Example: price 12.5, quantity 2, tax "1" and description
                    ' WIDGET give "GF+112.50||2.000||WIDGET".
                    Dim price As String = mpreciounit.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    Dim Qty As String = CDbl(dvg_rec.Item(0, RowsCount).Value).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)
                    ln1 = "G" & SpaceCmd & strcobrodeiva & price & "||" & Qty & "||" & Left(ReemP(pdctoAUX), lenLinPrint)
                End If

                ' A successful send passes after a single 40 ms pause. A failed send waits through
                ' 40 pauses (about 1.6 s) and is then sent once more. A second failure cancels the
                ' document and returns False.
                Dim xxc As Integer = 0
                Dim intentosenv As Byte = 0
                Do
                    intentosenv += 1
                    xxc = 0
                    Hecho = SendCmdToLast(ln1, 50)
                    Do
                        Thread.Sleep(40)
                        xxc = xxc + 1
                    Loop Until Hecho = True Or xxc = 40

                    If xxc >= 40 And Hecho = False Then
                        Hecho = BIO_GetReadStatus()
                        If intentosenv = 1 Then Continue Do
                        BIO_CancelTR()
                        Return False
                    End If
                    Exit Do
                Loop

                ' The row discount is sent straight after its item line, before the row's text
                ' lines, and not for a text-only row. A failed send cancels the document.
                If r > 0 And CDbl(dvg_rec.Item(0, RowsCount).Value) > 0 Then
                    Dim desc As String = r.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    Hecho = SendCmdToLast("GP" & "-*" & desc, 50)
                    Thread.Sleep(70)
                    If Not Hecho Then
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                ' Only characters 128 to 254 of the raw description are sent here, without ReemP.
                ' Anything beyond 254 is not printed.
                If Fis3 And pdctoAUX.Length > lenLinPrint Then
                    Hecho = SendCmdToLast("@" & Mid(pdctoAUX, lenLinPrint + 1, lenLinPrint), 50)
                End If

                ' Under Fis7 a "Lote # A-B" line is sent only when both lot columns are non-empty.
                If Fis7 And CStr(dvg_rec.Item(18, RowsCount).Value) <> "" And CStr(dvg_rec.Item(19, RowsCount).Value) <> "" Then
                    Dim lnNro_Lote As String = "Lote # " & dvg_rec.Item(18, RowsCount).Value & "-" & dvg_rec.Item(19, RowsCount).Value
                    Hecho = SendCmdToLast("@" & Left(lnNro_Lote, lenLinPrint), 50)
                End If


                ' The warranty text is cut to 116 characters after its "@ Garantia: " prefix.
                If Fis2 And dvg_rec.Item(7, RowsCount).Value <> Nothing Then
                    Hecho = SendCmdToLast("@ " & "Garantia: " & Left(dvg_rec.Item(7, RowsCount).Value, lenLinPrint - 11), 50)
                End If

                ' The loop stops one piece before the last, so the serial list is read as ending
                ' with '#'. "A1#B2#" prints A1 and B2, while "A1#B2" prints only A1. Serial lines
                ' are skipped while PREPARAsERIAL is set.
                If Trim(dvg_rec.Item(10, RowsCount).Value) <> "" And Not PREPARAsERIAL Then
                    Dim serialesSARY() As String
                    Dim LinLength As Integer = 0

                    serialesSARY = Split(dvg_rec.Item(10, RowsCount).Value, "#")
                    For i = LBound(serialesSARY) To UBound(serialesSARY) - 1
                        Hecho = SendCmdToLast("@" & Left("S/N: " & serialesSARY(i), lenLinPrint), 50)
                        System.Threading.Thread.Sleep(50)
                    Next
                End If

                ' A per-row barcode needs SIcodigobarra, Fis6 and a positive CodPartfis. It is
                ' built from the code, quantity, order number and row index with flag "Y", and an
                ' empty result sends nothing.
                If SIcodigobarra Then
                    If Fis6 And CodPartfis > 0 Then
                        Dim CodBarra As String
                        CodBarra = BIO_CodigoBarra(PrepareCodeClic(dvg_rec.Item(1, RowsCount).Value, dvg_rec.Item(0, RowsCount).Value, PedNum, RowsCount), "Y")
                        If CodBarra <> "" Then
                            Hecho = SendCmdToLast(CodBarra, 50) 'imprime el código
                        End If
                    End If
                End If


            Next
            ' Pieces 1 and 2 of the coupon are printed, so a value with fewer than three '|'
            ' pieces throws and is handled by the Catch, which cancels the document.
            If CuponDesc <> "" Then
                Dim splitdesc() As String
                splitdesc = Split(CuponDesc, "|")
                Hecho = SendCmdToLast("@" & Left("*** DCTO " & splitdesc(1) & " - " & splitdesc(2) & " ***", lenLinPrint), 50)
                System.Threading.Thread.Sleep(50)
            End If
            ' "3" is sent after all rows and before the global discount and surcharge, and its
            ' failure cancels the document.
            Hecho = SendCmdToLast("3", 50)
            Thread.Sleep(100)
            If Not Hecho Then
                BIO_CancelTR()
                Return False

            End If

            ' The document barcode uses the order number with a lower-case "y", unlike the per-row
            ' "Y".
            If Fis5 Then
                If SIcodigobarra Then
                    Dim CodBarraF As String
                    CodBarraF = BIO_CodigoBarra(PedNum, "y")
                    If CodBarraF <> "" Then Hecho = SendCmdToLast(CodBarraF, 50)
                End If
            End If

            ' The global discount uses "GP-*" and the surcharge uses "GP+*", with the same
            ' two-decimal invariant format as the row discount. For example, prdes 5 sends
            ' "GP-*5.00". Either failure cancels the document.
            If prdes > 0 Then

                Dim desc As String = prdes.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                Hecho = SendCmdToLast("GP-*" & desc, 50)
                System.Threading.Thread.Sleep(100)
                If Not Hecho Then
                    BIO_CancelTR()
                    Return False
                End If

            End If
            If prRec > 0 Then

                Dim prec As String = prRec.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                Hecho = SendCmdToLast("GP+*" & prec, 50)
                System.Threading.Thread.Sleep(100)
                If Not Hecho Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            'EMPIEZAN LINEAS EXTRAS DE LA FACTURA


            If mensajeNuevo.Length > 2 Then
                ' shorti is not set before this point, so trailer lines are numbered from 01,
                ' separately from the header count j3. A message plus a 60-character FisMsgDynamic
                ' use 01, 02 and 03.
                shorti = shorti + 1
                Hecho = SendCmdToLast("i" & Format(shorti, "00") & Left(mensajeNuevo, MaxLengAUX), 50)
            End If

            If FisMsgDynamic.Length > 2 Then
                shorti = shorti + 1
                Hecho = SendCmdToLast("i" & Format(shorti, "00") & Left(FisMsgDynamic.ToString, MaxLengAUX), 50)
                ' A dynamic message longer than 40 characters takes a second numbered line,
                ' starting at character 41.
                If FisMsgDynamic.Length > MaxLengAUX Then shorti = shorti + 1 : Hecho = SendCmdToLast("i" & Format(shorti, "00") & Mid(FisMsgDynamic.ToString, MaxLengAUX + 1, MaxLengAUX), 50)
            End If

            ' Under Fis8 one more trailer line carries the text ColetillaTasaCambioFiscal builds
            ' from MontoApagar, cut to 40 characters.
            If Fis8 Then
                shorti = shorti + 1
                Hecho = SendCmdToLast("i" & Format(shorti, "00") & Left(ColetillaTasaCambioFiscal(MontoApagar, 0), MaxLengAUX), 50)
            End If

            ' Receives the current trailer count so its payment detail lines can follow the
            ' numbered messages.
            BIO_ExtraDatosdePagos(MontosPagadosDet, shorti)

            ' A credit sale with no IGTF amount sends only "109". A credit sale with IGTF, and
            ' every cash sale, goes through BIO_MediosdePagos with the paid amounts and details.
            If Cond_pago Then
                'PROCEDIMIENTO DE DATOS POR SI FUERA DE PAGO DE CONTADO Y PAGO CON DOLARES
                If NmontoIGTF > 0 Then
                    '109|n|nnn|MP etc 
                    Hecho = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    System.Threading.Thread.Sleep(100)
                Else
                    'SI NO TIENE IGTF CREDITO SIMPLE SIN IGTF
                    Hecho = SendCmdToLast("109", 50)
                    System.Threading.Thread.Sleep(100)
                End If

            Else

                Hecho = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                System.Threading.Thread.Sleep(100)
            End If
            ' A payment step failure cancels immediately, unlike the "199" step below.
            If Not Hecho Then
                BIO_CancelTR()
                Return False
            End If
            ' When "199" is not sent, Hecho still holds the successful payment result, so PFNerror
            ' is left as it was.
            If VlFlag50 = 1 Then Hecho = SendCmdToLast("199", 50)
            If Not Hecho Then PFNerror = True
            Thread.Sleep(200)


            ' The result depends on PFNerror. A failed text, lot, serial or barcode line sets
            ' only Hecho, so it does not make the method return False.
            If Not PFNerror Then
                BIO_Closeport()
                Return True
            Else
                ' On a late failure the document is cancelled only if the port status check
                ' returns True, and the port is not closed in this branch.
                If BIO_GetReadStatus() Then
                    BIO_CancelTR()
                End If
                Return False
            End If
        Catch ex As Exception
            ' Any exception shows a message box, cancels the document and leaves PFNerror True for
            ' later callers.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Builds and prints one credit note with the same grid columns and step order as the invoice.
    ''' It adds the affected document number (nota1), the printer serial (serialprt1) and the date
    ''' (nota2) to the header. It has no order, transport or condition lines, no per-row barcodes,
    ''' no coupon line and no dynamic or exchange-rate trailers. Every parameter is required.
    ''' </summary>
    Friend Function BIO_LegNotaCr812(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, _
                                     ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, _
                                     ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, _
                                     ByVal FechaEmite As String, ByVal FechaVence As String, _
                                     ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, _
                                     ByVal MontosPagados() As Double, _
                                     ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, _
                                     ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, _
                                     ByVal NmontoIGTF As Double) As Boolean
        'Facturar (Nota de Crédito)
        Dim Hecho As Boolean
        Dim ConsEsc As Integer
        Dim byte_cant As Long, TotalMas As Double

        Dim DescuentoTot As Boolean
        Dim consDes As Integer, consFP As Integer, consPV As Integer 'para distribucion de Descuentos y Pagos
        Dim ConsZ As Integer, ConsAMRE As Integer

        Dim dvg_rec As System.Windows.Forms.DataGridView = Obji
        Dim RowsCount As Integer

        Dim TotalWork As Double
        Dim mpreciounit As Double
        Dim cantidad As Double
        Dim tasa As String

        Dim Intentos As Boolean
        Dim r As Double
        Dim CntLinxFac As Integer
        Dim i As Integer, shorti As Short, shortj As Short
        Dim strcobrodeiva As Char
        Dim lenLinea As Integer
        Dim nombrePrt As String
        Dim MensMaxFac As Integer
        Dim lenLinPrint As Integer = 127
        Dim SpaceCmd As String = "C+"
        Dim logtmp As Boolean

        ' Uses the same port check and reopen sequence as the invoice, and cancels before sending
        ' anything if both checks fail.
        BIO_Iniciopts()
        'validamos que los puertos esten habilitados
        If BIO_GetReadStatus() Then
            PFNerror = True
            Thread.Sleep(100)

            BIO_IniciarPuertosInForze()
            If BIO_GetReadStatus() Then
                PFNerror = True
            Else
                PFNerror = False
            End If

        Else
            PFNerror = False
        End If

        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If
        BIO_Checkflagf21()
        Thread.Sleep(50)

        Intentos = False
        r = 0
        CntLinxFac = 0

        Try

            'carga los datos de Cliente y Documento planilla y venta (Ped. VenN.)
            Dim MaxLengAUX As Integer = 40
            ' Empty or Nothing values are replaced by "No Aplica", so the name and ID commands are
            ' always sent.
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"

            ' The name goes first here, and the ID is cut to 30 characters instead of 40. Either
            ' failure cancels the document at once.
            Hecho = SendCmdToLast("iS*" & Left(clinti, MaxLengAUX), 50)
            If Not Hecho Then
                BIO_CancelTR()
                Return False
            End If

            Hecho = SendCmdToLast("iR*" & Left(cii, 30), 50)
            If Not Hecho Then
                BIO_CancelTR()
                Return False
            End If

            ' Failures of the three document reference commands only set PFNerror. The cancel
            ' happens at the check just before the items.
            If serialprt1 = "" Then serialprt1 = "No Aplica"
            'Nro de doc afectado, seri3
            Hecho = SendCmdToLast("iF*" & Left(nota1, 15), 50)
            If Not Hecho Then PFNerror = True

            'seri2 serial 32 digitos
            Hecho = SendCmdToLast("iI*" & Left(serialprt1, 32), 50)
            If Not Hecho Then PFNerror = True

            'fecha emision f
            Hecho = SendCmdToLast("iD*" & Left(nota2, 6) & Right(nota2, 2), 50)
            If Not Hecho Then PFNerror = True

            ' Header numbering starts again from 01 for the address and phone lines.
            Dim shortj3 As Short = 0
            If diri <> Nothing Then
                shortj3 = shortj3 + 1 : Hecho = SendCmdToLast("i" & Format(shortj3, "00") & Left(diri, MaxLengAUX), 50)
                If diri.Length > MaxLengAUX Then shortj3 = shortj3 + 1 : Hecho = SendCmdToLast("i" & Format(shortj3, "00") & Mid(diri, MaxLengAUX + 1, MaxLengAUX), 50)
            End If

            Dim tel_cli As String = ""

            If tili <> Nothing Then tel_cli = tel_cli + "Tlf: " & tili & " "
            If OperadorDiariodeTurno <> "" Then tel_cli = tel_cli & "Operador: " & OperadorDiariodeTurno

            If tel_cli <> "" Then shortj3 = shortj3 + 1 : Hecho = SendCmdToLast("i" & Format(shortj3, "00") & Left(tel_cli, MaxLengAUX), 50)

            System.Threading.Thread.Sleep(50)
            'CARGA DE ITEMS

            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If

            ' The tax code, row discount and description prefix are derived exactly as in the
            ' invoice.
            For RowsCount = 0 To dvg_rec.Rows.Count - 1
                'obtenemos la cantidad de elementos multiplicado por el vlbc, para obtener total de fila

                If dvg_rec.Item(5, RowsCount).Value = DevTaxNameSTR(0) Then
                    strcobrodeiva = "0"
                ElseIf dvg_rec.Item(5, RowsCount).Value = DevTaxNameSTR(1) Then
                    strcobrodeiva = "1"
                ElseIf dvg_rec.Item(5, RowsCount).Value = DevTaxNameSTR(2) Then
                    strcobrodeiva = "2"
                ElseIf dvg_rec.Item(5, RowsCount).Value = DevTaxNameSTR(3) Then
                    strcobrodeiva = "3"
                ElseIf dvg_rec.Item(5, RowsCount).Value = DevTaxNameSTR(5) Then
                    strcobrodeiva = "4" 'tipo extento
                Else
                    strcobrodeiva = "0"
                End If

                r = 0
                If IsNumeric(dvg_rec.Item(16, RowsCount).Value) Then r = CDbl(dvg_rec.Item(16, RowsCount).Value)

                mpreciounit = CDbl(dvg_rec.Item(3, RowsCount).Value)
                TotalWork = CDbl(mpreciounit * CDbl(dvg_rec.Item(0, RowsCount).Value))

                Dim pdctoAUX As String
                pdctoAUX = dvg_rec.Item(2, RowsCount).Value

                If Fis1 Then pdctoAUX = "|" & dvg_rec.Item(1, RowsCount).Value.ToString & "|" & dvg_rec.Item(2, RowsCount).Value

                'FisPrinter.G1 Item.Item QtyCajas Price TasaNo TasaVal TotalItem 
                'DescItem

                Dim ln1 As String = ""
                ' A zero or negative quantity prints no item line or discount here. The row's lot,
                ' warranty and serial lines are still sent.
                If CDbl(dvg_rec.Item(0, RowsCount).Value) <= 0 Then

                Else
                    Dim price As String = mpreciounit.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    Dim Qty As String = CDbl(dvg_rec.Item(0, RowsCount).Value).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)
                    ln1 = "G" & SpaceCmd & strcobrodeiva & price & "||" & Qty & "||" & Left(ReemP(pdctoAUX), lenLinPrint)

                    ' After a failed send the line is sent again after each 70 ms pause, up to 15
                    ' times.
                    Dim xxc As Integer = 0
                    Hecho = SendCmdToLast(ln1, 50)
                    Do
                        Thread.Sleep(70)
                        xxc = xxc + 1
                        If Hecho = False Then Hecho = SendCmdToLast(ln1, 50)
                    Loop Until Hecho = True Or xxc = 15 'envio correcto o

                    If xxc = 15 And Hecho = False Then
                        ' Before cancelling, the row's price times quantity is stored in
                        ' TotalWorkBs. For example, 12.50 × 2 stores 25.
                        TotalWorkBs = TotalWork

                        Hecho = BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If

                End If
                ' As in the invoice, a discount is sent only for rows with a positive quantity,
                ' and its failure cancels the document.
                If r > 0 And CDbl(dvg_rec.Item(0, RowsCount).Value) > 0 Then
                    Dim desc As String = r.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    Hecho = SendCmdToLast("GP" & "-*" & desc, 50)
                    System.Threading.Thread.Sleep(50)
                    If Not Hecho Then
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                ' Continuation, lot, warranty and serial lines follow the same rules as in the
                ' invoice. The serial list also skips its last '#' piece.
                If Fis3 And pdctoAUX.Length > lenLinPrint Then
                    Hecho = SendCmdToLast("@" & Mid(pdctoAUX, lenLinPrint + 1, lenLinPrint), 50)
                End If

                If Fis7 And CStr(dvg_rec.Item(18, RowsCount).Value) <> "" And CStr(dvg_rec.Item(19, RowsCount).Value) <> "" Then
                    Dim lnNro_Lote As String = "Lote # " & dvg_rec.Item(18, RowsCount).Value & "-" & dvg_rec.Item(19, RowsCount).Value
                    Hecho = SendCmdToLast("@" & Left(lnNro_Lote, lenLinPrint), 50)
                End If

                If Fis2 And dvg_rec.Item(7, RowsCount).Value <> Nothing Then
                    Hecho = SendCmdToLast("@ " & "Garantia: " & Left(dvg_rec.Item(7, RowsCount).Value, lenLinPrint - 11), 50)
                End If

                If Trim(dvg_rec.Item(10, RowsCount).Value) <> "" And Not PREPARAsERIAL Then
                    Dim serialesSARY() As String
                    Dim LinLength As Integer = 0
                    Dim K As Integer

                    serialesSARY = Split(dvg_rec.Item(10, RowsCount).Value, "#")
                    ' Pauses are 20 ms per serial here, shorter than the invoice's 50 ms.
                    For K = LBound(serialesSARY) To UBound(serialesSARY) - 1
                        Hecho = SendCmdToLast("@" & Left("S/N: " & serialesSARY(K), lenLinPrint), 50)
                        System.Threading.Thread.Sleep(20)
                    Next
                End If
            Next
            ' Sends "3" after the last row, and its failure cancels.
            Hecho = SendCmdToLast("3", 50)
            System.Threading.Thread.Sleep(50)
            If Not Hecho Then
                BIO_CancelTR()
                Return False
            End If

            If Fis5 Then
                If SIcodigobarra Then
                    Dim CodBarraF As String
                    CodBarraF = BIO_CodigoBarra(PedNum, "y")
                    If CodBarraF <> "" Then Hecho = SendCmdToLast(CodBarraF, 50)
                End If
            End If

            ' Global discount and surcharge use the same commands as the invoice, with 50 ms
            ' pauses instead of 100 ms.
            If prdes > 0 Then

                Dim desc As String = prdes.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                Hecho = SendCmdToLast("GP-*" & desc, 50)
                System.Threading.Thread.Sleep(50)
                If Not Hecho Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            If prRec > 0 Then

                Dim prec As String = prRec.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                Hecho = SendCmdToLast("GP+*" & prec, 50)
                System.Threading.Thread.Sleep(50)
                If Not Hecho Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' shorti starts from zero, so this message, if any, takes trailer number 01. No
            ' payment detail lines are added before payment here.
            If mensajeNuevo.Length > 2 Then
                shorti = shorti + 1
                Hecho = SendCmdToLast("i" & Format(shorti, "00") & Left(mensajeNuevo, MaxLengAUX), 50)
            End If
            ' Uses the same payment choice as the invoice: "109" alone only for credit without
            ' IGTF, and BIO_MediosdePagos otherwise.
            If Cond_pago Then
                'PROCEDIMIENTO DE DATOS POR SI FUERA DE PAGO DE CONTADO Y PAGO CON DOLARES
                If NmontoIGTF > 0 Then
                    '109|n|nnn|MP etc 
                    Hecho = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    Thread.Sleep(50)
                Else
                    'SI NO TIENE IGTF CREDITO SIMPLE SIN IGTF
                    Hecho = SendCmdToLast("109", 50)
                    Thread.Sleep(50)
                End If
            Else

                Hecho = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                Thread.Sleep(50)
            End If
            If Not Hecho Then
                BIO_CancelTR()
                Return False
            End If
            ' A failed "199" only sets PFNerror, which then sends the method down the late-failure
            ' branch.
            If VlFlag50 = 1 Then Hecho = SendCmdToLast("199", 50)
            If Not Hecho Then PFNerror = True

            ' As in the invoice, PFNerror decides the result.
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
            ' Any exception shows the same message, cancels and sets PFNerror.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

End Class
