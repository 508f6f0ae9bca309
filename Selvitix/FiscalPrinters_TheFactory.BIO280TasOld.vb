' Two routines drive a fiscal printer through SendCmdToLast. Each one builds a single document as
' an ordered stream of text commands from the rows of a DataGridView passed in as Object. Both
' follow the same path: BIO_Iniciopts and a status read, then header lines, one sale command per
' row with its optional discount and '@' comment lines, and the '3' command after the last row.
' After that come an optional barcode, the document discount and surcharge, free-text lines, and
' either '109' or BIO_MediosdePagos before BIO_Closeport. The shared PFNerror field carries the
' error state, and each checked send that fails calls BIO_CancelTR and returns False.
Partial Public Class FiscalPrinters_TheFactory

    ''' <summary>
    ''' Prefixes every sale line with 'd' and uses tax codes '0' to '3'. After the client name and
    ''' ID it sends nota1, serialprt1 and nota2 as 'iF*', 'iI*' and 'iD*' lines. An empty client
    ''' name or ID is printed as 'No Aplica' instead of being left out.
    ''' </summary>
    Friend Function BIO_280_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        ' Grid columns are read by index: 0 is the quantity, 3 the unit price, 5 the tax name, 16
        ' the row discount percent, 2 the item text, and 1, 7, 10, 18 and 19 are optional extra
        ' text. Reordering the grid columns changes what gets printed.
        Dim dgv As DataGridView = CType(Obji, DataGridView)
        ' j1 caps item and '@' comment text at 40 characters, and u_l caps header and message
        ' lines, also at 40 here.
        Dim j1 As Integer = 40

        Dim cmd As String = "d"
        '***********************
        BIO_Iniciopts()
        ' Nothing is sent before this status read. A True result counts as an error, so the
        ' pending transaction is cancelled and False is returned.
        PFNerror = BIO_GetReadStatus()
        BIO_Checkflagf21()
        System.Threading.Thread.Sleep(10)
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If
        Dim MontoBs As Double
        Dim TotalLinea As Double
        Dim tasid As Double
        Dim linea As String
        Dim taxc As Char
        Dim ConSN As Boolean = True
        Try
            Dim u_l As Integer = 40
            Dim count6 As Short
            Dim count7 As Short
            'cabecera
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"

            ' The name is cut to u_l - 13 = 27 characters after the 'iS*' prefix. A refused name
            ' or ID cancels the document at once.
            ConSN = SendCmdToLast("iS*" & Microsoft.VisualBasic.Left(clinti, u_l - 13), 50)
            If Not ConSN Then
                BIO_CancelTR()
                Return False
            End If
            ConSN = SendCmdToLast("iR*" & Microsoft.VisualBasic.Left(cii, 30), 50)
            If Not ConSN Then
                BIO_CancelTR()
                Return False
            End If
            '**********
            If serialprt1 = "" Then serialprt1 = "No Aplica"
            ' A failure on any of these three reference lines only sets PFNerror. They are checked
            ' together with the address and phone lines at the PFNerror test below.
            ConSN = SendCmdToLast("iF*" & Microsoft.VisualBasic.Left(nota1, 15), 50)
            If Not ConSN Then PFNerror = True
            ConSN = SendCmdToLast("iI*" & Microsoft.VisualBasic.Left(serialprt1, 32), 50)
            If Not ConSN Then PFNerror = True
            ' nota2 is reduced to its first six and last two characters, so 'ABCDEFGHIJ' is sent
            ' as 'iD*ABCDEFIJ'. A shorter value such as 'ABCD' gives 'ABCDCD'.
            ConSN = SendCmdToLast("iD*" & Microsoft.VisualBasic.Left(nota2, 6) & Microsoft.VisualBasic.Right(nota2, 2), 50)
            If Not ConSN Then PFNerror = True

            If diri <> Nothing Then
                count6 = count6 + 1
                ' count6 starts at zero, so header text lines go out as 'i01', 'i02' and so on:
                ' address lines first, then the phone.
                ConSN = SendCmdToLast("i" & Format(count6, "00") & Left(diri, u_l), 50)

                ' A second address line is sent only for addresses over 40 characters. Characters
                ' past 80 are never sent.
                If diri.Length > u_l Then
                    count6 = count6 + 1
                    ConSN = SendCmdToLast("i" & Format(count6, "00") & Mid(diri, (u_l + 1), u_l), 50)
                End If
            End If
            'Telefono
            If tili <> Nothing Then
                count6 = count6 + 1
                ' The 'Tlf: ' prefix counts toward the 40-character cut, which leaves room for 35
                ' characters of tili.
                ConSN = SendCmdToLast("i" & Format(count6, "00") & Left("Tlf: " & tili, u_l), 50)
            End If
            System.Threading.Thread.Sleep(50)
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If
            Dim lineas As Integer
            'productos 
            For lineas = 0 To dgv.Rows.Count - 1
                ' The tax name is matched against DevTaxNameSTR in order. Entries 3 and 4 share
                ' code '3', while entry 5 and any unmatched name fall to '0'.
                Select Case dgv(5, lineas).Value
                    Case DevTaxNameSTR(0)
                        taxc = "0"
                    Case DevTaxNameSTR(1)
                        taxc = "1"
                    Case DevTaxNameSTR(2)
                        taxc = "2"
                    Case DevTaxNameSTR(3)
                        taxc = "3"
                    Case DevTaxNameSTR(4)
                        taxc = "3"
                    Case DevTaxNameSTR(5)
                        taxc = "0"
                    Case Else
                        taxc = "0"
                End Select
                ' A non-numeric discount cell counts as 0, so that row gets no 'p-' command.
                If IsNumeric(dgv(16, lineas).Value) Then tasid = dgv(16, lineas).Value Else tasid = 0
                MontoBs = dgv(3, lineas).Value
                ' TotalLinea is used only when the row cannot be sent, to fill TotalWorkBs.
                TotalLinea = (MontoBs * CDbl(dgv(0, lineas).Value))

                'Unidades y Productos
                Dim use_p As String = dgv(2, lineas).Value
                ' With Fis1 the text becomes column 1, then '-', then column 2. The longer result
                ' counts toward the 40-character cut and the Fis3 overflow line.
                If Fis1 Then use_p = dgv(1, lineas).Value.ToString & "-" & dgv(2, lineas).Value

                ' Rows with quantity zero or below send no sale line or discount, but the lot,
                ' warranty and serial commands below still run for them.
                If CDbl(dgv(0, lineas).Value) <= 0 Then
                Else
                    ' Price and quantity are sent as bare digits because both ',' and '.' are
                    ' stripped. A quantity of 2 formats as '00002.000' and is sent as '00002000',
                    ' with three implied decimals. The number of price digits depends on
                    ' IdBsFormat.
                    Dim ivaF As String = Replace(Replace(Format(MontoBs, IdBsFormat), ",", ""), ".", "")
                    Dim cantxm As String = Replace(Replace(Format(CDbl(dgv(0, lineas).Value), "00000.000"), ",", ""), ".", "")
                    ' The command is cmd, the tax code, the price digits, the quantity digits and
                    ' the first 40 characters of the ReemP result. For a quantity of 2 at tax code
                    ' '1' it starts with 'd1', followed by the price digits, then '00002000'.
                    linea = cmd & taxc & ivaF & cantxm & Left(ReemP(use_p), ((j1)))
                    Dim Reenvio As Integer = Nothing
                    ConSN = SendCmdToLast(linea, 50)
                    ' Success leaves after one 20 ms pause; after a failure the line is sent
                    ' again after each 20 ms pause, up to 30 times, then cancels.
                    Do
                        System.Threading.Thread.Sleep(20)
                        Reenvio = Reenvio + 1
                        If ConSN = False Then ConSN = SendCmdToLast(linea, 50)
                    Loop Until ConSN = True Or Reenvio = 30

                    If Reenvio >= 30 And ConSN = False Then
                        ' TotalWorkBs keeps quantity times unit price of the row that could not be
                        ' sent. The status is read before the cancel.
                        TotalWorkBs = TotalLinea
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                'Descuentos
                If tasid > 0 And CDbl(dgv(0, lineas).Value) > 0 Then
                    ' Both separators are stripped, so 5.5 sends "p-0550" in any culture.
                    ' Values of 100 or more add a digit.
                    Dim descTot As String = Format(tasid, "00.00")
                    ConSN = SendCmdToLast("p-" & Replace(Replace(descTot, ",", ""), ".", ""), 50)
                    System.Threading.Thread.Sleep(50)
                    If ConSN = False Then
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                ' With Fis3, item text characters 41 to 80 go on an '@' comment line, and anything
                ' past 80 is not printed. The length test uses use_p as it was before ReemP.
                If Fis3 And use_p.Length > (j1) Then
                    ConSN = SendCmdToLast("@" & Mid(use_p, (j1 + 1), (j1)), 50)
                End If
                '****************Formato nuevo para imprimir lote y codigo###
                If Fis7 And CStr(dgv(18, lineas).Value) <> "" And CStr(dgv(19, lineas).Value) <> "" Then
                    ' Both columns 18 and 19 must be non-empty. They are joined as 'Lote # x-y'
                    ' and cut to 40 characters.
                    Dim lote_cod As String = "Lote # " & dgv(18, lineas).Value & "-" & dgv(19, lineas).Value
                    ConSN = SendCmdToLast("@" & Left(lote_cod, (j1)), 50)
                End If
                If Fis2 And dgv(7, lineas).Value <> Nothing Then
                    ' Warranty text from column 7 is cut to j1 - 11 = 29 characters behind '@
                    ' Garantia: '.
                    ConSN = SendCmdToLast("@ Garantia: " & Left(dgv(7, lineas).Value, (j1 - 11)), 50)
                End If

                If Trim(dgv(10, lineas).Value) <> "" And PREPARAsERIAL = False Then

                    ' Column 10 holds serials split by '#', and the loop stops one piece before
                    ' the end. So 'A#B#' prints A and B, while 'A#B' prints only A. Nothing is
                    ' printed while PREPARAsERIAL is True.
                    Dim array1_sn() As String = Split(dgv(10, lineas).Value, "#")

                    Dim lsl As Integer
                    For lsl = LBound(array1_sn) To UBound(array1_sn) - 1
                        ConSN = SendCmdToLast("@" & Microsoft.VisualBasic.Left("S/N: " & array1_sn(lsl), (j1)), 50)
                        System.Threading.Thread.Sleep(20)
                    Next
                End If
            Next
            'pruebas
            ConSN = SendCmdToLast("3", 50)
            System.Threading.Thread.Sleep(50)
            If ConSN = False Then
                BIO_CancelTR()
                Return False
            End If
            If Fis5 Then
                'SENDING BARCODE
                If SIcodigobarra Then
                    ' The barcode is built from PedNum by BIO_CodigoBarra and sent only when both
                    ' Fis5 and SIcodigobarra are set. An empty result sends nothing, and a failed
                    ' send does not stop the document.
                    Dim d_barra As String = BIO_CodigoBarra(PedNum, "y")
                    If d_barra <> "" Then
                        ConSN = SendCmdToLast(d_barra, 50)
                    End If
                End If
            End If
            '**********
            If (prdes > 0) Then
                '@p - (porcentaje de descuento)
                Dim var_porcentaje As String = Format(prdes, "00.00")
                ' The document discount uses the same encoding as the row discount, so 12 becomes
                ' '12.00' and then 'p-1200'. It follows '3' rather than a sale line.
                ConSN = SendCmdToLast("p-" & Replace(Replace(var_porcentaje, ",", ""), ".", ""), 50)
                System.Threading.Thread.Sleep(50)
                If ConSN = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            If prRec > 0 Then
                '@p+ (porcentaje de recargo)
                Dim var_porcentaje As String = Format(prRec, "00.00")
                ' The surcharge is encoded the same way with 'p+', so 7.25 is sent as 'p+0725'.
                ConSN = SendCmdToLast("p+" & Replace(Replace(var_porcentaje, ",", ""), ".", ""), 50)
                System.Threading.Thread.Sleep(50)
                If ConSN = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            If mensajeNuevo.Length > 2 Then
                'DATOS PARA UNA SEGUNDA LINEA O MENSAJE EXTRA
                count7 = count7 + 1
                ' count7 starts at zero, so this message goes out as 'i01' followed by at most 40
                ' characters. Messages of two characters or fewer are skipped. A Nothing message
                ' throws on .Length and ends in the Catch block.
                ConSN = SendCmdToLast("i" & Format(count7, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, u_l), 50)
            End If

            ' Cond_pago True sends '109' in place of payment lines. Otherwise BIO_MediosdePagos
            ' handles payment from det_Pago, MontosPagados, MontosPagadosDet, Mipago1 and
            ' MontoApagar, and a False result cancels.
            If Cond_pago Then
                'A CREDITO
                ConSN = SendCmdToLast("109", 50)
                System.Threading.Thread.Sleep(50)
                If ConSN = False Then
                    BIO_CancelTR()
                    Return False
                End If
            Else
                'PAGO EN EFECTIVO
                Dim Paymentdone = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)


                If Paymentdone = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            ' BIO_Closeport ends the document only when PFNerror is still clear. Otherwise False
            ' is returned, after a cancel if a fresh status read reports an error.
            If Not PFNerror Then
                'FINALIZANDO
                BIO_Closeport()
                Return True
            Else

                If BIO_GetReadStatus() Then
                    BIO_CancelTR()
                End If
                Return False
            End If

        Catch ex As Exception
            ' Any exception shows a message box, cancels the transaction and leaves PFNerror set
            ' for the caller.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Builds the same kind of document with no item prefix and with tax codes ' ', '!', '"' and
    ''' '#'. It uses 37-character item text and 38-character header and message lines, and always
    ''' ends with an order and payment-condition line.
    ''' </summary>
    Friend Function Tas_Legal_OLD(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, Optional ByVal nota1 As String = "", Optional ByVal nota2 As String = "", Optional ByVal CuponDesc As String = "") As Boolean
        Dim dgv As DataGridView = CType(Obji, DataGridView)
        ' j1 = 37 caps item and '@' text, and u_l = 38 caps header and footer lines.
        Dim j1 As Integer = 37

        Dim cmd As String = ""
        '***********************
        BIO_Iniciopts()
        ' As in the other routine, a True status read cancels before anything is sent.
        PFNerror = BIO_GetReadStatus()
        BIO_Checkflagf21()
        System.Threading.Thread.Sleep(10)
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If
        Dim MontoBs As Double
        Dim TotalLinea As Double
        Dim tasid As Double
        Dim linea As String
        Dim taxc As Char
        Dim ConSN As Boolean = True
        Try
            Dim u_l As Integer = 38
            Dim count6 As Short
            Dim count7 As Short
            'cabecera
            If clinti <> Nothing And cii <> Nothing Then
                ' Unlike the other routine, the name goes out with up to 38 characters.
                ConSN = SendCmdToLast("iS*" & Microsoft.VisualBasic.Left(clinti, u_l), 50)
                If Not ConSN Then
                    BIO_CancelTR()
                    Return False
                End If
                ConSN = SendCmdToLast("iR*" & Microsoft.VisualBasic.Left(cii, 30), 50)
                If Not ConSN Then
                    BIO_CancelTR()
                    Return False
                End If

                ' Name characters 39–76 go, uppercased, on a text line numbered "00".
                If clinti.Length > u_l Then
                    ConSN = SendCmdToLast("i" & "00" & Mid(UCase(clinti), (u_l + 1), u_l), 50)
                End If

                If diri <> Nothing Then
                    count6 = count6 + 1
                    ConSN = SendCmdToLast("i" & Format(count6, "00") & Left(diri, u_l), 50)

                    If diri.Length > u_l Then
                        count6 = count6 + 1
                        ConSN = SendCmdToLast("i" & Format(count6, "00") & Mid(diri, (u_l + 1), u_l), 50)
                    End If
                End If
                If tili <> Nothing Then
                    count6 = count6 + 1
                    ConSN = SendCmdToLast("i" & Format(count6, "00") & Left("Tlf: " & tili, u_l), 50)
                End If
            End If
            System.Threading.Thread.Sleep(50)
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If
            Dim lineas As Integer
            'productos 
            For lineas = 0 To dgv.Rows.Count - 1
                ' Entries 3 and 4 share '#', while entry 5 and any unmatched tax name fall to a
                ' space.
                Select Case dgv(5, lineas).Value
                    Case DevTaxNameSTR(0)
                        taxc = " "
                    Case DevTaxNameSTR(1)
                        taxc = "!"
                    Case DevTaxNameSTR(2)
                        taxc = """"
                    Case DevTaxNameSTR(3)
                        taxc = "#"
                    Case DevTaxNameSTR(4)
                        taxc = "#"
                    Case DevTaxNameSTR(5)
                        taxc = " "
                    Case Else
                        taxc = " "
                End Select
                If IsNumeric(dgv(16, lineas).Value) Then tasid = dgv(16, lineas).Value Else tasid = 0
                MontoBs = dgv(3, lineas).Value
                TotalLinea = (MontoBs * CDbl(dgv(0, lineas).Value))

                'Unidades y Productos
                Dim use_p As String = dgv(2, lineas).Value
                If Fis1 Then use_p = dgv(1, lineas).Value.ToString & "-" & dgv(2, lineas).Value

                ' A row with quantity zero or below prints its text as an '@' comment line instead
                ' of a sale line. It still gets its lot, warranty and serial lines.
                If CDbl(dgv(0, lineas).Value) <= 0 Then
                    ConSN = SendCmdToLast("@" & Left(use_p, (j1)), 50)
                Else
                    Dim ivaF As String = Replace(Replace(Format(MontoBs, IdBsFormat), ",", ""), ".", "")
                    Dim cantxm As String = Replace(Replace(Format(CDbl(dgv(0, lineas).Value), "00000.000"), ",", ""), ".", "")
                    ' There is no prefix here: tax character, price digits, quantity digits, then
                    ' 37 characters of text.
                    linea = taxc & ivaF & cantxm & Left(ReemP(use_p), ((j1)))
                    Dim Reenvio As Integer = Nothing
                    ConSN = SendCmdToLast(linea, 50)
                    ' The same retry rule applies: up to 30 sends, 20 ms apart, before the row
                    ' cancels the document.
                    Do
                        System.Threading.Thread.Sleep(20)
                        Reenvio = Reenvio + 1
                        If ConSN = False Then ConSN = SendCmdToLast(linea, 50)
                    Loop Until ConSN = True Or Reenvio = 30

                    If Reenvio >= 30 And ConSN = False Then
                        TotalWorkBs = TotalLinea
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                'Descuentos
                If tasid > 0 And CDbl(dgv(0, lineas).Value) > 0 Then
                    Dim descTot As String = Format(tasid, "00.00")
                    ConSN = SendCmdToLast("p-" & Replace(Replace(descTot, ",", ""), ".", ""), 50)
                    System.Threading.Thread.Sleep(50)
                    If ConSN = False Then
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                If Fis3 And use_p.Length > (j1) Then
                    ConSN = SendCmdToLast("@" & Mid(use_p, (j1 + 1), (j1)), 50)
                End If
                '****************Formato nuevo para imprimir lote y codigo###
                If Fis7 And CStr(dgv(18, lineas).Value) <> "" And CStr(dgv(19, lineas).Value) <> "" Then
                    Dim lote_cod As String = "Lote # " & dgv(18, lineas).Value & "-" & dgv(19, lineas).Value
                    ConSN = SendCmdToLast("@" & Left(lote_cod, (j1)), 50)
                End If
                If Fis2 And dgv(7, lineas).Value <> Nothing Then
                    ConSN = SendCmdToLast("@ Garantia: " & Left(dgv(7, lineas).Value, (j1 - 11)), 50)
                End If
                'SERIAL
                If Trim(dgv(10, lineas).Value) <> "" And PREPARAsERIAL = False Then

                    Dim array1_sn() As String = Split(dgv(10, lineas).Value, "#")

                    Dim lsl As Integer
                    For lsl = LBound(array1_sn) To UBound(array1_sn) - 1
                        ConSN = SendCmdToLast("@" & Left("S/N: " & array1_sn(lsl), (j1)), 50)
                        System.Threading.Thread.Sleep(20)
                    Next
                End If
            Next
            'pruebas
            ConSN = SendCmdToLast("3", 50)
            System.Threading.Thread.Sleep(10)
            If ConSN = False Then
                BIO_CancelTR()
                Return False
            End If
            'intenta una vez enviar el cod de barra.
            If Fis5 Then
                'SENDING BARCODE
                If SIcodigobarra Then
                    Dim d_barra As String = BIO_CodigoBarra(PedNum, "y")

                    If d_barra <> "" Then
                        ConSN = SendCmdToLast(d_barra, 50)
                    End If
                End If
            End If
            '**********
            If (prdes > 0) Then
                '@p - (porcentaje de descuento)
                Dim var_porcentaje As String = Format(prdes, "00.00")
                ConSN = SendCmdToLast("p-" & Replace(Replace(var_porcentaje, ",", ""), ".", ""), 50)
                System.Threading.Thread.Sleep(50)
                If ConSN = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            If prRec > 0 Then
                '@p+ (porcentaje de recargo)
                Dim var_porcentaje As String = Format(prRec, "00.00")
                ConSN = SendCmdToLast("p+" & Replace(Replace(var_porcentaje, ",", ""), ".", ""), 50)
                System.Threading.Thread.Sleep(50)
                If ConSN = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' For PedNum 125 paid in cash this sends 'i01Pedido: 125 CONTADO '. On credit, the
            ' condition becomes 'CREDITO, Vence: ' plus FechaVence. The full line is cut to 38
            ' characters, so long order numbers or dates lose their tail.
            Dim mesj17 As String = "CONTADO"
            If Cond_pago Then mesj17 = Left("CREDITO, Vence: " & FechaVence, u_l)

            Dim obser_l As String = ""
            obser_l = "Pedido: " & PedNum & " " & mesj17 & " "
            count7 = count7 + 1
            ConSN = SendCmdToLast("i" & Format(count7, "00") & Left(obser_l, u_l), 50)
            If mensajeNuevo.Length > 2 Then
                'DATOS PARA UNA SEGUNDA LINEA O MENSAJE EXTRA
                count7 = count7 + 1
                ' The extra message is uppercased before the 38-character cut and takes the next
                ' line number after the order line.
                ConSN = SendCmdToLast("i" & Format(count7, "00") & Microsoft.VisualBasic.Left(mensajeNuevo.ToUpper, u_l), 50)
            End If
            If FisMsgDynamic.Length > 2 Then
                'DATOS PARA UNA SEGUNDA LINEA O MENSAJE EXTRA
                count7 = count7 + 1
                ' FisMsgDynamic takes up to two numbered lines of 38 characters, so characters
                ' past 76 are not sent.
                ConSN = SendCmdToLast("i" & Format(count7, "00") & Microsoft.VisualBasic.Left(FisMsgDynamic.ToString(), u_l), 50)
                ' A second line is sent only when the message is over 38 characters.
                If FisMsgDynamic.Length > u_l Then
                    count7 = count7 + 1
                    ConSN = SendCmdToLast("i" & Format(count7, "00") & Mid(FisMsgDynamic.ToString(), (u_l + 1), u_l), 50)
                End If
            End If
            ' The credit or payment result lands in ConSN, and a False result cancels the
            ' document.
            If Cond_pago Then
                'A CREDITO
                ConSN = SendCmdToLast("109", 50)
                System.Threading.Thread.Sleep(50)
            Else
                'PAGO EN EFECTIVO
                ConSN = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                System.Threading.Thread.Sleep(50)
            End If
            If ConSN = False Then
                BIO_CancelTR()
                Return False
            End If
            ' The document is closed only with PFNerror clear. When PFNerror is set, the cancel
            ' depends on the status read below.
            If Not PFNerror Then
                'FINALIZANDO
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

        Catch ex As Exception
            ' As in the other routine, any exception shows a message, cancels and sets PFNerror
            ' before returning False.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try


    End Function

End Class
