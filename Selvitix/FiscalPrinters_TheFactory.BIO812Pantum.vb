' Prints one fiscal document per call on a serial fiscal printer, building text commands from a
' DataGridView and passing each to SendCmdToLast, which returns whether the printer accepted it.
' Both functions follow the same order: open and status-check the port, send numbered customer
' header lines, send one item command per grid row with its note lines, send "3", then the
' document-level discount and surcharge, footer lines, payments and an optional "199". They track
' progress in the shared PFNerror flag, and shared settings (the Fis flags, SIcodigobarra,
' PREPARAsERIAL, VlFlag50) decide which optional lines are sent. A hard failure calls BIO_CancelTR
' and returns False, while success calls BIO_Closeport. The two functions differ in the item
' prefix ("D+" or "F+"), the header lines, how zero-quantity rows and item retries are handled,
' and the footer content.
Imports System.IO.Ports
Imports Selvitix.ModMain
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.IO.MemoryMappedFiles

Partial Public Class FiscalPrinters_TheFactory

#Region "BEMATECH-ET 1000 (Primer acomodo)"


    ''' <summary>
    ''' Prints one sales document from the grid passed in Obji and returns True only when PFNerror
    ''' is still False at the end. Grid columns used: 0 quantity, 2 description, 3 unit price, 5 tax
    ''' name, 7 warranty, 10 serials, 16 per-item discount, 18 and 19 lot. The cast and port setup
    ''' run before the Try, so a non-grid Obji throws to the caller instead of cancelling.
    ''' </summary>
    Friend Function BIO_LegNotaDebito812(det_Pago As String, Obji As Object, MontoApagar As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, mensajeNuevo As String, PedNum As Integer, nota1 As String, nota2 As String, serialprt1 As String, NmontoIGTF As Double) As Boolean
        Dim Mipas As DataGridView = CType(Obji, DataGridView)
        Dim vlPrint As Double, vlunitar As Double, VlTipoIva As Char
        Dim vlRecargo As Double, RespuestasP As Boolean
        ' CanDigitosLinea caps item and note text at 127 characters, and CantDig caps each header
        ' and footer line at 40. comodin follows "G" in every item command and is the only part of
        ' that prefix set differently from Pantum_Legal.
        Dim CanDigitosLinea As Integer = 127, CantDig As Integer = 40, comodin As String = "D+"
        Dim carsE As Short = 0, carsPie As Short = 0
        BIO_Iniciopts()
        ' One retry: if the status read returns True, the port is forced open again after 100 ms
        ' and read once more. A clean first read clears PFNerror.
        If BIO_GetReadStatus() Then
            PFNerror = True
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
        ' When both status reads return True, the call cancels and ends here, before the flag
        ' check and before any header command is sent.
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If

        BIO_Checkflagf21()
        Threading.Thread.Sleep(20)
        Try

            ' An empty name or ID is replaced with "No Aplica", so the iS* and iR* commands always
            ' carry text. A failure of either one cancels at once.
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"
            RespuestasP = SendCmdToLast("iS*" & Left(clinti, CantDig), 50)

            If RespuestasP = False Then
                BIO_CancelTR()
                Return False
            End If

            RespuestasP = SendCmdToLast("iR*" & Left(cii, 30), 50)
            If RespuestasP = False Then
                BIO_CancelTR()
                Return False
            End If
            If serialprt1 = "" Then serialprt1 = "No Aplica"
            ' A failure of iF*, iI* or iD* only sets PFNerror. The cancel for these waits until
            ' the address and phone lines have also been sent, at the PFNerror check below.
            RespuestasP = SendCmdToLast("iF*" & Left(nota1, 15), 50) '"iF*O:B02000136P:99999999999"
            If RespuestasP = False Then PFNerror = True
            RespuestasP = SendCmdToLast("iI*" & Left(serialprt1, 32), 50)
            If RespuestasP = False Then PFNerror = True
            ' A nota2 longer than 8 characters is cut to its first 6 and last 2 characters, so a
            ' 10-character value keeps characters 1-6 and 9-10. A value of 8 characters or fewer
            ' passes unchanged.
            RespuestasP = SendCmdToLast("iD*" & If(Len(nota2) > 8, Left(nota2, 6) & Right(nota2, 2), nota2), 50) 'D220612
            If RespuestasP = False Then PFNerror = True
            ' Header lines are numbered from carsE. The address takes i01, plus i02 with
            ' characters 41-80 when it is longer than 40 (anything past 80 is dropped), and the
            ' phone/operator line takes the next number. The results of these sends are
            ' overwritten and never checked.
            If diri <> Nothing Then
                carsE = carsE + 1
                RespuestasP = SendCmdToLast("i" & Format(carsE, "00") & Left(diri, CantDig), 50)

                If diri.Length > CantDig Then
                    carsE = carsE + 1
                    RespuestasP = SendCmdToLast("i" & Format(carsE, "00") & Mid(diri, CantDig + 1, CantDig), 50)
                End If
            End If
            ' Phone and operator share one line: "Tlf: " plus the number and a space, then
            ' "Operador: " plus the shift operator, cut to 40 characters. The line is skipped only
            ' when both parts are empty.
            Dim VlTelIN As String = ""
            If tili <> Nothing Then
                VlTelIN = VlTelIN & "Tlf: " & tili & " "
            End If
            If OperadorDiariodeTurno <> "" Then
                VlTelIN = VlTelIN & "Operador: " & OperadorDiariodeTurno
            End If
            If VlTelIN <> "" Then
                carsE = carsE + 1
                RespuestasP = SendCmdToLast("i" & Format(carsE, "00") & Left(VlTelIN, CantDig), 50)
            End If

            Threading.Thread.Sleep(50)
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If

            Dim m As Integer
            ' For each row, column 5 is compared with DevTaxNameSTR entries 0-3 and 5, giving tax
            ' codes "0" to "4". A name that matches none of them is sent as "0".
            For m = 0 To Mipas.Rows.Count - 1
                If Mipas.Item(5, m).Value = DevTaxNameSTR(0) Then
                    VlTipoIva = "0"
                ElseIf Mipas.Item(5, m).Value = DevTaxNameSTR(1) Then
                    VlTipoIva = "1"
                ElseIf Mipas.Item(5, m).Value = DevTaxNameSTR(2) Then
                    VlTipoIva = "2"
                ElseIf Mipas.Item(5, m).Value = DevTaxNameSTR(3) Then
                    VlTipoIva = "3"
                ElseIf Mipas.Item(5, m).Value = DevTaxNameSTR(5) Then 'campo 5 
                    VlTipoIva = "4"
                Else
                    VlTipoIva = "0"
                End If
                ' A row whose column 16 is not numeric gets no item discount.
                If IsNumeric(Mipas.Item(16, m).Value) = True Then
                    vlRecargo = Mipas.Item(16, m).Value
                Else
                    vlRecargo = 0
                End If
                ' A non-numeric price or quantity makes these conversions throw, which goes to the
                ' Catch and cancels the document.
                vlunitar = Mipas.Item(3, m).Value
                vlPrint = vlunitar * CDbl(Mipas.Item(0, m).Value)

                Dim Art_Desc As String = Mipas.Item(2, m).Value
                ' With Fis1 the description is prefixed by column 1 between bars, e.g.
                ' "|A7|Cable". The 127-character cut and the Fis3 overflow line both measure this
                ' longer text.
                If Fis1 Then
                    Art_Desc = "|" & Mipas.Item(1, m).Value.ToString & "|" & Mipas.Item(2, m).Value
                End If

                ' Rows with quantity 0 or less send no item command or discount, but their note
                ' lines below are still sent.
                If CDbl(Mipas.Item(0, m).Value) <= 0 Then
                Else

                    ' The decimal separator is always a dot. Price 12.5, quantity 2 and tax "1"
                    ' give "GD+112.50||2.000||" followed by the description.
                    Dim vlunitarInv As String = vlunitar.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    Dim vlCantidadesInv As String = CDbl(Mipas.Item(0, m).Value).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)
                    Dim cmdArticulo As String = "G" & comodin & VlTipoIva & vlunitarInv & "||" & vlCantidadesInv _
                        & "||" & Left(ReemP(Art_Desc), CanDigitosLinea)
                    Dim vlcontalimit As Integer = 0
                    RespuestasP = SendCmdToLast(cmdArticulo, 50)
                    ' A success exits after 60 ms. After a failure the command is sent again after
                    ' each 60 ms pause, up to 30 times, and then cancels.
                    Do
                        Threading.Thread.Sleep(60)
                        vlcontalimit = vlcontalimit + 1
                        If RespuestasP = False Then RespuestasP = SendCmdToLast(cmdArticulo, 50)
                    Loop Until RespuestasP = True Or vlcontalimit = 30

                    If vlcontalimit >= 30 And RespuestasP = False Then
                        ' Before the status read and cancel, TotalWorkBs is set to the failed
                        ' row's unit price times its quantity.
                        TotalWorkBs = vlPrint
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                ' The row's column 16 amount follows its item command as GP-* with two invariant
                ' decimals, so 5 becomes "GP-*5.00". A failure cancels the whole document.
                If vlRecargo > 0 And CDbl(Mipas.Item(0, m).Value) > 0 Then
                    Dim prcRecInv As String = vlRecargo.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    RespuestasP = SendCmdToLast("GP-*" & prcRecInv, 50)
                    Threading.Thread.Sleep(50)
                    If RespuestasP = False Then
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                ' With Fis3, description text past 127 characters is sent as one "@" line holding
                ' characters 128-254. Anything beyond that is not printed.
                If Fis3 And Art_Desc.Length > CanDigitosLinea Then
                    RespuestasP = SendCmdToLast("@" & Mid(Art_Desc, CanDigitosLinea + 1, CanDigitosLinea), 50)
                End If
                ' The lot line needs Fis7 and both columns 18 and 19 non-empty, and reads "Lote #
                ' " + column 18 + "-" + column 19. Its send result is not checked.
                If Fis7 And Mipas.Item(18, m).Value <> "" And Mipas.Item(19, m).Value <> "" Then
                    Dim MensajexL As String = "Lote # " & Mipas.Item(18, m).Value & "-" & Mipas.Item(19, m).Value
                    RespuestasP = SendCmdToLast("@" & Left(MensajexL, CanDigitosLinea), 50)
                End If
                If Fis2 And Mipas.Item(7, m).Value <> Nothing Then
                    ' The warranty text is cut to 116 characters so that, after the 11 characters
                    ' of " Garantia: ", the part after "@" stays within 127.
                    RespuestasP = SendCmdToLast("@ Garantia: " & Left(Mipas.Item(7, m).Value, CanDigitosLinea - 11), 50)
                End If
                If Trim(Mipas.Item(10, m).Value) <> "" And PREPARAsERIAL = False Then
                    Dim partes() As String
                    Dim ik As Integer

                    ' Only segments followed by a "#" are printed, because the loop stops one
                    ' short of UBound. "A1#B2#" prints A1 and B2, while "A1#B2" prints only A1.
                    partes = Split(Mipas.Item(10, m).Value, "#")
                    For ik = LBound(partes) To UBound(partes) - 1
                        RespuestasP = SendCmdToLast("@" & Left("S/N: " & partes(ik), CanDigitosLinea), 50)
                        Threading.Thread.Sleep(20)
                    Next
                End If
            Next
            ' "3" is sent once after all rows, even when the grid has no rows, and its failure
            ' cancels. Footer lines after it number from 01 again through carsPie.
            RespuestasP = SendCmdToLast("3", 50)
            Threading.Thread.Sleep(50)
            If RespuestasP = False Then
                BIO_CancelTR()
                Return False
            End If
            ' With Fis5 and SIcodigobarra, a code built from PedNum with "y" is sent. An empty
            ' result from BIO_CodigoBarra sends nothing, and the send result is not checked.
            If Fis5 Then 'Codigo de barra para rastreo
                If SIcodigobarra Then
                    Dim cmdCB As String = BIO_CodigoBarra(PedNum, "y")
                    If cmdCB <> "" Then RespuestasP = SendCmdToLast(cmdCB, 50)
                End If
            End If
            ' The document-level discount (prdes) and surcharge (prRec) are each sent only when
            ' above zero, as GP-* and GP+* with two invariant decimals. A failure of either
            ' cancels.
            If prdes > 0 Then
                Dim prcdesInv As String = prdes.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                RespuestasP = SendCmdToLast("GP-*" & prcdesInv, 50)
                Threading.Thread.Sleep(50)
                If RespuestasP = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            If prRec > 0 Then   'Recargo
                Dim prcdesInv As String = prRec.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                RespuestasP = SendCmdToLast("GP+*" & prcdesInv, 50)
                Threading.Thread.Sleep(50)
                If RespuestasP = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            ' mensajeNuevo becomes footer line i01 only when it is longer than 2 characters. A
            ' Nothing value throws here and goes to the Catch.
            If mensajeNuevo.Length > 2 Then
                carsPie = carsPie + 1
                RespuestasP = SendCmdToLast("i" & Format(carsPie, "00") & Left(mensajeNuevo, CantDig), 50)
            End If
            ' On credit (Cond_pago) with no IGTF amount, the single command "109" is sent. On
            ' credit with IGTF, or whenever Cond_pago is False, BIO_MediosdePagos sends the
            ' payment detail. Either result decides whether to cancel.
            If Cond_pago Then
                If NmontoIGTF > 0 Then
                    RespuestasP = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    Threading.Thread.Sleep(50)
                Else
                    RespuestasP = SendCmdToLast("109", 50)
                    Threading.Thread.Sleep(50)
                End If
            Else
                RespuestasP = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                Threading.Thread.Sleep(50)
            End If
            If RespuestasP = False Then
                BIO_CancelTR()
                Return False
            End If
            'Flag F50=1
            If VlFlag50 = 1 Then
                ' "199" is sent only when VlFlag50 is 1. Its failure does not cancel here but
                ' makes the final check below return False.
                RespuestasP = SendCmdToLast("199", 50)
                If RespuestasP = False Then PFNerror = True
            End If
            ' Success needs PFNerror to be still False, and then the port is closed. Otherwise the
            ' cancel is sent only if the status read returns True, and False is returned in both
            ' cases.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then
                    BIO_CancelTR()
                End If

                Return False
            End If
        Catch ex As Exception
            ' Any exception inside the Try, such as a bad cell value, shows this message, cancels,
            ' and leaves PFNerror True.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Follows the same flow as BIO_LegNotaDebito812 with the prefix "F+", with these differences:
    ''' the header has no iF*, iI* or iD* lines and is sent only when both name and ID are given;
    ''' zero-quantity rows print as plain "@" text; each row may get its own barcode; and the footer
    ''' carries order, terms, seller, packages, transport, message and exchange-rate lines.
    ''' </summary>
    Friend Function Pantum_Legal(det_Pago As String, Obji As Object, MontoApagar As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, mensajeNuevo As String, PedNum As Integer, Optional nota1 As String = "", Optional nota2 As String = "", Optional CuponDesc As String = "", Optional NmontoIGTF As Double = 0) As Boolean
        Dim Mipas As DataGridView = CType(Obji, DataGridView)
        Dim vlPrint As Double, vlunitar As Double, VlTipoIva As Char
        Dim vlRecargo As Double, RespuestasP As Boolean
        Dim CanDigitosLinea As Integer = 127, CantDig As Integer = 40, comodin As String = "F+"

        Dim carsE As Short = 0, carsPie As Short = 0
        BIO_Iniciopts()
        ' This is the same single-retry status check as in the first function. A failure cancels
        ' before any header command is sent.
        If BIO_GetReadStatus() Then
            PFNerror = True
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
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If
        BIO_Checkflagf21()
        Threading.Thread.Sleep(20)
        Try
            ' In VB a string compared "<> Nothing" is also False for "", so an empty name or ID
            ' skips the whole header block, including the address and phone lines.
            If clinti <> Nothing And cii <> Nothing Then
                ' The ID goes first here (iR* then iS*), and a failure of either one cancels.
                RespuestasP = SendCmdToLast("iR*" & Left(cii, 30), 50)
                If RespuestasP = False Then
                    BIO_CancelTR()
                    Return False
                End If
                ' The name is limited to 27 characters (40 - 13). Only when it is 28 or more
                ' characters long is the rest, from character 28, sent in upper case on line "00".
                RespuestasP = SendCmdToLast("iS*" & Left(clinti, CantDig - 13), 50)
                If RespuestasP = False Then
                    BIO_CancelTR()
                    Return False
                End If
                If clinti.Length > CantDig - 13 Then
                    RespuestasP = SendCmdToLast("i00" & Mid(UCase(clinti), CantDig - 13 + 1, CantDig), 50)
                End If

                If diri <> Nothing Then
                    carsE = carsE + 1
                    RespuestasP = SendCmdToLast("i" & Format(carsE, "00") & Left(diri, CantDig), 50)

                    If diri.Length > CantDig Then
                        carsE = carsE + 1
                        RespuestasP = SendCmdToLast("i" & Format(carsE, "00") & Mid(diri, CantDig + 1, CantDig), 50)
                    End If
                End If


                Dim VlTelIN As String = ""
                If tili <> Nothing Then
                    VlTelIN = VlTelIN & "Tlf: " & tili & " "
                End If
                If OperadorDiariodeTurno <> "" Then
                    VlTelIN = VlTelIN & "Operador: " & OperadorDiariodeTurno
                End If
                If VlTelIN <> "" Then
                    carsE = carsE + 1
                    RespuestasP = SendCmdToLast("i" & Format(carsE, "00") & Left(VlTelIN, CantDig), 50)
                End If
            End If

            Threading.Thread.Sleep(50)
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If
            Dim m As Integer
            For m = 0 To Mipas.Rows.Count - 1
                If Mipas.Item(5, m).Value = DevTaxNameSTR(0) Then
                    VlTipoIva = "0"
                ElseIf Mipas.Item(5, m).Value = DevTaxNameSTR(1) Then
                    VlTipoIva = "1"
                ElseIf Mipas.Item(5, m).Value = DevTaxNameSTR(2) Then
                    VlTipoIva = "2"
                ElseIf Mipas.Item(5, m).Value = DevTaxNameSTR(3) Then
                    VlTipoIva = "3"
                ElseIf Mipas.Item(5, m).Value = DevTaxNameSTR(5) Then 'campo 5 
                    VlTipoIva = "4"
                Else
                    VlTipoIva = "0"
                End If
                If IsNumeric(Mipas.Item(16, m).Value) = True Then
                    vlRecargo = Mipas.Item(16, m).Value
                Else
                    vlRecargo = 0
                End If

                vlunitar = Mipas.Item(3, m).Value
                vlPrint = vlunitar * CDbl(Mipas.Item(0, m).Value)
                Dim Art_Desc As String = Mipas.Item(2, m).Value
                If Fis1 Then
                    Art_Desc = "|" & Mipas.Item(1, m).Value.ToString & "|" & Mipas.Item(2, m).Value
                End If

                Dim CmdArti As String = ""
                ' A row with zero or negative quantity becomes an "@" text line holding its
                ' description instead of an item. It still goes through the send-and-retry below.
                If CDbl(Mipas.Item(0, m).Value) <= 0 Then

                    CmdArti = "@" & Left(ReemP(Art_Desc), CanDigitosLinea)
                Else
                    Dim vlunitarInv As String = vlunitar.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    Dim vlCantidadesInv As String = CDbl(Mipas.Item(0, m).Value).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)
                    CmdArti = "G" & comodin & VlTipoIva & vlunitarInv & "||" & vlCantidadesInv _
                                & "||" & Left(ReemP(Art_Desc), CanDigitosLinea)

                End If
                Dim vlcontalimit As Integer = 0
                ' RR counts attempts for this row. The command is sent at BuclArti. If it is
                ' accepted, the loop exits after one 40 ms pause. If not, the loop only waits 40
                ' pauses of 40 ms (about 1.6 s) without resending, then the status is read and the
                ' jump back sends once more. A second failure cancels.
                Dim RR As Byte = 0
BuclArti:
                RR = RR + 1
                vlcontalimit = 0
                RespuestasP = SendCmdToLast(CmdArti, 50)
                Do
                    Threading.Thread.Sleep(40)
                    vlcontalimit = vlcontalimit + 1
                Loop Until RespuestasP = True Or vlcontalimit = 40

                If vlcontalimit >= 40 And RespuestasP = False Then
                    BIO_GetReadStatus()
                    If RR = 1 Then
                        GoTo BuclArti
                    Else
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                ' The item discount is sent only for a positive quantity, so the text-only line of
                ' a zero-quantity row never gets one.
                If vlRecargo > 0 And CDbl(Mipas.Item(0, m).Value) > 0 Then
                    Dim prcRecInv As String = vlRecargo.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    RespuestasP = SendCmdToLast("GP-*" & prcRecInv, 50)
                    Threading.Thread.Sleep(50)
                    If RespuestasP = False Then
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                If Fis3 And Art_Desc.Length > CanDigitosLinea Then
                    RespuestasP = SendCmdToLast("@" & Mid(Art_Desc, CanDigitosLinea + 1, CanDigitosLinea), 50)
                End If
                If Fis7 And Mipas.Item(18, m).Value <> "" And Mipas.Item(19, m).Value <> "" Then
                    Dim MensajexL As String = "Lote # " & Mipas.Item(18, m).Value & "-" & Mipas.Item(19, m).Value
                    RespuestasP = SendCmdToLast("@" & Left(MensajexL, CanDigitosLinea), 50)
                End If
                If Fis2 And Mipas.Item(7, m).Value <> Nothing Then
                    RespuestasP = SendCmdToLast("@ Garantia: " & Left(Mipas.Item(7, m).Value, CanDigitosLinea - 11), 50)
                End If

                If Trim(Mipas.Item(10, m).Value) <> "" And PREPARAsERIAL = False Then
                    Dim partes() As String
                    Dim ik As Integer

                    partes = Split(Mipas.Item(10, m).Value, "#")
                    For ik = LBound(partes) To UBound(partes) - 1
                        RespuestasP = SendCmdToLast("@" & Left("S/N: " & partes(ik), CanDigitosLinea), 50)
                        Threading.Thread.Sleep(20)
                    Next
                End If
                ' A per-row barcode needs SIcodigobarra, Fis6 and CodPartfis above 0. Its input
                ' comes from PrepareCodeClic with column 1, the quantity, PedNum and the row index
                ' m, and it uses "Y" where the Fis5 code uses "y".
                If SIcodigobarra Then
                    If Fis6 And CodPartfis > 0 Then
                        Dim cmdCB As String = BIO_CodigoBarra(PrepareCodeClic(Mipas.Item(1, m).Value, Mipas.Item(0, m).Value, PedNum, m), "Y")
                        If cmdCB <> "" Then RespuestasP = SendCmdToLast(cmdCB, 50)
                    End If
                End If

            Next

            'Se cierra el bloque de venta por items
            RespuestasP = SendCmdToLast("3", 50)
            Threading.Thread.Sleep(50)
            If RespuestasP = False Then
                BIO_CancelTR()
                Return False
            End If

            If Fis5 Then 'Codigo de barra para rastreo
                If SIcodigobarra Then
                    Dim cmdCB As String = BIO_CodigoBarra(PedNum, "y")
                    If cmdCB <> "" Then RespuestasP = SendCmdToLast(cmdCB, 50)
                End If
            End If

            If prdes > 0 Then
                Dim prcdesInv As String = prdes.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                RespuestasP = SendCmdToLast("GP-*" & prcdesInv, 50)
                Threading.Thread.Sleep(50)
                If RespuestasP = False Then
                    BIO_CancelTR()
                    Return False
                End If

            End If
            If prRec > 0 Then   'Recargo
                Dim prcdesInv As String = prRec.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                RespuestasP = SendCmdToLast("GP+*" & prcdesInv, 50)
                Threading.Thread.Sleep(50)
                If RespuestasP = False Then
                    BIO_CancelTR()
                    Return False
                End If

            End If


            ' The first footer line is "Pedido: " + PedNum + the terms. The terms are CONTADO, or
            ' on credit "CREDITO, Vence: " + FechaVence cut to 40. PedNum 15 paid in cash gives
            ' "Pedido: 15 CONTADO ", and the whole line is cut to 40 again.
            Dim condiP As String = "CONTADO"
            If Cond_pago Then
                condiP = Left("CREDITO, Vence: " & FechaVence, CantDig)
            End If

            Dim Linea4 As String = ""

            Linea4 = "Pedido: " & PedNum & " " & condiP & " "

            carsPie = carsPie + 1
            RespuestasP = SendCmdToLast("i" & Format(carsPie, "00") & Left(Linea4, CantDig), 50)

            ' The seller line needs a name longer than 2 characters. A Nothing vendedor throws and
            ' goes to the Catch.
            If vendedor.Length > 2 Then
                carsPie = carsPie + 1
                RespuestasP = SendCmdToLast("i" & Format(carsPie, "00") & Left("Vendedor: " & vendedor, CantDig), 50)
            End If

            'Line 5
            Linea4 = ""

            ' Packages and transport share one line: "Bultos: " + value cut to 15 plus a space,
            ' then "Transp: " + value cut to 24 (40 - 16). CajasBul "3" with Transporte "Moto"
            ' gives "Bultos: 3 Transp: Moto". The line is sent only when it is longer than 1
            ' character.
            If CajasBul <> Nothing Then
                Linea4 = Left("Bultos: " & CajasBul, 15) & " "
            End If

            If Transporte <> "" Then
                Linea4 += Left("Transp: " & Transporte, CantDig - 16)
            End If

            If Linea4.Length > 1 Then
                carsPie = carsPie + 1
                RespuestasP = SendCmdToLast("i" & Format(carsPie, "00") & Left(Linea4, CantDig), 50)

            End If

            'Line 6
            If mensajeNuevo.Length > 2 Then
                carsPie = carsPie + 1
                RespuestasP = SendCmdToLast("i" & Format(carsPie, "00") & Left(mensajeNuevo.ToUpper, CantDig), 50)
            End If

            ' FisMsgDynamic is sent only when longer than 2 characters, and unlike mensajeNuevo it
            ' is not upper-cased.
            If FisMsgDynamic.Length > 2 Then
                carsPie = carsPie + 1
                RespuestasP = SendCmdToLast("i" & Format(carsPie, "00") & Left(FisMsgDynamic.ToString(), CantDig), 50)
                ' A second line holds characters 41-80 and is sent only when the message is longer
                ' than 40 characters.
                If FisMsgDynamic.Length > CantDig Then
                    carsPie = carsPie + 1
                    RespuestasP = SendCmdToLast("i" & Format(carsPie, "00") & Mid(FisMsgDynamic.ToString(), CantDig + 1, CantDig), 50)
                End If
            End If
            ' With Fis8, the text that ColetillaTasaCambioFiscal returns for MontoApagar is cut to
            ' 40 and sent as the last footer line before payment.
            If Fis8 Then
                carsPie = carsPie + 1
                RespuestasP = SendCmdToLast("i" & Format(carsPie, "00") & Left(ColetillaTasaCambioFiscal(MontoApagar, 0), CantDig), 50)
            End If

            ' The payment branch matches the first function: "109" on credit without IGTF, and
            ' BIO_MediosdePagos in every other case.
            If Cond_pago Then
                If NmontoIGTF > 0 Then
                    RespuestasP = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    Threading.Thread.Sleep(50)
                Else
                    RespuestasP = SendCmdToLast("109", 50)
                    Threading.Thread.Sleep(50)
                End If
            Else
                RespuestasP = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                Threading.Thread.Sleep(50)
            End If
            If RespuestasP = False Then
                BIO_CancelTR()
                Return False
            End If
            'Flag F50=1
            If VlFlag50 = 1 Then
                RespuestasP = SendCmdToLast("199", 50)
                If RespuestasP = False Then PFNerror = True
            End If
            ' When PFNerror is set and the status read returns False, no Return runs. The function
            ' then ends with its default value False and sends no cancel.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")

            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

#End Region

End Class
