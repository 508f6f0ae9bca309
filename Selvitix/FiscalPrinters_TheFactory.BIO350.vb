' Prints two fiscal documents on the BIO 350 printer, a sale invoice and a credit note, from the
' rows of a DataGridView, sending one text command at a time through SendCmdToLast. Both functions
' run in the same order: status read, numbered header lines ("i" plus a two-digit counter), one
' command per grid row with optional discount and extra "@" text lines, a "3" command, optional
' document discount and surcharge, trailer lines, then either "109" or the payment media from
' BIO_MediosdePagos. PFNerror is shared state: it is set by the opening status read, checked
' before items and at the end, and set True by the exception handler. Each failure path calls
' BIO_CancelTR and returns False; success closes the port with BIO_Closeport and returns True.
Partial Public Class FiscalPrinters_TheFactory
#Region "Bioalarma_Biosmart 350_Venezuela Legal"
    ''' <summary>
    ''' Obji must be a DataGridView whose columns are read by index: 0 quantity, 1 code, 2
    ''' description, 3 unit price, 5 tax name, 7 warranty, 10 serials, 16 item discount rate, 18 and
    ''' 19 lot parts. True is returned only when the payment step succeeds and PFNerror is still
    ''' False at the end.
    ''' </summary>
    Friend Function BIO_350_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, Optional ByVal nota1 As String = "", Optional ByVal nota2 As String = "", Optional ByVal CuponDesc As String = "") As Boolean
        Dim Grid1 As DataGridView = CType(Obji, DataGridView)
        Dim GrabarFS As Boolean
        Dim i As Double, tasaiva As Double
        Dim siva As Char
        Dim intento As Integer, msgError As String = ""
        ' longDesc (37) caps item descriptions and "@" text lines; longCli (56) caps the numbered
        ' "i" header and trailer lines.
        Dim longDesc As Integer = 37
        ' Header line counter; each "i" command carries it as two digits, so the third header line
        ' goes out as "i03...".
        Dim cantRecLines As Short
        Dim cantMsgLines As Short
        Dim tasacambioF As Double
        BIO_Iniciopts()
        ' A pending printer error read here cancels before anything is printed; a clean read
        ' clears PFNerror left from an earlier document.
        PFNerror = BIO_GetReadStatus()
        BIO_Checkflagf21()
        Threading.Thread.Sleep(20)
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If

        Try
            Dim longCli As Integer = 56
            ' VB compares a Nothing string as equal to "", so the whole client block is skipped
            ' when either the name or the ID is empty or Nothing.
            If clinti <> Nothing And cii <> Nothing Then
                cantRecLines += 1
                ' The ID line is IDpais, a space and cii, cut to 30 characters.
                GrabarFS = SendCmdToLast("i" & Format(cantRecLines, "00") & Left(IDpais.ToString & " " & cii, 30), 50)
                If GrabarFS = False Then
                    BIO_CancelTR()
                    Return False
                End If
                cantRecLines += 1
                ' The name is cut to 47 characters so that, after the 9-character "CLIENTE: "
                ' prefix, the line fits 56; a 60-character name prints characters 1-47 here and
                ' 48-60 on the next line.
                GrabarFS = SendCmdToLast("i" & Format(cantRecLines, "00") & Left("CLIENTE: " & Left(UCase(clinti), longCli - 9), longCli), 50)
                If GrabarFS = False Then
                    BIO_CancelTR()
                    Return False
                End If
                If clinti.Length > longCli - 9 Then
                    cantRecLines += 1
                    GrabarFS = SendCmdToLast("i" & Format(cantRecLines, "00") & Mid(UCase(clinti), longCli - 9 + 1, longCli), 50)
                End If

                If diri <> Nothing Then
                    cantRecLines += 1
                    GrabarFS = SendCmdToLast("i" & Format(cantRecLines, "00") & Left(diri, longCli), 50)
                    ' An address longer than 56 characters continues with characters 57-112 on a
                    ' second line; anything past 112 is not printed.
                    If diri.Length > longCli Then
                        cantRecLines += 1
                        GrabarFS = SendCmdToLast("i" & Format(cantRecLines, "00") & Mid(diri, longCli + 1, longCli), 50)
                    End If
                End If
                If tili <> Nothing Then
                    cantRecLines += 1
                    GrabarFS = SendCmdToLast("i" & Format(cantRecLines, "00") & Left("Tlf: " & tili, longCli), 50)
                End If
            End If
            Dim uncmsg As String = ""
            ' The order number part is cut to 19 characters and followed by two spaces; the vendor
            ' part, cut to 37, is added only when the vendor name is longer than 2 characters.
            uncmsg = Left("Pedido: " & PedNum, 19) & "  "
            If vendedor.Length > 2 Then
                uncmsg = uncmsg & Left("Vend: " & vendedor, longCli - 19)
            End If

            cantRecLines += 1
            GrabarFS = SendCmdToLast("i" & Format(cantRecLines, "00") & Left(uncmsg, longCli), 50)

            uncmsg = ""
            ' The packages part is cut to 15 characters plus a space and the transport part to 40,
            ' so both fit one 56-character line.
            If CajasBul <> Nothing Then uncmsg = Left("Bultos: " & CajasBul, 15) & " "
            If Transporte <> "" Then uncmsg = uncmsg & Left("Transp: " & Transporte, longCli - 16)
            ' The length test is passed only when at least one of the two parts was added above.
            If uncmsg.Length > 1 Then
                cantRecLines += 1
                GrabarFS = SendCmdToLast("i" & Format(cantRecLines, "00") & Left(uncmsg, longCli), 50)
            End If
            ' The credit or cash line is sent only while fewer than 9 header lines have been
            ' numbered; with Cond_pago it reads "VENTA A CREDITO, Vence: " plus FechaVence.
            If cantRecLines < 9 Then
                cantRecLines += 1
                GrabarFS = SendCmdToLast("i" & Format(cantRecLines, "00") & Left(uncmsg, longCli), 50)
                If Cond_pago = True Then
                    GrabarFS = SendCmdToLast("i" & Format(cantRecLines, "00") & Left("VENTA A CREDITO, Vence: " & FechaVence, longCli), 50)
                Else
                    GrabarFS = SendCmdToLast("i" & Format(cantRecLines, "00") & Left("VENTA DE CONTADO", longCli), 50)
                End If

            End If
            Threading.Thread.Sleep(50)
            ' A PFNerror already set at this point cancels the document before any item is sent.
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If
            For fila1 As Integer = 0 To Grid1.Rows.Count - 1
                ' The tax name in column 5 is matched against DevTaxNameSTR to pick the first
                ' character of the item command: index 0 or no match gives a space, 1 gives "!", 2
                ' a double quote, and 3, 4 and 5 all give "#".
                If Grid1.Item(5, fila1).Value = DevTaxNameSTR(0) Then
                    siva = " "
                ElseIf Grid1.Item(5, fila1).Value = DevTaxNameSTR(1) Then
                    siva = "!"
                ElseIf Grid1.Item(5, fila1).Value = DevTaxNameSTR(2) Then
                    siva = Chr(34)

                ElseIf Grid1.Item(5, fila1).Value = DevTaxNameSTR(3) Then
                    siva = "#"

                ElseIf Grid1.Item(5, fila1).Value = DevTaxNameSTR(4) Then
                    siva = "#"

                ElseIf Grid1.Item(5, fila1).Value = DevTaxNameSTR(5) Then
                    siva = "#"

                Else
                    siva = " "
                End If
                ' When the cell isn't numeric, tasaiva is 0 and no percentage is sent for that
                ' row.
                If IsNumeric(Grid1.Item(16, fila1).Value) Then tasaiva = CDbl(Grid1.Item(16, fila1).Value) Else tasaiva = 0

                ' i is price times quantity; it is only stored, in TotalWorkBs, when an item fails
                ' after all retries.
                Dim Cando As Double = CDbl(Grid1.Item(3, fila1).Value)
                i = CDbl(Cando * CDbl(Grid1.Item(0, fila1).Value))
                Dim Nombre1 As String = Grid1.Item(2, fila1).Value
                ' With Fis1 the description becomes code, a dash and description, e.g.
                ' "A12-TORNILLO".
                If Fis1 Then Nombre1 = Grid1.Item(1, fila1).Value.ToString & "-" & Grid1.Item(2, fila1).Value
                ' A row with quantity zero or less is printed as a plain "@" text line holding
                ' just the name.
                If CDbl(Grid1.Item(0, fila1).Value) <= 0 Then
                    GrabarFS = SendCmdToLast("@" & Left(Nombre1, longDesc), 50)
                Else
                    ' Both numbers are formatted and then stripped of "," and ".", so the format
                    ' fixes the implied decimals whatever the culture: quantity 2.5 becomes
                    ' "00002.500" and then "00002500".
                    Dim costPri As String = Replace(Replace(Format(Cando, IdBsFormat), ",", ""), ".", "")
                    Dim cant As String = Replace(Replace(Format(CDbl(Grid1.Item(0, fila1).Value), "00000.000"), ",", ""), ".", "")
                    Dim intentos As Integer = 0
                    ' Command layout: tax character, price digits, 8 quantity digits, then at most
                    ' 37 characters of the name after ReemP.
                    Dim Txcad = siva & costPri & cant & Left(ReemP(Nombre1), longDesc)
                    GrabarFS = SendCmdToLast(Txcad, 50)
                    ' The loop always waits at least once and resends only while the last send
                    ' failed, stopping on success or after 30 passes of 20 ms.
                    Do
                        Threading.Thread.Sleep(20)
                        intentos += 1
                        If GrabarFS = False Then GrabarFS = SendCmdToLast(Txcad, 50)
                    Loop Until GrabarFS Or intentos = 30
                    ' After 30 failed passes the line total is kept in TotalWorkBs, the status is
                    ' read and the whole document is cancelled.
                    If intentos >= 30 And GrabarFS = False Then
                        TotalWorkBs = i
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                ' Column 16 is sent as a percentage discount ("p-") on the item just printed; 5
                ' goes out as "0500" and 5.5 as "0550", whatever the culture's separator. A text
                ' row sends none.
                If tasaiva > 0 And CDbl(Grid1.Item(0, fila1).Value) > 0 Then
                    Dim impciva As String = Format(tasaiva, "00.00")
                    GrabarFS = SendCmdToLast("p-" & Replace(Replace(impciva, ",", ""), ".", ""), 50)
                    Threading.Thread.Sleep(50)
                    If GrabarFS = False Then
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                ' With Fis3, characters 38-74 of a long name go out on one extra "@" line;
                ' anything past 74 is not printed.
                If Fis3 And Nombre1.Length > longDesc Then
                    GrabarFS = SendCmdToLast("@" & Mid(Nombre1, longDesc + 1, longDesc), 50)
                End If
                ' The lot line needs both columns 18 and 19 filled and reads "Lote # " plus both
                ' parts joined by a dash.
                If Fis7 And CStr(Grid1.Item(18, fila1).Value) <> "" And CStr(Grid1.Item(19, fila1).Value) <> "" Then
                    Dim LoteTxto As String = "Lote " & "# " & Grid1.Item(18, fila1).Value & "-" & Grid1.Item(19, fila1).Value
                    GrabarFS = SendCmdToLast("@" & Left(LoteTxto, longDesc), 50)
                End If
                ' The warranty text from column 7 is cut to 26 characters so that "@ Garantia: "
                ' plus it stays within the limit.
                If Fis2 And Grid1.Item(7, fila1).Value <> Nothing Then
                    GrabarFS = SendCmdToLast("@ " & ("Garantia: " & Left(Grid1.Item(7, fila1).Value, longDesc - 11)), 50)
                End If

                ' Serials in column 10 are split on "#" and the loop stops before the last piece,
                ' so "A1#B2#" prints A1 and B2, while "A1#B2" prints only A1; nothing is printed
                ' while PREPARAsERIAL is True.
                If Trim(Grid1.Item(10, fila1).Value) <> "" And PREPARAsERIAL = False Then
                    Dim serialParts As String()
                    serialParts = Split(Grid1.Item(10, fila1).Value, "#")
                    For I2 As Integer = LBound(serialParts) To UBound(serialParts) - 1
                        GrabarFS = SendCmdToLast("@" & Left("S/N: " & serialParts(I2), longDesc), 50)
                        Threading.Thread.Sleep(20)
                    Next
                End If
                If SIcodigobarra Then
                    ' The per-item barcode needs SIcodigobarra, Fis6 and a positive CodPartfis; an
                    ' empty string from BIO_CodigoBarra sends nothing.
                    If Fis6 And CodPartfis > 0 Then
                        Dim CodeBarra = BIO_CodigoBarra(PrepareCodeClic(Grid1.Item(1, fila1).Value, Grid1.Item(0, fila1).Value, PedNum, fila1), "Y")
                        If CodeBarra <> "" Then GrabarFS = SendCmdToLast(CodeBarra, 50)
                    End If
                End If
            Next
            ' CuponDesc is split on "|" and fields 1 and 2 are printed, so it needs at least three
            ' fields: "x|10%|VERANO" prints "*** DCTO 10% - VERANO ***", cut to 37 characters.
            If CuponDesc <> "" Then
                Dim cuponParts As String()
                cuponParts = Split(CuponDesc, "|")
                GrabarFS = SendCmdToLast("@" & Left(("*** DCTO " & cuponParts(1) & " - " & cuponParts(2) & " ***"), longDesc), 50)
            End If
            ' "3" is sent once, after the last item and before the whole-document discount and
            ' surcharge; its failure cancels the document.
            GrabarFS = SendCmdToLast("3", 50)
            Threading.Thread.Sleep(10)
            If GrabarFS = False Then
                BIO_CancelTR()
                Return False
            End If
            ' With Fis5 and SIcodigobarra, a barcode built from PedNum with "y" follows the "3"
            ' command.
            If Fis5 Then
                If SIcodigobarra Then
                    Dim CodeBarra = BIO_CodigoBarra(PedNum, "y")
                    If CodeBarra <> "" Then GrabarFS = SendCmdToLast(CodeBarra, 50)
                End If
            End If
            ' The document discount (prdes) and surcharge (prRec) use the same four-digit encoding
            ' as item discounts, "p-" and "p+": 10 goes out as "1000".
            If prdes > 0 Then
                Dim impcivailrdes As String = Format(prdes, "00.00")
                GrabarFS = SendCmdToLast("p-" & Replace(Replace(impcivailrdes, ",", ""), ".", ""), 50)
                Threading.Thread.Sleep(50)
                If GrabarFS = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            If prRec > 0 Then
                Dim impcivailrRec As String = Format(prRec, "00.00")
                GrabarFS = SendCmdToLast("p+" & Replace(Replace(impcivailrRec, ",", ""), ".", ""), 50)
                Threading.Thread.Sleep(50)
                If GrabarFS = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' Trailer lines use their own counter, so numbering restarts at "i01" after the items;
            ' mensajeNuevo is printed only when it is longer than 2 characters.
            If mensajeNuevo.Length > 2 Then
                cantMsgLines += 1
                GrabarFS = SendCmdToLast("i" & Format(cantMsgLines, "00") & Left(mensajeNuevo, longCli), 50)
            End If
            If FisMsgDynamic.Length > 2 Then
                cantMsgLines += 1
                GrabarFS = SendCmdToLast("i" & Format(cantMsgLines, "00") & Left(FisMsgDynamic.ToString, longCli), 50)
                ' FisMsgDynamic continues on a second line from character 57 when it is longer
                ' than 56.
                If FisMsgDynamic.Length > longCli Then
                    cantMsgLines += 1
                    GrabarFS = SendCmdToLast("i" & Format(cantMsgLines, "00") & Mid(FisMsgDynamic.ToString, longCli + 1, longCli), 50)
                End If
            End If
            ' With Fis8 one more trailer line holds the text from ColetillaTasaCambioFiscal for
            ' MontoApagar.
            If Fis8 Then
                cantMsgLines += 1
                GrabarFS = SendCmdToLast("i" & Format(cantMsgLines, "00") & Left(ColetillaTasaCambioFiscal(MontoApagar, 0), longCli), 50)
            End If
            ' A credit sale sends "109" and no payment lines; a cash sale hands the paid amounts
            ' to BIO_MediosdePagos.
            If Cond_pago Then
                GrabarFS = SendCmdToLast("109", 50)
                Threading.Thread.Sleep(50)
            Else
                ' A failed payment, like a failed "109", cancels the receipt.
                GrabarFS = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                Threading.Thread.Sleep(50)
            End If
            If GrabarFS = False Then
                BIO_CancelTR()
                Return False
            End If
            ' When PFNerror is set at the end, the status is read again and BIO_CancelTR runs only
            ' if that read also reports an error; the port is not closed on this path.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return False
            End If


        Catch ex As Exception
            ' Any exception, such as a non-numeric price or quantity cell or a CuponDesc with
            ' fewer than three fields, ends here: the user is told, the document is cancelled and
            ' PFNerror stays True.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints a credit note from the same grid columns and in the same order as BIO_350_Legal, with
    ''' these differences: items start with "d" and a digit tax code, the header adds the affected
    ''' invoice (nota1, nota2) and the printer serial serialprt1 instead of order, vendor and
    ''' transport lines, and no per-item barcode, coupon, FisMsgDynamic or Fis8 line is printed.
    ''' </summary>
    Friend Function BIO_350_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        Dim Grid1 As DataGridView = CType(Obji, DataGridView)
        Dim GrabarFS As Boolean
        Dim i As Double
        Dim tasaiva As Double
        Dim siva As Char
        Dim intento As Integer, msgError As String = ""
        Dim longDesc As Integer = 37, sCmdd As String = "d"

        BIO_Iniciopts()
        ' As in the invoice, an error flagged by this opening status read cancels before anything
        ' is printed.
        PFNerror = BIO_GetReadStatus()
        BIO_Checkflagf21()
        Threading.Thread.Sleep(20)
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If
        Try
            Dim longCli As Integer = 56
            Dim cantRecLines As Short
            ' The client header is built the same way as in the invoice, skipped when either the
            ' name or the ID is empty.
            If clinti <> Nothing And cii <> Nothing Then
                cantRecLines += 1
                GrabarFS = SendCmdToLast("i" & Format(cantRecLines, "00") & Left(IDpais.ToString & " " & cii, 30), 50)
                If GrabarFS = False Then
                    BIO_CancelTR()
                    Return False
                End If
                cantRecLines += 1
                GrabarFS = SendCmdToLast("i" & Format(cantRecLines, "00") & Left("CLIENTE: " & Left(UCase(clinti), longCli - 9), longCli), 50)
                If GrabarFS = False Then
                    BIO_CancelTR()
                    Return False
                End If
                If clinti.Length > longCli - 9 Then
                    cantRecLines += 1
                    GrabarFS = SendCmdToLast("i" & Format(cantRecLines, "00") & Mid(UCase(clinti), longCli - 9 + 1, longCli), 50)
                End If

                If diri <> Nothing Then
                    cantRecLines += 1
                    GrabarFS = SendCmdToLast("i" & Format(cantRecLines, "00") & Left(diri, longCli), 50)
                    If diri.Length > longCli Then
                        cantRecLines += 1
                        GrabarFS = SendCmdToLast("i" & Format(cantRecLines, "00") & Mid(diri, longCli + 1, longCli), 50)
                    End If
                End If
                If tili <> Nothing Then
                    cantRecLines += 1
                    GrabarFS = SendCmdToLast("i" & Format(cantRecLines, "00") & Left("Tlf: " & tili, longCli), 50)
                End If
            End If

            'factura afectada

            cantRecLines += 1
            ' The affected invoice and printer lines are always sent, with no 9-line cap, e.g.
            ' "Factura Afec: 000123 - Fecha 01/02" cut to 56 characters.
            GrabarFS = SendCmdToLast("i" & Format(cantRecLines, "00") & Left("Factura Afec: " & nota1 & " - Fecha " & nota2, longCli), 50)
            cantRecLines += 1
            GrabarFS = SendCmdToLast("i" & Format(cantRecLines, "00") & Left("Impresora: " & serialprt1, longCli), 50)

            Threading.Thread.Sleep(50)
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If
            For fila1 As Integer = 0 To Grid1.Rows.Count - 1
                ' Credit-note items use "d" plus a digit instead; a name matching none of indexes
                ' 0 to 5 gets "0".
                If Grid1.Item(5, fila1).Value = DevTaxNameSTR(0) Then
                    siva = "0"
                ElseIf Grid1.Item(5, fila1).Value = DevTaxNameSTR(1) Then
                    siva = "1"
                ElseIf Grid1.Item(5, fila1).Value = DevTaxNameSTR(2) Then
                    siva = "2"

                ElseIf Grid1.Item(5, fila1).Value = DevTaxNameSTR(3) Then
                    siva = "3"

                ElseIf Grid1.Item(5, fila1).Value = DevTaxNameSTR(4) Then
                    siva = "3"

                ElseIf Grid1.Item(5, fila1).Value = DevTaxNameSTR(5) Then
                    siva = "3"
                Else
                    siva = "0"
                End If
                ' A non-numeric column 16 gives a rate of 0, so no "p-" is sent for that row.
                If IsNumeric(Grid1.Item(16, fila1).Value) Then tasaiva = CDbl(Grid1.Item(16, fila1).Value) Else tasaiva = 0

                Dim Cando As Double = CDbl(Grid1.Item(3, fila1).Value)
                i = CDbl(Cando * CDbl(Grid1.Item(0, fila1).Value))

                Dim Nombre1 As String = Grid1.Item(2, fila1).Value
                If Fis1 Then Nombre1 = Grid1.Item(1, fila1).Value.ToString & "-" & Grid1.Item(2, fila1).Value
                ' Rows with quantity zero or less send no item line or discount, but their lot,
                ' warranty and serial lines still follow.
                If CDbl(Grid1.Item(0, fila1).Value) <= 0 Then
                Else
                    ' Price and quantity are encoded as in the invoice: formatted, then stripped
                    ' of separators, e.g. quantity 2.5 gives "00002500".
                    Dim costPri As String = Replace(Replace(Format(Cando, IdBsFormat), ",", ""), ".", "")
                    Dim cant As String = Replace(Replace(Format(CDbl(Grid1.Item(0, fila1).Value), "00000.000"), ",", ""), ".", "")
                    Dim intentos As Integer = 0
                    ' Unlike the invoice, the command starts with "d" followed by the digit chosen
                    ' above, e.g. "d1" plus price, quantity and name.
                    Dim Txcad = "d" & siva & costPri & cant & Left(ReemP(Nombre1), longDesc)
                    GrabarFS = SendCmdToLast(Txcad, 50)
                    ' Same retry rule as the invoice: up to 30 passes of 20 ms, resending only
                    ' while the last send failed.
                    Do
                        Threading.Thread.Sleep(20)
                        intentos += 1
                        If GrabarFS = False Then GrabarFS = SendCmdToLast(Txcad, 50)
                    Loop Until GrabarFS Or intentos = 30
                    If intentos >= 30 And GrabarFS = False Then
                        TotalWorkBs = i
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                ' Item discounts on a credit note use the same "p-" four-digit encoding, 5 going
                ' out as "0500".
                If tasaiva > 0 And CDbl(Grid1.Item(0, fila1).Value) > 0 Then
                    Dim impciva As String = Format(tasaiva, "00.00")
                    GrabarFS = SendCmdToLast("p-" & Replace(Replace(impciva, ",", ""), ".", ""), 50)
                    Threading.Thread.Sleep(50)
                    If GrabarFS = False Then
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                If Fis3 And Nombre1.Length > longDesc Then
                    GrabarFS = SendCmdToLast("@" & Mid(Nombre1, longDesc + 1, longDesc), 50)
                End If
                If Fis7 And CStr(Grid1.Item(18, fila1).Value) <> "" And CStr(Grid1.Item(19, fila1).Value) <> "" Then
                    Dim LoteTxto As String = "Lote " & "# " & Grid1.Item(18, fila1).Value & "-" & Grid1.Item(19, fila1).Value
                    GrabarFS = SendCmdToLast("@" & Left(LoteTxto, longDesc), 50)
                End If
                If Fis2 And Grid1.Item(7, fila1).Value <> Nothing Then
                    GrabarFS = SendCmdToLast("@ " & ("Garantia: " & Left(Grid1.Item(7, fila1).Value, longDesc - 11)), 50)
                End If

                ' Serials follow the invoice rule: split on "#", the last piece is never printed.
                If Trim(Grid1.Item(10, fila1).Value) <> "" And PREPARAsERIAL = False Then
                    Dim uncmsg As String()
                    uncmsg = Split(Grid1.Item(10, fila1).Value, "#")
                    For I2 As Integer = LBound(uncmsg) To UBound(uncmsg) - 1
                        GrabarFS = SendCmdToLast("@" & Left("S/N: " & uncmsg(I2), longDesc), 50)
                        Threading.Thread.Sleep(20)
                    Next
                End If

            Next

            ' "3" closes the item list before the document discount and surcharge.
            GrabarFS = SendCmdToLast("3", 50)
            Threading.Thread.Sleep(50)
            If GrabarFS = False Then
                BIO_CancelTR()
                Return False
            End If
            If Fis5 Then
                If SIcodigobarra Then
                    Dim CodeBarra = BIO_CodigoBarra(PedNum, "y")
                    If CodeBarra <> "" Then GrabarFS = SendCmdToLast(CodeBarra, 50)
                End If
            End If

            ' prdes and prRec are sent as "p-" and "p+" with the same four-digit encoding; either
            ' failing cancels the credit note.
            If prdes > 0 Then
                Dim impcivailrdes As String = Format(prdes, "00.00")
                GrabarFS = SendCmdToLast("p-" & Replace(Replace(impcivailrdes, ",", ""), ".", ""), 50)
                Threading.Thread.Sleep(50)
                If GrabarFS = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            If prRec > 0 Then
                Dim impcivailrRec As String = Format(prRec, "00.00")
                GrabarFS = SendCmdToLast("p+" & Replace(Replace(impcivailrRec, ",", ""), ".", ""), 50)
                Threading.Thread.Sleep(50)
                If GrabarFS = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            ' The trailer counter starts again at 1, so the message line is "i01" whatever the
            ' header used.
            Dim cantMsgLines As Short
            If mensajeNuevo.Length > 2 Then
                cantMsgLines += 1
                GrabarFS = SendCmdToLast("i" & Format(cantMsgLines, "00") & Left(mensajeNuevo, longCli), 50)
            End If
            If Cond_pago Then
                ' Unlike the invoice, a failed "109" is checked and cancels right here.
                GrabarFS = SendCmdToLast("109", 50)
                Threading.Thread.Sleep(50)
                If GrabarFS = False Then
                    BIO_CancelTR()
                    Return False
                End If
            Else
                ' As in the invoice, a failed payment cancels the credit note immediately.
                Dim yaPago As Boolean = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                If yaPago = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            ' Final step as in the invoice: close the port and return True only when PFNerror is
            ' still False.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return False
            End If

        Catch ex As Exception
            ' Same handler as the invoice: any exception shows the message, cancels the document
            ' and leaves PFNerror True.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function
#End Region
End Class
