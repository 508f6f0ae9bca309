' Prints a credit note or a debit note on a fiscal printer by sending a fixed sequence of text
' commands through SendCmdToLast. Both functions take the same path: reopen the ports and read the
' status, send header lines (client, ID, note fields, address, phone and operator), send one item
' line per grid row with its optional discount and "@" comment lines, then the subtotal "3", an
' optional barcode, a global discount or surcharge, a message, the payment and an optional "199".
' They share class-level state, mainly PFNerror, which several steps set and which decides the
' final result, plus the Fis flags, VlFlag50 and TotalWorkBs. A step that stops the document calls
' BIO_CancelTR and returns False. Success closes the port and returns True.
Imports Selvitix.GFISC001
Imports System.Windows.Forms
Imports Selvitix.ModMain
Imports TfhkaNet.IF
Imports Selvitix.PrinterDriver
Imports System
Imports System.Threading
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class FiscalPrinters_TheFactory



    '***************************FISCAL PRINTER B2 TFactory*********************************
    Friend Function BIO_LegNotaCr(det_Pago As String, Obji As Object, ByVal MontoApagar As Double _
    , ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double _
    , ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String _
    , ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String _
    , ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, _
    ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, _
    ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, _
    ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        ' ivaitem is price times quantity for the current row. It is read only when an item line
        ' fails for good, to fill TotalWorkBs.
        Dim ivaitem As Double, MontoItem As Double, IvaArt As Char
        Dim DescuItem As String
        Dim response As Boolean
        Dim DatoEnviar As String
        ' Each credit-note item line starts with "GC+", followed by the tax digit, price, quantity
        ' and description.
        Dim digitosDesc As String = "G" + "C" + "+"
        ' Caps the item description and each "@" comment line at 127 characters.
        Dim longLineItem As Integer = 127
        ' Numbers the header lines i01, i02 and so on. A local Short starts at 0, so the first
        ' line sent is i01.
        Dim indexx As Short
        ' A separate counter starting at 0, so the closing message is sent as i01 however many
        ' header lines were used.
        Dim indexMsg As Short
        Dim auxNSerie As Double
        ' With implicit conversion, Obji must hold a DataGridView. A different object throws here,
        ' before the Try, so the Catch below does not handle it.
        Dim dgvDetHistorialFacturas As System.Windows.Forms.DataGridView
        dgvDetHistorialFacturas = Obji

        ' If the status read reports true, the ports are reopened once after 100 ms and only the
        ' second read decides. When the first read is false, PFNerror is cleared.
        BIO_Iniciopts()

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

        ' A printer still reporting a bad status cancels any pending document before the first
        ' header command is sent.
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If
        ' Runs only once the status checks pass, just before the header commands.
        BIO_Checkflagf21()

        Thread.Sleep(20)

        Dim responseTwo As Boolean
        Try
            ' Width of one header line. It is used for the client name, the address lines, the
            ' phone/operator line and the closing message.
            Dim longLineClientName As Integer = 40


            ' Empty name or ID is replaced so these header commands never carry empty text.
            If clinti = "" Then
                clinti = "No Aplica"
            End If
            If cii = "" Then
                cii = "No Aplica"
            End If


            ' Only the client name and ID lines cancel at once on failure. The later header
            ' commands only set PFNerror, which is checked after the header is complete.
            responseTwo = SendCmdToLast("iS*" + Left(clinti, longLineClientName), 50)


            If responseTwo = False Then
                BIO_CancelTR()
                Return False
            End If


            ' The ID field is cut to 30 characters, narrower than the 40 used for the name.
            responseTwo = SendCmdToLast("iR*" + Left(cii, 30), 50)


            If responseTwo = False Then
                BIO_CancelTR()
                Return False
            End If

            ' Only serialprt1 gets a default. An empty nota1 or nota2 is sent as it is.
            If serialprt1 = "" Then
                serialprt1 = "No Aplica"
            End If
            responseTwo = SendCmdToLast("iF*" + Left(nota1, 15), 50)
            If responseTwo = False Then PFNerror = True
            responseTwo = SendCmdToLast("iI*" + Left(serialprt1, 32), 50)
            If responseTwo = False Then PFNerror = True
            ' Sends the first six characters of nota2 and then its last two. "ABCDEFGHIJ" gives
            ' "ABCDEFIJ". A shorter value repeats characters: "ABC" gives "ABC" + "BC" = "ABCBC".
            responseTwo = SendCmdToLast("iD*" + Left(nota2, 6) + Right(nota2, 2), 50)
            If responseTwo = False Then PFNerror = True
            ' Address lines are numbered from i01. A second line, characters 41–80, is sent only
            ' when the address is longer than 40 characters. Example: a 60-character address gives
            ' i01 = 1–40 and i02 = 41–60.
            If Not diri = Nothing Then
                indexx = indexx + 1
                responseTwo = SendCmdToLast("i" + Format(indexx, "00") + Left(diri, longLineClientName), 50)
                If diri.Length > longLineClientName Then
                    indexx = indexx + 1
                    responseTwo = SendCmdToLast("i" + Format(indexx, "00") + Mid(diri, longLineClientName + 1, longLineClientName), 50)
                End If
            End If

            ' Phone and operator share one header line, phone first, cut to 40 characters. If
            ' neither is present, no line is sent and indexx is not advanced.
            Dim OperadorTlf As String = ""
            If Not tili = Nothing Then
                OperadorTlf = OperadorTlf & "Tlf: " + tili + " "
            End If

            If OperadorDiariodeTurno <> "" Then
                OperadorTlf = OperadorTlf & "Operador: " + OperadorDiariodeTurno
            End If

            If OperadorTlf <> "" Then
                indexx = indexx + 1
                responseTwo = SendCmdToLast("i" + Format(indexx, "00") + Left(OperadorTlf, longLineClientName), 50)

            End If

            ' The pause comes before the PFNerror check. That check catches failures of the iF, iI
            ' and iD commands before any item is sent.
            Thread.Sleep(50)
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If

            ' One pass per grid row. Column 0 is the quantity, 3 the price, 2 the description, 5
            ' the tax name, 16 a per-item discount, 7 warranty, 10 '#'-separated serials, and 18
            ' and 19 the lot parts.
            Dim x As Integer
            For x = 0 To dgvDetHistorialFacturas.Rows.Count - 1
                ' Maps the row's tax name to a one-digit code. DevTaxNameSTR(4) is not tested,
                ' index 5 maps to "4", and an unmatched name falls back to "0", the same code as
                ' index 0.
                If dgvDetHistorialFacturas.Item(5, x).Value = DevTaxNameSTR(0) Then
                    IvaArt = "0"
                ElseIf dgvDetHistorialFacturas.Item(5, x).Value = DevTaxNameSTR(1) Then
                    IvaArt = "1"
                ElseIf dgvDetHistorialFacturas.Item(5, x).Value = DevTaxNameSTR(2) Then
                    IvaArt = "2"
                ElseIf dgvDetHistorialFacturas.Item(5, x).Value = DevTaxNameSTR(3) Then
                    IvaArt = "3"
                ElseIf dgvDetHistorialFacturas.Item(5, x).Value = DevTaxNameSTR(5) Then
                    IvaArt = "4"
                Else
                    IvaArt = "0"
                End If
                auxNSerie = 0
                ' A numeric value in column 16 becomes a per-item discount sent right after the
                ' item line. Empty or non-numeric text leaves 0, so no discount is sent.
                If IsNumeric(dgvDetHistorialFacturas.Item(16, x).Value) Then auxNSerie = CDbl(dgvDetHistorialFacturas.Item(16, x).Value)

                MontoItem = CDbl(dgvDetHistorialFacturas.Item(3, x).Value)
                ivaitem = MontoItem * CDbl(dgvDetHistorialFacturas.Item(0, x).Value)

                DescuItem = dgvDetHistorialFacturas.Item(2, x).Value
                ' With Fis1, the code is prefixed to the description. Code "A1" and description
                ' "Tornillo" give "|A1|Tornillo".
                If Fis1 = True Then
                    DescuItem = "|" & dgvDetHistorialFacturas.Item(1, x).Value.ToString & "|" & dgvDetHistorialFacturas.Item(2, x).Value
                End If
                ' The item line and its discount are skipped for a quantity of zero or less. The
                ' lot, warranty and serial lines below still run for that row.
                If CDbl(dgvDetHistorialFacturas.Item(0, x).Value) <= 0 Then
                Else
                    ' Invariant culture keeps '.' as the decimal separator whatever the PC's
                    ' regional settings. Price 12.5, quantity 2 and tax digit 1 give
                    ' "GC+112.50||2.000||" followed by the description.
                    DatoEnviar = MontoItem.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    Dim DatoEnviarP As String = CDbl(dgvDetHistorialFacturas.Item(0, x).Value).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)
                    DatoEnviar = digitosDesc + CStr(IvaArt) + DatoEnviar + "||" + DatoEnviarP + "||" + Left(ReemP(DescuItem), longLineItem)
                    Dim cuenta_envio As Integer = 0
                    ' The first send happens before the loop. Each pass then sleeps 60 ms and
                    ' resends only if the last attempt failed, for at most 15 passes (about 0.9
                    ' s). A successful first send still costs one 60 ms pause.
                    response = SendCmdToLast(DatoEnviar, 50)
                    Do
                        System.Threading.Thread.Sleep(60)
                        cuenta_envio = cuenta_envio + 1
                        If response = False Then response = SendCmdToLast(DatoEnviar, 50)
                    Loop Until response = True Or cuenta_envio = 15
                    ' After 15 passes without success, TotalWorkBs receives the row amount, the
                    ' status is read and the document is cancelled.
                    If cuenta_envio = 15 And response = False Then
                        TotalWorkBs = ivaitem
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                ' The per-item discount is sent directly after its item line and only for a
                ' positive quantity, so it applies to that item. Its failure cancels the document.
                If auxNSerie > 0 And CDbl(dgvDetHistorialFacturas.Item(0, x).Value) > 0 Then
                    Dim DatoEnviarDes As String = auxNSerie.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    response = SendCmdToLast("GP-*" + DatoEnviarDes, 50)
                    System.Threading.Thread.Sleep(50)
                    If response = False Then
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                ' With Fis3, description text past 127 characters continues on one "@" line of up
                ' to 127 more. Text beyond 254 characters is not printed.
                If Fis3 = True And DescuItem.Length > longLineItem Then response = SendCmdToLast("@" + Mid(DescuItem, longLineItem + 1, longLineItem), 50)
                ' The lot line needs both columns 18 and 19 to be non-empty. "L01" and "7" print
                ' "@Lote # L01-7".
                If Fis7 = True And CStr(dgvDetHistorialFacturas.Item(18, x).Value) <> "" And CStr(dgvDetHistorialFacturas.Item(19, x).Value) <> "" Then
                    Dim Lote As String = "Lote # " & dgvDetHistorialFacturas.Item(18, x).Value & "-" & dgvDetHistorialFacturas.Item(19, x).Value
                    response = SendCmdToLast("@" + Left(Lote, longLineItem), 50)
                End If
                ' The warranty text is cut to 116 characters (127 − 11) after the "@ Garantia: "
                ' prefix.
                If Fis2 And dgvDetHistorialFacturas.Item(7, x).Value <> Nothing Then response = SendCmdToLast("@ Garantia: " + Left(CStr(dgvDetHistorialFacturas.Item(7, x).Value), longLineItem - 11), 50)
                ' Serials are split on '#', and the loop stops at UBound − 1, so the piece after
                ' the last '#' is not printed. "A#B#" prints A and B. "A#B" prints only A. Nothing
                ' is sent while PREPARAsERIAL is True.
                If Not Trim(dgvDetHistorialFacturas.Item(10, x).Value) = "" And PREPARAsERIAL = False Then
                    Dim SerialesItem() As String = Split(dgvDetHistorialFacturas.Item(10, x).Value, "#")
                    For y As Integer = LBound(SerialesItem) To UBound(SerialesItem) - 1
                        response = SendCmdToLast("@" + Left("S/N: " & SerialesItem(y), longLineItem), 50)
                        System.Threading.Thread.Sleep(20)
                    Next
                End If

            Next
            ' "3" follows all rows. Only this command's result is tested here, and its failure
            ' cancels the document.
            response = SendCmdToLast("3", 50)


            System.Threading.Thread.Sleep(50)
            If response = False Then
                BIO_CancelTR()
                Return False
            End If
            ' The barcode needs both Fis5 and SIcodigobarra, and is sent only if BIO_CodigoBarra
            ' returns non-empty text.
            If Fis5 = True Then
                If SIcodigobarra = True Then
                    Dim CodigoBarra As String = BIO_CodigoBarra(PedNum, "y")
                    If Not CodigoBarra = "" Then
                        response = SendCmdToLast(CodigoBarra, 50)
                    End If
                End If
            End If
            ' The global discount is sent after the subtotal. A prdes of 10 sends "GP-*10.00". A
            ' value of zero or less sends nothing.
            If prdes > 0 Then
                Dim DatoEnviarDes As String = prdes.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                response = SendCmdToLast("GP-*" + DatoEnviarDes, 50)
                System.Threading.Thread.Sleep(50)
                If response = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            ' The surcharge is sent the same way with "GP+*". 5 sends "GP+*5.00".
            If prRec > 0 Then
                Dim DatoEnviarRec As String = prRec.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                response = SendCmdToLast("GP+*" + DatoEnviarRec, 50)
                System.Threading.Thread.Sleep(50)
                If response = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            ' The message is sent only when longer than two characters, as line i01. A Nothing
            ' mensajeNuevo throws on .Length, which the Catch turns into a cancellation.
            If mensajeNuevo.Length > 2 Then
                indexMsg = indexMsg + 1
                responseTwo = SendCmdToLast("i" + Format(indexMsg, "00") + Left(mensajeNuevo, longLineClientName), 50)
            End If
            ' A cash payment with no IGTF amount sends "109" alone. Every other case goes through
            ' BIO_MediosdePagos. A failed payment cancels the document.
            If Cond_pago = True Then
                '---pago contado
                If NmontoIGTF > 0 Then '''control de igtf
                    ' A cash sale with IGTF delegates the payment lines to BIO_MediosdePagos,
                    ' passing the paid amounts and the IGTF amount.
                    response = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    System.Threading.Thread.Sleep(50)
                Else
                    response = SendCmdToLast("109", 50)
                    System.Threading.Thread.Sleep(50)
                End If

            Else
                ''credito ó recibo
                response = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                System.Threading.Thread.Sleep(50)
            End If
            If response = False Then
                BIO_CancelTR()
                Return False
            End If

            '' Cierre de las Facturas
            If VlFlag50 = 1 Then
                ' With VlFlag50 equal to 1, "199" is sent. Its failure only sets PFNerror, which
                ' the next check turns into False.
                response = SendCmdToLast("199", 50)
                If response = False Then PFNerror = True
            End If

            ' The port is closed only on success. On failure, the document is cancelled only if
            ' the status read reports true.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() = True Then
                    BIO_CancelTR()
                End If
                Return False
            End If


        Catch ex As Exception
            ' Any exception inside the Try shows the message box, cancels the document and sets
            ' PFNerror before returning False.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints a debit note. The steps are the same as the credit note, but with "GD+" item lines.
    ''' </summary>
    Friend Function BIO_LegNotaDebito(det_Pago As String, Obji As Object, ByVal MontoApagar As Double _
    , ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double _
    , ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String _
    , ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String _
    , ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, _
    ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, _
    ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, _
    ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean

        Dim ivaitem As Double, MontoItem As Double, IvaArt As Char
        Dim DescuItem As String
        Dim response As Boolean
        Dim DatoEnviar As String
        ' Only "D+" is stored here. The "G" is prepended when each line is built, so debit item
        ' lines start with "GD+".
        Dim digitosDesc As String = "D" + "+"
        Dim longLineItem As Integer = 127
        Dim indexx As Short
        Dim indexMsg As Short
        Dim auxNSerie As Double
        Dim dgvDetHistorialFacturas As System.Windows.Forms.DataGridView
        dgvDetHistorialFacturas = Obji

        ' The same port reset and double status read as the credit note. Only the second read
        ' decides if the first one reports true.
        BIO_Iniciopts()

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

        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If
        BIO_Checkflagf21()

        Thread.Sleep(20)

        Dim responseTwo As Boolean
        Try
            Dim longLineClientName As Integer = 40


            If clinti = "" Then
                clinti = "No Aplica"
            End If
            If cii = "" Then
                cii = "No Aplica"
            End If


            ' The client name and ID cancel the document at once on failure, as in the credit
            ' note.
            responseTwo = SendCmdToLast("iS*" + Left(clinti, longLineClientName), 50)


            If responseTwo = False Then
                BIO_CancelTR()
                Return False
            End If


            responseTwo = SendCmdToLast("iR*" + Left(cii, 30), 50)


            If responseTwo = False Then
                BIO_CancelTR()
                Return False
            End If

            If serialprt1 = "" Then
                serialprt1 = "No Aplica"
            End If
            ' These three commands only set PFNerror on failure. It is checked after the address
            ' and phone lines.
            responseTwo = SendCmdToLast("iF*" + Left(nota1, 15), 50)
            If responseTwo = False Then PFNerror = True
            responseTwo = SendCmdToLast("iI*" + Left(serialprt1, 32), 50)
            If responseTwo = False Then PFNerror = True
            ' Sends the first six characters of nota2 and then its last two, as in the credit
            ' note.
            responseTwo = SendCmdToLast("iD*" + Left(nota2, 6) + Right(nota2, 2), 50)
            If responseTwo = False Then PFNerror = True
            ' The second address line, characters 41–80, is sent only for addresses longer than 40
            ' characters.
            If Not diri = Nothing Then
                indexx = indexx + 1
                responseTwo = SendCmdToLast("i" + Format(indexx, "00") + Left(diri, longLineClientName), 50)
                If diri.Length > longLineClientName Then
                    indexx = indexx + 1
                    responseTwo = SendCmdToLast("i" + Format(indexx, "00") + Mid(diri, longLineClientName + 1, longLineClientName), 50)
                End If
            End If

            ' Phone and operator are joined into one 40-character header line. Nothing is sent
            ' when both are absent.
            Dim OperadorTlf As String = ""
            If Not tili = Nothing Then
                OperadorTlf = OperadorTlf & "Tlf: " + tili + " "
            End If

            If OperadorDiariodeTurno <> "" Then
                OperadorTlf = OperadorTlf & "Operador: " + OperadorDiariodeTurno
            End If

            If OperadorTlf <> "" Then
                indexx = indexx + 1
                responseTwo = SendCmdToLast("i" + Format(indexx, "00") + Left(OperadorTlf, longLineClientName), 50)

            End If

            ' Stops before any item if one of the iF, iI or iD commands failed.
            Thread.Sleep(50)
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If

            Dim x As Integer
            For x = 0 To dgvDetHistorialFacturas.Rows.Count - 1
                ' Same tax-name mapping as the credit note. Unmatched names print with code "0".
                If dgvDetHistorialFacturas.Item(5, x).Value = DevTaxNameSTR(0) Then
                    IvaArt = "0"
                ElseIf dgvDetHistorialFacturas.Item(5, x).Value = DevTaxNameSTR(1) Then
                    IvaArt = "1"
                ElseIf dgvDetHistorialFacturas.Item(5, x).Value = DevTaxNameSTR(2) Then
                    IvaArt = "2"
                ElseIf dgvDetHistorialFacturas.Item(5, x).Value = DevTaxNameSTR(3) Then
                    IvaArt = "3"
                ElseIf dgvDetHistorialFacturas.Item(5, x).Value = DevTaxNameSTR(5) Then
                    IvaArt = "4"
                Else
                    IvaArt = "0"
                End If
                auxNSerie = 0
                ' A numeric column 16 gives a per-item discount percentage sent after the item.
                ' Otherwise it stays 0.
                If IsNumeric(dgvDetHistorialFacturas.Item(16, x).Value) Then auxNSerie = CDbl(dgvDetHistorialFacturas.Item(16, x).Value)

                MontoItem = CDbl(dgvDetHistorialFacturas.Item(3, x).Value)
                ivaitem = MontoItem * CDbl(dgvDetHistorialFacturas.Item(0, x).Value)

                DescuItem = dgvDetHistorialFacturas.Item(2, x).Value
                If Fis1 = True Then
                    DescuItem = "|" & dgvDetHistorialFacturas.Item(1, x).Value.ToString & "|" & dgvDetHistorialFacturas.Item(2, x).Value
                End If
                ' Rows with a quantity of zero or less send no item line or discount, but their
                ' comment lines are still sent.
                If CDbl(dgvDetHistorialFacturas.Item(0, x).Value) <= 0 Then
                Else
                    DatoEnviar = MontoItem.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    Dim DatoEnviarP As String = CDbl(dgvDetHistorialFacturas.Item(0, x).Value).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)
                    ' Quantity 1.5, price 20 and tax digit 0 give "GD+020.00||1.500||" followed by
                    ' the description.
                    DatoEnviar = "G" + digitosDesc + CStr(IvaArt) + DatoEnviar + "||" + DatoEnviarP + "||" + Left(ReemP(DescuItem), longLineItem)
                    Dim cuenta_envio As Integer = 0
                    response = SendCmdToLast(DatoEnviar, 50)
                    ' The debit note retries faster than the credit note: 20 ms pauses for at most
                    ' 30 passes (about 0.6 s). A resend happens only while the previous attempt
                    ' failed.
                    Do
                        System.Threading.Thread.Sleep(20)
                        cuenta_envio = cuenta_envio + 1
                        If response = False Then response = SendCmdToLast(DatoEnviar, 50)
                    Loop Until response = True Or cuenta_envio = 30
                    ' The loop ends at exactly 30 passes, so ">=" behaves like the credit note's
                    ' "=". The row amount goes to TotalWorkBs before cancelling.
                    If cuenta_envio >= 30 And response = False Then
                        TotalWorkBs = ivaitem
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                ' The per-item discount follows its own item line and is skipped for rows with a
                ' quantity of zero or less.
                If auxNSerie > 0 And CDbl(dgvDetHistorialFacturas.Item(0, x).Value) > 0 Then
                    Dim DatoEnviarDes As String = auxNSerie.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    response = SendCmdToLast("GP-*" + DatoEnviarDes, 50)
                    System.Threading.Thread.Sleep(50)
                    If response = False Then
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                ' With Fis3, one "@" line carries description characters 128 to 254.
                If Fis3 = True And DescuItem.Length > longLineItem Then response = SendCmdToLast("@" + Mid(DescuItem, longLineItem + 1, longLineItem), 50)
                If Fis7 = True And CStr(dgvDetHistorialFacturas.Item(18, x).Value) <> "" And CStr(dgvDetHistorialFacturas.Item(19, x).Value) <> "" Then
                    Dim Lote As String = "Lote # " & dgvDetHistorialFacturas.Item(18, x).Value & "-" & dgvDetHistorialFacturas.Item(19, x).Value
                    response = SendCmdToLast("@" + Left(Lote, longLineItem), 50)
                End If
                If Fis2 And dgvDetHistorialFacturas.Item(7, x).Value <> Nothing Then response = SendCmdToLast("@ Garantia: " + Left(CStr(dgvDetHistorialFacturas.Item(7, x).Value), longLineItem - 11), 50)
                ' Serials are split on '#', and the text after the last '#' is not printed.
                ' Nothing is sent while PREPARAsERIAL is True.
                If Not Trim(dgvDetHistorialFacturas.Item(10, x).Value) = "" And PREPARAsERIAL = False Then
                    Dim SerialesItem() As String = Split(dgvDetHistorialFacturas.Item(10, x).Value, "#")
                    For y As Integer = LBound(SerialesItem) To UBound(SerialesItem) - 1
                        response = SendCmdToLast("@" + Left("S/N: " & SerialesItem(y), longLineItem), 50)
                        System.Threading.Thread.Sleep(20)
                    Next
                End If

            Next
            ' The subtotal follows all rows, and its failure cancels the debit note.
            response = SendCmdToLast("3", 50)


            System.Threading.Thread.Sleep(50)
            If response = False Then
                BIO_CancelTR()
                Return False
            End If
            If Fis5 = True Then
                If SIcodigobarra = True Then
                    ' The barcode is sent only when Fis5 and SIcodigobarra are both True and the
                    ' generated text is not empty.
                    Dim CodigoBarra As String = BIO_CodigoBarra(PedNum, "y")
                    If Not CodigoBarra = "" Then
                        response = SendCmdToLast(CodigoBarra, 50)
                    End If
                End If
            End If
            ' Global discount and surcharge come after the subtotal, as in the credit note. Either
            ' one's failure cancels.
            If prdes > 0 Then
                Dim DatoEnviarDes As String = prdes.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                response = SendCmdToLast("GP-*" + DatoEnviarDes, 50)
                System.Threading.Thread.Sleep(50)
                If response = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            If prRec > 0 Then
                Dim DatoEnviarRec As String = prRec.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                response = SendCmdToLast("GP+*" + DatoEnviarRec, 50)
                System.Threading.Thread.Sleep(50)
                If response = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            ' indexMsg starts at 0, so the message always goes out as i01, cut to 40 characters.
            If mensajeNuevo.Length > 2 Then
                indexMsg = indexMsg + 1
                responseTwo = SendCmdToLast("i" + Format(indexMsg, "00") + Left(mensajeNuevo, longLineClientName), 50)
            End If
            ' A cash sale without IGTF sends "109" alone. Credit sales and cash sales with IGTF go
            ' through BIO_MediosdePagos.
            If Cond_pago = True Then
                '---pago contado
                If NmontoIGTF > 0 Then '''control de igtf
                    response = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    System.Threading.Thread.Sleep(50)
                Else
                    response = SendCmdToLast("109", 50)
                    System.Threading.Thread.Sleep(50)
                End If

            Else
                ''credito ó recibo
                response = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                System.Threading.Thread.Sleep(50)
            End If
            If response = False Then
                BIO_CancelTR()
                Return False
            End If

            '' Cierre de las Facturas
            If VlFlag50 = 1 Then
                ' "199" is sent only when VlFlag50 is 1. A failure leaves the decision to the
                ' PFNerror check below.
                response = SendCmdToLast("199", 50)
                If response = False Then PFNerror = True
            End If

            ' PFNerror then decides the return. The port is closed only on success.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() = True Then
                    BIO_CancelTR()
                End If
                Return False
            End If


        Catch ex As Exception
            ' Exceptions raised inside the Try end here: the message box is shown, the document
            ' cancelled and PFNerror set.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

End Class
