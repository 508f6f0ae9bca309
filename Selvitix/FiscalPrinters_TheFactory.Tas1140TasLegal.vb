' Both functions print one complete fiscal document on a serial printer. Each opens the port and
' retries once with a forced reopen, then sends customer header lines, one item command per grid
' row with optional extra text lines, the command "3", an optional discount and surcharge, footer
' lines and finally payment, closing the port on success. Every printer command goes through
' SendCmdToLast with the argument 50. A failed required step calls BIO_CancelTR and returns False,
' while the shared PFNerror flag collects softer failures between steps. The two functions differ
' in line widths, item prefix, header and footer content, and IGTF handling.
Imports System.IO.Ports
Imports System.Security.Cryptography
Partial Public Class FiscalPrinters_TheFactory

#Region "Legal normal Sin slogan laserprint, incluye nota de credito"
    ''' <summary>
    ''' Facturacion para cualquier producto Laser legal, tickets, notas, recibos.
    ''' </summary>
    Friend Function Tas1140_LegNotaDebito(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double,
                                          ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
                                          ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String,
                                          ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                                          ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String,
                                          ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        ' Escritos caps the description text sent per item line (127 here, 118 in Tas_Legal), and
        ' PP2 is the prefix placed right after "G" in every item command.
        Dim d As DataGridView = CType(Obji, DataGridView), PPP, CanReng As Integer, I As Double, Iva As Double, CodIva As Char,
            GotError As Boolean, Escritos As Integer = 127, PP2 As String = "D+", mm, mcv As Byte, MynSend As Double, dkWT As Short
        ' Port check: if BIO_GetReadStatus returns True after BIO_Iniciopts, the code waits 100
        ' ms, forces a reopen and checks again. PFNerror stays True only if both checks return
        ' True.
        BIO_Iniciopts()
        If BIO_GetReadStatus() Then
            PFNerror = True
            System.Threading.Thread.Sleep(100)
            BIO_IniciarPuertosInForze()
            If BIO_GetReadStatus() Then
                PFNerror = True
            Else : PFNerror = False
            End If
        Else : PFNerror = False
        End If
        ' In this function BIO_Checkflagf21 runs before the PFNerror test, so it runs even when
        ' opening failed; Tas_Legal tests first.
        BIO_Checkflagf21()
        System.Threading.Thread.Sleep(10)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If
        Try
            'Envio de datos iniciales (Cliente, id, etc).
            Dim maxlnclte As Integer = 40
            ' Empty name or id becomes "No Aplica" so the two header commands are always sent;
            ' Tas_Legal instead skips the whole header block.
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"

            Dim cliygravados As Integer = 0
            ' Name and id failures cancel at once, while failures on the note, serial and nota2
            ' lines below only set PFNerror, which is tested after the header.
            Dim flag50 As Boolean = SendCmdToLast("iS*" & Microsoft.VisualBasic.Left(clinti, maxlnclte), 50)
            If flag50 = False Then
                BIO_CancelTR()
                Return False
            End If
            flag50 = SendCmdToLast("iR*" & Microsoft.VisualBasic.Left(cii, 30), 50)
            If flag50 = False Then
                BIO_CancelTR()
                Return False
            End If
            If serialprt1 = "" Then serialprt1 = "No Aplica"
            flag50 = SendCmdToLast("iF*" & Microsoft.VisualBasic.Left(nota1, 15), 50)
            If flag50 = False Then PFNerror = True
            flag50 = SendCmdToLast("iI*" & Microsoft.VisualBasic.Left(serialprt1, 32), 50)
            If flag50 = False Then PFNerror = True
            ' A nota2 longer than 8 characters is cut to its first 6 plus last 2: "ABCDEFGHIJ" is
            ' sent as "ABCDEFIJ".
            flag50 = SendCmdToLast("iD*" & If(Len(nota2) > 8, Microsoft.VisualBasic.Left(nota2, 6) & Microsoft.VisualBasic.Right(nota2, 2), nota2), 50)
            If flag50 = False Then PFNerror = True
            ' cliygravados numbers the header text lines from "i01": one or two address lines,
            ' then the phone/operator line, so a 50-character address plus a phone gives i01, i02
            ' and i03.
            If diri <> Nothing Then
                cliygravados = cliygravados + 1
                flag50 = SendCmdToLast("i" & Format(cliygravados, "00") & Microsoft.VisualBasic.Left(diri, maxlnclte), 50)
                ' The second address line carries characters 41 to 80. Anything beyond 80 is not
                ' sent, and the second line is only sent when the address is longer than 40
                ' characters.
                If diri.Length > maxlnclte Then
                    cliygravados = cliygravados + 1
                    flag50 = SendCmdToLast("i" & Format(cliygravados, "00") & Microsoft.VisualBasic.Mid(diri, maxlnclte + 1, maxlnclte), 50)
                End If
            End If

            Dim operadoryTlf As String = ""
            ' Phone and operator share one line cut to 40 characters, so a long phone number
            ' pushes operator text off the line.
            If tili <> Nothing Then operadoryTlf += "Tlf: " & tili & " "
            If OperadorDiariodeTurno <> "" Then operadoryTlf += "Operador: " & OperadorDiariodeTurno
            If (operadoryTlf) <> "" Then
                cliygravados = cliygravados + 1 : flag50 = SendCmdToLast("i" & Format(cliygravados, "00") & Microsoft.VisualBasic.Left(operadoryTlf, maxlnclte), 50)
            End If
            System.Threading.Thread.Sleep(50)

            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If

            Dim ii As Integer
            ' One pass per grid row. Columns read: 0 value, 1 code, 2 description, 3 quantity, 5
            ' tax name, 7 warranty, 10 serials, 16 per-item amount, 18 and 19 lot parts.
            For ii = 0 To d.Rows.Count - 1
                ' Tax names at indexes 0 to 3 map to codes "0" to "3" and index 5 maps to "4";
                ' index 4 and any unmatched name fall back to "0".
                If d.Item(5, ii).Value = Selvitix.ModMain.DevTaxNameSTR(0) Then
                    CodIva = "0"
                ElseIf d.Item(5, ii).Value = Selvitix.ModMain.DevTaxNameSTR(1) Then
                    CodIva = "1"
                ElseIf d.Item(5, ii).Value = Selvitix.ModMain.DevTaxNameSTR(2) Then
                    CodIva = "2"
                ElseIf d.Item(5, ii).Value = Selvitix.ModMain.DevTaxNameSTR(3) Then
                    CodIva = "3"
                ElseIf d.Item(5, ii).Value = Selvitix.ModMain.DevTaxNameSTR(5) Then
                    CodIva = "4"
                Else : CodIva = "0"
                End If

                ' A non-numeric column 16 counts as 0, so no per-item "GP-*" line is sent for that
                ' row.
                MynSend = If(IsNumeric(d.Item(16, ii).Value), CDbl(d.Item(16, ii).Value), 0)
                I = CDbl(d.Item(3, ii).Value)
                Iva = CDbl(I * CDbl(d.Item(0, ii).Value))
                Dim PP As String = CStr(d.Item(2, ii).Value)
                ' With Fis1 the code is placed between pipes before the description: code "A1" and
                ' description "Pen" give "|A1|Pen".
                If Fis1 = True Then PP = "|" & d.Item(1, ii).Value.ToString & "|" & d.Item(2, ii).Value
                Dim StandProd As String = ""
                ' A row whose column 0 is zero or negative is printed as an "@" text line, not as
                ' an item, so it carries no tax code or quantity.
                If CDbl(d.Item(0, ii).Value) <= 0 Then
                    StandProd = "@" & Microsoft.VisualBasic.Left(ReemP(PP), Escritos)
                Else
                    Dim Cantid As String = I.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    Dim PPPp As String = CDbl(d.Item(0, ii).Value).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)
                    ' Invariant culture keeps a dot decimal separator whatever the system locale;
                    ' quantity 2, value 3.5, tax "1" and "Pen" give "GD+12.00||3.500||Pen".
                    StandProd = "G" & PP2 & CodIva & Cantid & "||" & PPPp & "||" & Microsoft.VisualBasic.Left(ReemP(PP), Escritos)
                End If
                CanReng = 0 : mcv = 0
' A successful send waits once for 40 ms. A failed one waits 40 rounds of 40 ms (about 1.6 s),
' reads status and resends once while mcv is 1. CanReng is not reset, so a second failure cancels
' after one more 40 ms pause.
Send21:         If StandProd <> "" Then
                    mcv += 1 : flag50 = SendCmdToLast(StandProd, 50)
WaiF21:             System.Threading.Thread.Sleep(40)
                    CanReng = CanReng + 1
                    If (flag50 = True Or CanReng >= 40) = False Then GoTo WaiF21
                    If CanReng >= 40 And flag50 = False Then
                        Dim ERRORstate As Boolean = BIO_GetReadStatus()
                        If mcv = 1 Then GoTo Send21
                        BIO_CancelTR()
                        Return False
                    End If
                End If
Fra:
                ' Only real items (column 0 above zero) get the column-16 amount, sent right after
                ' the item with two decimals: 1.5 becomes "GP-*1.50". A failure cancels.
                If MynSend > 0 And CDbl(d.Item(0, ii).Value) > 0 Then
                    Dim Recargo As String = MynSend.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    flag50 = SendCmdToLast("GP-*" & Recargo, 50) : System.Threading.Thread.Sleep(50)
                    If flag50 = False Then BIO_CancelTR() : Return False
                End If
                ' Fis3 prints the next Escritos characters of the description as one more text
                ' line: 128 to 254 here, 119 to 236 in Tas_Legal. Anything beyond that is not
                ' printed.
                If Fis3 = True And PP.Length > Escritos Then flag50 = SendCmdToLast("@" & Microsoft.VisualBasic.Mid(PP, Escritos + 1, Escritos), 50)
                ' The lot line is printed only when both column 18 and column 19 are non-empty, as
                ' "Lote # " followed by both values joined with "-".
                If Fis7 = True And CStr(d.Item(18, ii).Value) <> "" And CStr(d.Item(19, ii).Value) <> "" Then
                    Dim loteser As String = "Lote # " & d.Item(18, ii).Value & "-" & d.Item(19, ii).Value
                    flag50 = SendCmdToLast("@" & Microsoft.VisualBasic.Left(loteser, Escritos), 50)
                End If
                If Fis2 And d.Item(7, ii).Value <> Nothing Then
                    ' Warranty text is cut to Escritos minus 11 characters, which is 116 here.
                    flag50 = SendCmdToLast("@ Garantia: " & Microsoft.VisualBasic.Left(CStr(d.Item(7, ii).Value), Escritos - 11), 50)
                End If
                If Trim(CStr(d.Item(10, ii).Value)) <> "" And PREPARAsERIAL = False Then
                    Dim iSerial As Integer, SeriAlesLs As String
                    ' The loop stops at UBound - 1, so the piece after the last "#" is never
                    ' printed: "S1#S2#" prints S1 and S2, "S1#S2" prints only S1. There is a 20 ms
                    ' pause between lines.
                    Dim returnAlerts As String() = Split(CStr(d.Item(10, ii).Value), "#")
                    For iSerial = LBound(returnAlerts) To UBound(returnAlerts) - 1
                        SeriAlesLs = "S/N: " & returnAlerts(iSerial)
                        flag50 = SendCmdToLast("@" & Microsoft.VisualBasic.Left(SeriAlesLs, Escritos), 50)
                        System.Threading.Thread.Sleep(20)
                    Next
                End If
            Next ii
            ' "3" follows the last row and must succeed, otherwise the document is cancelled
            ' before discounts or payment.
            flag50 = SendCmdToLast("3", 50) : System.Threading.Thread.Sleep(50)
            If flag50 = False Then BIO_CancelTR() : Return False
            'imprimir codigobarra
            If Fis5 = True Then
                If SIcodigobarra = True Then
                    ' A barcode is printed only when both Fis5 and SIcodigobarra are set; it is
                    ' built from the order number, and an empty result sends nothing.
                    Dim RvcCB As String = BIO_CodigoBarra(CStr(PedNum), "y")
                    If RvcCB <> "" Then
                        flag50 = SendCmdToLast(RvcCB, 50)
                    End If
                End If
            End If

            ' The document-level discount and surcharge are sent only when positive, with two
            ' decimals, as "GP-*" and "GP+*". Either failure cancels.
            If prdes > 0 Then
                Dim DescuMonta As String = prdes.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                flag50 = SendCmdToLast("GP-*" & DescuMonta, 50) : System.Threading.Thread.Sleep(50)
                If flag50 = False Then BIO_CancelTR() : Return False
            End If
            If prRec > 0 Then
                Dim RecargoMonta As String = prRec.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                flag50 = SendCmdToLast("GP+*" & RecargoMonta, 50) : System.Threading.Thread.Sleep(50)
                If flag50 = False Then BIO_CancelTR() : Return False
            End If
            ' dkWT starts at 0, so this message is numbered "i01"; it is sent only when longer
            ' than 2 characters and is cut to 40.
            If mensajeNuevo.Length > 2 Then
                dkWT = dkWT + 1
                flag50 = SendCmdToLast("i" & Format(dkWT, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, maxlnclte), 50)
            End If
            ' Credit with an IGTF amount and cash both go through BIO_MediosdePagos with
            ' NmontoIGTF. Credit without IGTF sends "109" instead.
            If Cond_pago = True Then
                If NmontoIGTF > 0 Then
                    flag50 = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    System.Threading.Thread.Sleep(50)
                Else
                    flag50 = SendCmdToLast("109", 50)
                    'El IGTF, aparecera de lo que introduzcan en la libreria de los medios de pago con la opcion 1 para el dolar.
                    System.Threading.Thread.Sleep(50)
                End If
            Else
                flag50 = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                System.Threading.Thread.Sleep(50)
            End If
            If flag50 = False Then BIO_CancelTR() : Return False
            ' When VlFlag50 is 1, "199" is sent last; a failure here only sets PFNerror and does
            ' not cancel directly.
            If VlFlag50 = 1 Then flag50 = SendCmdToLast("199", 50)
            If flag50 = False Then PFNerror = True

            ' Success closes the port and returns True. Otherwise the document is cancelled only
            ' if BIO_GetReadStatus returns True, and False is returned either way.
            If PFNerror = False Then BIO_Closeport() : Return True

            If BIO_GetReadStatus() Then
                BIO_CancelTR()
            End If
            Return False

        Catch ex As Exception
            ' Any exception shows a critical message box, cancels the document, sets PFNerror and
            ' falls through to return False.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical, "Error al facturar")
            BIO_CancelTR() : PFNerror = True
        End Try
        Return False
    End Function
#End Region

#Region "Tas Legal"
    ''' <summary>
    ''' Se colocan nombres a los precios segun el iva, y no se coldcan valores de iva despues del producto claramente.
    ''' </summary>
    Friend Function Tas_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double,
                                          ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
                                          ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String,
                                          ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                                          ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, Optional ByVal nota1 As String = "", Optional ByVal nota2 As String = "", Optional ByVal CuponDesc As String = "") As Boolean
        ' Item lines allow 118 description characters and use the prefix "F+", so an item reads
        ' like "GF+12.00||3.500||Pen".
        Dim d As DataGridView = CType(Obji, DataGridView), PPP, CanReng As Integer, I As Double, Iva As Double, CodIva As Char, GotError As Boolean, Escritos As Integer = 118, PP2 As String = "F+", mm, mcv As Byte, dkWT As Short
        Dim MynSend As Double
        BIO_Iniciopts()
        If BIO_GetReadStatus() Then
            PFNerror = True
            System.Threading.Thread.Sleep(100)
            BIO_IniciarPuertosInForze()
            If BIO_GetReadStatus() Then
                PFNerror = True
            Else : PFNerror = False
            End If
        Else : PFNerror = False
        End If
        ' Unlike Tas1140_LegNotaDebito, a failed open returns here before BIO_Checkflagf21 runs.
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If
        BIO_Checkflagf21()
        System.Threading.Thread.Sleep(20)
        Try
            ' Header and footer lines are limited to 38 characters here.
            Dim maxlnclte As Integer = 38
            Dim flag50 As Boolean
            ' VB treats an empty string as equal to Nothing, so an empty name or id skips every
            ' header line, including address and phone.
            If clinti <> Nothing And cii <> Nothing Then
                flag50 = SendCmdToLast("iS*" & Microsoft.VisualBasic.Left(clinti, maxlnclte), 50)
                If flag50 = False Then
                    BIO_CancelTR()
                    Return False
                End If

                flag50 = SendCmdToLast("iR*" & Microsoft.VisualBasic.Left(cii, 30), 50)

                If flag50 = False Then
                    BIO_CancelTR()
                    Return False
                End If
                Dim cliygravados As Integer = 0
                If clinti.Length > maxlnclte Then
                    ' A name longer than 38 characters sends characters 39 to 76, uppercased, as
                    ' line "i00", ahead of the address lines numbered from "i01".
                    flag50 = SendCmdToLast("i00" & Microsoft.VisualBasic.Mid(UCase(clinti), maxlnclte + 1, maxlnclte), 50)
                End If
                If diri <> Nothing Then
                    cliygravados = cliygravados + 1 : flag50 = SendCmdToLast("i" & Format(cliygravados, "00") & Microsoft.VisualBasic.Left(diri, maxlnclte), 50)
                    If diri.Length > maxlnclte Then
                        cliygravados = cliygravados + 1 : flag50 = SendCmdToLast("i" & Format(cliygravados, "00") & Microsoft.VisualBasic.Mid(diri, maxlnclte + 1, maxlnclte), 50)
                    End If
                End If
                Dim operadoryTlf As String = ""
                If tili <> Nothing Then operadoryTlf += "Tlf: " & tili & " "
                If OperadorDiariodeTurno <> "" Then operadoryTlf += "Operador: " & OperadorDiariodeTurno
                If (operadoryTlf) <> "" Then
                    cliygravados = cliygravados + 1 : flag50 = SendCmdToLast("i" & Format(cliygravados, "00") & Microsoft.VisualBasic.Left(operadoryTlf, maxlnclte), 50)
                End If
            End If
            System.Threading.Thread.Sleep(50)
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If
            Dim ii As Integer
            ' Row handling matches Tas1140_LegNotaDebito, including the tax-code mapping, the
            ' single resend and the extra text lines; only Escritos and PP2 differ.
            For ii = 0 To d.Rows.Count - 1
                If d.Item(5, ii).Value = Selvitix.ModMain.DevTaxNameSTR(0) Then
                    CodIva = "0"
                ElseIf d.Item(5, ii).Value = Selvitix.ModMain.DevTaxNameSTR(1) Then
                    CodIva = "1"
                ElseIf d.Item(5, ii).Value = Selvitix.ModMain.DevTaxNameSTR(2) Then
                    CodIva = "2"
                ElseIf d.Item(5, ii).Value = Selvitix.ModMain.DevTaxNameSTR(3) Then
                    CodIva = "3"
                ElseIf d.Item(5, ii).Value = Selvitix.ModMain.DevTaxNameSTR(5) Then
                    CodIva = "4"
                Else : CodIva = "0"
                End If

                MynSend = If(IsNumeric(d.Item(16, ii).Value), CDbl(d.Item(16, ii).Value), 0)
                I = CDbl(d.Item(3, ii).Value)
                Iva = CDbl(I * CDbl(d.Item(0, ii).Value))
                Dim PP As String = CStr(d.Item(2, ii).Value)
                If Fis1 = True Then PP = "|" & d.Item(1, ii).Value.ToString & "|" & d.Item(2, ii).Value
                Dim StandProd As String = ""
                If CDbl(d.Item(0, ii).Value) <= 0 Then
                    StandProd = "@" & Microsoft.VisualBasic.Left(ReemP(PP), Escritos)
                Else
                    Dim Cantid As String = I.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    Dim PPPp As String = CDbl(d.Item(0, ii).Value).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)
                    StandProd = "G" & PP2 & CodIva & Cantid & "||" & PPPp & "||" & Microsoft.VisualBasic.Left(ReemP(PP), Escritos)
                End If
                CanReng = 0 : mcv = 0
' As in Tas1140_LegNotaDebito: a failure waits about 1.6 s and resends once, and a second failure
' cancels.
Send21:         If StandProd <> "" Then
                    mcv += 1 : flag50 = SendCmdToLast(StandProd, 50)
WaiF21:             System.Threading.Thread.Sleep(40)
                    CanReng = CanReng + 1
                    If (flag50 = True Or CanReng >= 40) = False Then GoTo WaiF21
                    If CanReng >= 40 And flag50 = False Then
                        Dim ERRORstate As Boolean = BIO_GetReadStatus()
                        If mcv = 1 Then GoTo Send21
                        BIO_CancelTR()
                        Return False
                    End If
                End If
Fra:
                If MynSend > 0 And CDbl(d.Item(0, ii).Value) > 0 Then
                    Dim Recargo As String = MynSend.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    flag50 = SendCmdToLast("GP-*" & Recargo, 50) : System.Threading.Thread.Sleep(50)
                    If flag50 = False Then BIO_CancelTR() : Return False
                End If
                If Fis3 = True And PP.Length > Escritos Then flag50 = SendCmdToLast("@" & Microsoft.VisualBasic.Mid(PP, Escritos + 1, Escritos), 50)
                If Fis7 = True And CStr(d.Item(18, ii).Value) <> "" And CStr(d.Item(19, ii).Value) <> "" Then
                    Dim loteser As String = "Lote # " & d.Item(18, ii).Value & "-" & d.Item(19, ii).Value
                    flag50 = SendCmdToLast("@" & Microsoft.VisualBasic.Left(loteser, Escritos), 50)
                End If
                If Fis2 And d.Item(7, ii).Value <> Nothing Then
                    flag50 = SendCmdToLast("@ Garantia: " & Microsoft.VisualBasic.Left(CStr(d.Item(7, ii).Value), Escritos - 11), 50)
                End If
                If Trim(CStr(d.Item(10, ii).Value)) <> "" And PREPARAsERIAL = False Then
                    Dim iSerial As Integer, SeriAlesLs As String
                    Dim returnAlerts As String() = Split(CStr(d.Item(10, ii).Value), "#")
                    For iSerial = LBound(returnAlerts) To UBound(returnAlerts) - 1
                        SeriAlesLs = "S/N: " & returnAlerts(iSerial)
                        flag50 = SendCmdToLast("@" & Microsoft.VisualBasic.Left(SeriAlesLs, Escritos), 50)
                        System.Threading.Thread.Sleep(20)
                    Next
                End If
            Next ii
            ' As before, "3" must succeed before barcode, discount, surcharge, footer and payment
            ' are sent.
            flag50 = SendCmdToLast("3", 50) : System.Threading.Thread.Sleep(50)
            If flag50 = False Then BIO_CancelTR() : Return False
            'imprimir codigobarra
            If Fis5 = True Then
                If SIcodigobarra = True Then
                    Dim RvcCB As String = BIO_CodigoBarra(CStr(PedNum), "y")
                    If RvcCB <> "" Then
                        flag50 = SendCmdToLast(RvcCB, 50)
                    End If
                End If
            End If

            If prdes > 0 Then
                Dim DescuMonta As String = prdes.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                flag50 = SendCmdToLast("GP-*" & DescuMonta, 50) : System.Threading.Thread.Sleep(50)
                If flag50 = False Then BIO_CancelTR() : Return False
            End If
            If prRec > 0 Then
                Dim RecargoMonta As String = prRec.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                flag50 = SendCmdToLast("GP+*" & RecargoMonta, 50) : System.Threading.Thread.Sleep(50)
                If flag50 = False Then BIO_CancelTR() : Return False
            End If
            'mensaje dinamico;
            Dim MsgCondicion As String = "CONTADO"
            ' On credit the condition text includes FechaVence and is cut to 38 characters;
            ' otherwise it is "CONTADO".
            If Cond_pago = True Then MsgCondicion = Microsoft.VisualBasic.Left("CREDITO, Vence: " & FechaVence, maxlnclte)
            Dim mvp As String = ""
            mvp = "Pedido: " & PedNum & " " & MsgCondicion & " "
            ' Footer lines are numbered from "i01" in this order: order line, seller, packages and
            ' transport, message, dynamic message, then the exchange-rate line. An order and
            ' condition that do not fit one line (order 12345 on credit) take a line each.
            If mvp.Length > maxlnclte + 1 Then
                dkWT = dkWT + 1 : flag50 = SendCmdToLast("i" & Format(dkWT, "00") & Microsoft.VisualBasic.Left("Pedido: " & PedNum, maxlnclte), 50)
                mvp = MsgCondicion
            End If
            ' mvp always ends with a space, so a 39-character value passes the split test and Left
            ' drops only that trailing space.
            dkWT = dkWT + 1 : flag50 = SendCmdToLast("i" & Format(dkWT, "00") & Microsoft.VisualBasic.Left(mvp, maxlnclte), 50)
            ' The seller line is sent only for names longer than 2 characters, cut to 38 with its
            ' label.
            If vendedor.Length > 2 Then
                dkWT = dkWT + 1 : flag50 = SendCmdToLast("i" & Format(dkWT, "00") & Microsoft.VisualBasic.Left("Vendedor: " & vendedor, maxlnclte), 50)
            End If
            'Transporte
            mvp = ""
            If CajasBul <> Nothing Then
                ' Packages are cut to 15 characters plus a space and transport to 22 (maxlnclte -
                ' 16), so together they fill at most 38 characters.
                mvp = Microsoft.VisualBasic.Left("Bultos: " & CajasBul, 15) & " "
            End If
            If Transporte <> "" Then
                mvp += Microsoft.VisualBasic.Left("Transp: " & Transporte, maxlnclte - 16)
            End If
            ' This line is skipped only when both packages and transport are empty.
            If mvp.Length > 1 Then
                dkWT = dkWT + 1 : flag50 = SendCmdToLast("i" & Format(dkWT, "00") & Microsoft.VisualBasic.Left(mvp, maxlnclte), 50)
            End If
            'MsgGarantia
            If mensajeNuevo.Length > 2 Then
                dkWT = dkWT + 1
                ' Unlike Tas1140_LegNotaDebito, the message is uppercased here.
                flag50 = SendCmdToLast("i" & Format(dkWT, "00") & Microsoft.VisualBasic.Left(mensajeNuevo.ToUpper(), maxlnclte), 50)
            End If

            ' FisMsgDynamic is shared state read here; longer than 2 characters gives one line,
            ' and longer than 38 adds a second with characters 39 to 76.
            If FisMsgDynamic.Length > 2 Then
                dkWT = dkWT + 1
                flag50 = SendCmdToLast("i" & Format(dkWT, "00") & Microsoft.VisualBasic.Left(FisMsgDynamic.ToString(), maxlnclte), 50)
                If FisMsgDynamic.Length > maxlnclte Then
                    dkWT = dkWT + 1
                    flag50 = SendCmdToLast("i" & Format(dkWT, "00") & Microsoft.VisualBasic.Mid(FisMsgDynamic.ToString(), maxlnclte + 1, maxlnclte), 50)
                End If
            End If
            If Fis8 = True Then
                ' With Fis8 a line from ColetillaTasaCambioFiscal for MontoApagar is added as the
                ' last footer line, cut to 38.
                Dim tbc = ColetillaTasaCambioFiscal(MontoApagar, 0)
                dkWT = dkWT + 1
                flag50 = SendCmdToLast("i" & Format(dkWT, "00") & Microsoft.VisualBasic.Left(tbc, maxlnclte), 50)
            End If

            ' Here credit always sends "109" and cash passes 0 as the IGTF amount; there is no
            ' "199" step.
            If Cond_pago = True Then
                flag50 = SendCmdToLast("109", 50)
                'El IGTF, aparecera de lo que introduzcan en la libreria de los medios de pago con la opcion 1 para el dolar.
                System.Threading.Thread.Sleep(50)
            Else
                flag50 = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                System.Threading.Thread.Sleep(50)
            End If
            If flag50 = False Then BIO_CancelTR() : Return False
            ' Success closes the port and returns True; on PFNerror the document is cancelled only
            ' when the status read returns True.
            If PFNerror = False Then BIO_Closeport() : Return True

            If BIO_GetReadStatus() = True Then BIO_CancelTR() : Return False
        Catch ex As Exception
            ' Exceptions are handled as in Tas1140_LegNotaDebito: message box, cancel, PFNerror
            ' set, then False.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
        End Try
        Return False
    End Function
#End Region

End Class
