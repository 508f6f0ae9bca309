' Prints one fiscal invoice from the rows of a grid on a fiscal printer. It checks the printer
' status, sends numbered header lines, sends one sale command per row with its extra text lines,
' then the subtotal, global percentage adjustments and footer lines, and ends with a payment or
' credit closing. Every command goes through SendCmdToLast. A checked failure calls BIO_CancelTR
' and returns False, so the invoice is not left open. The shared flag PFNerror decides whether
' printing starts and whether the job ends as a success, and BIO_Closeport is only reached on that
' success path.
Imports System.Threading.Thread
Partial Public Class FiscalPrinters_TheFactory

#Region "Oki PT801"
    ''' <summary>
    ''' Returns True only when every checked command succeeds and PFNerror is still clear at the
    ''' end. Grid columns used: 0 quantity, 1 code prefix, 2 code/description, 3 unit price, 5 tax
    ''' name, 7 warranty, 10 serials, 16 item discount percent, 18 and 19 lot parts.
    ''' </summary>
    Friend Function Oki_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, Optional ByVal nota1 As String = "", Optional ByVal nota2 As String = "", Optional ByVal CuponDesc As String = "") As Boolean
        Dim GV As DataGridView
        ' This conversion sits outside the Try, so an Obji that is not a grid throws out of the
        ' method instead of reaching the Catch.
        GV = Obji

        ' The port is initialised and the status is read before the flag check, ahead of any print
        ' command.
        BIO_Iniciopts()
        PFNerror = BIO_GetReadStatus()
        BIO_Checkflagf21()
        Sleep(10)
        ' Stops before anything is printed if the status read flagged an error.
        If PFNerror = True Then
            BIO_CancelTR()
            Oki_Legal = False
            Exit Function
        End If
        Try
            Dim Vtasa As Double
            Dim totalitem As Double
            Dim LenNameItem As Integer
            Dim C1 As Short
            Dim C2 As Short
            Dim C11 As Integer
            Dim Coldesc As Char
            Dim RT As Boolean
            Dim LenLine As Integer
            ' Printable width of a text line; every header and footer text is cut to it.
            LenLine = 40
            Dim condicionPago As String = "CONTADO"
            If Cond_pago = True Then condicionPago = Left("CREDITO, Vence: " & FechaVence, 39)
            Dim Comando As String = ""
            ' With SItamPapel 0, a long name or address gets a second line and the payment
            ' condition gets a line of its own. Otherwise each fits on one line and the condition
            ' joins the order line.
            If SItamPapel = 0 Then
                If clinti <> Nothing And cii <> Nothing Then
                    C1 = C1 + 1
                    ' Header lines are "i", a two-digit counter and the text, so the third line
                    ' starts "i03". The ID line is capped at 30 characters.
                    RT = SendCmdToLast("i" & Format(C1, "00") & Left(IDpais.ToString & " " & cii, 30), 50)
                    If RT = False Then
                        BIO_CancelTR()
                        Return False
                    End If
                    C1 = C1 + 1
                    ' The name is cut to 31 characters so that with the 9-character "CLIENTE: "
                    ' prefix the line is at most 40.
                    RT = SendCmdToLast("i" & Format(C1, "00") & Left("CLIENTE: " & Left(UCase(clinti), LenLine - 9), LenLine), 50)
                    If RT = False Then
                        BIO_CancelTR()
                        Return False
                    End If
                    ' A 50-character name prints characters 1 to 31 here and 32 to 50 on the next
                    ' line. Characters past 71 are dropped.
                    If clinti.Length > LenLine - 9 Then
                        C1 = C1 + 1
                        RT = SendCmdToLast("i" & Format(C1, "00") & Mid(UCase(clinti), LenLine - 9 + 1, LenLine), 50)
                    End If
                    If diri <> Nothing Then
                        Dim direcC As String = diri & " " & tili
                        C1 = C1 + 1
                        RT = SendCmdToLast("i" & Format(C1, "00") & Left(direcC, LenLine), 50)
                        If direcC.Length > LenLine And SItamPapel = 0 Then
                            C1 = C1 + 1
                            RT = SendCmdToLast("i" & Format(C1, "00") & Mid(direcC, LenLine + 1, LenLine), 50)
                        End If
                    End If
                End If
                ' The order part is at most 19 characters plus a space. The vendor part, at most
                ' 18, is added only for names longer than 2 characters, so the line stays within
                ' 40.
                Comando = Left("Pedido: " & PedNum, 19) & " "
                If vendedor.Length > 2 Then Comando = Comando & Left("Vend: " & vendedor, 18)
                C1 = C1 + 1
                RT = SendCmdToLast("i" & Format(C1, "00") & Left(Comando, LenLine), 50)
                C1 = C1 + 1
                SendCmdToLast("i" & Format(C1, "00") & condicionPago, 50)
            Else
                If clinti <> Nothing And cii <> Nothing Then
                    C1 = C1 + 1
                    RT = SendCmdToLast("i" & Format(C1, "00") & Left(IDpais.ToString & " " & cii, 30), 50)
                    If RT = False Then
                        BIO_CancelTR()
                        Return False
                    End If
                    C1 = C1 + 1
                    RT = SendCmdToLast("i" & Format(C1, "00") & Left("CLIENTE: " & Left(UCase(clinti), LenLine - 9), LenLine), 50)
                    If RT = False Then
                        BIO_CancelTR()
                        Return False
                    End If
                    If diri <> Nothing Then
                        Dim direcC As String = diri & " " & tili
                        C1 = C1 + 1
                        RT = SendCmdToLast("i" & Format(C1, "00") & Left(direcC, LenLine), 50)
                    End If
                End If
                ' Order, condition and vendor share one line cut to 40, so a long credit condition
                ' can push the vendor text off the line.
                Comando = Left("Pedido: " & PedNum, 19) & " " & condicionPago & " "
                If vendedor.Length > 2 Then Comando = Comando & Left("Vend: " & vendedor, 18)
                C1 = C1 + 1
                RT = SendCmdToLast("i" & Format(C1, "00") & Left(Comando, LenLine), 50)
            End If
            Sleep(10)
            ' PFNerror is checked again before any item is sent.
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If

            LenNameItem = 39
            For C11 = 0 To GV.Rows.Count - 1
                ' The tax name selects the first character of the sale command: entries 1, 2 and 3
                ' give "!", a double quote and "#". Entries 0, 4, 5 and unknown names give a
                ' space.
                If GV.Item(5, C11).Value = DevTaxNameSTR(0) Then
                    Coldesc = " "
                ElseIf GV.Item(5, C11).Value = DevTaxNameSTR(1) Then
                    Coldesc = "!"
                ElseIf GV.Item(5, C11).Value = DevTaxNameSTR(2) Then 'T Y
                    Coldesc = """"
                ElseIf GV.Item(5, C11).Value = DevTaxNameSTR(3) Then 'T N
                    Coldesc = "#"
                ElseIf GV.Item(5, C11).Value = DevTaxNameSTR(4) Then 'EXONERADO
                    Coldesc = " "
                ElseIf GV.Item(5, C11).Value = DevTaxNameSTR(5) Then 'SDCRECF
                    Coldesc = " "
                Else
                    Coldesc = " "
                End If
                Dim DisVal As Double = 0
                If IsNumeric(GV.Item(16, C11).Value) Then DisVal = CDbl(GV.Item(16, C11).Value)
                Vtasa = GV.Item(3, C11).Value
                ' Price times quantity, kept only to report the row if it finally fails.
                totalitem = CDbl(Vtasa * CDbl(GV.Item(0, C11).Value))
                Dim codigo As String = GV.Item(2, C11).Value
                ' With Fis1 the column 1 value and a hyphen go before the code.
                If Fis1 Then codigo = GV.Item(1, C11).Value.ToString & "-" & GV.Item(2, C11).Value
                If CDbl(GV.Item(0, C11).Value) > 0 Then
                    ' Price and quantity are sent as bare digits: a quantity of 2.5 formats as
                    ' "00002.500" and is sent as "00002500". The price's digit count follows
                    ' IdBsFormat.
                    Dim PrecioV = Replace(Replace(Format(Vtasa, IdBsFormat), ",", "", 1, -1, CompareMethod.Binary), ".", "", 1, -1, CompareMethod.Binary)
                    Dim cant = Replace(Replace(Format(CDbl(GV.Item(0, C11).Value), "00000.000"), ",", "", 1, -1, CompareMethod.Binary), ".", "", 1, -1, CompareMethod.Binary)
                    ' Sale command: tax character, price digits, quantity digits and up to 39
                    ' characters of ReemP(codigo).
                    Dim comandoPLu As String = Coldesc & PrecioV & cant & Left(ReemP(codigo), LenNameItem)
                    Dim intentos As Integer = 0
                    RT = SendCmdToLast(comandoPLu, 50)
                    ' After a failed send the line is sent again after each 20 ms pause, up to 30
                    ' times, then the status is read and the invoice cancelled.
                    Do
                        ' The loop body always runs once, so even a first-try success waits 20 ms.
                        Sleep(20)
                        intentos += 1
                        If RT = False Then RT = SendCmdToLast(comandoPLu, 50)
                    Loop Until RT = True Or intentos = 30
                    If intentos >= 30 And RT = False Then
                        ' The failing row's total is stored in TotalWorkBs before the status read
                        ' and cancel.
                        TotalWorkBs = totalitem
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                Else
                    ' Rows with zero or negative quantity are not sold. Their code prints as an
                    ' "@" text line, and the item discount below is skipped.
                    RT = SendCmdToLast("@" & Left(codigo, LenNameItem), 50)
                End If
                If DisVal > 0 And CDbl(GV.Item(0, C11).Value) > 0 Then
                    ' Separators are stripped. 5.5 becomes "05,50" or "05.50" and is sent as
                    ' "p-0550".
                    Dim PrcDesc = Format(DisVal, "00.00")
                    RT = SendCmdToLast("p-" & Replace(Replace(PrcDesc, ",", "", 1, -1, CompareMethod.Binary), ".", "", 1, -1, CompareMethod.Binary), 50)
                    Sleep(50)
                    If RT = False Then
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                ' With Fis3, characters 40 to 78 of a long code print on an extra text line.
                If Fis3 = True And codigo.Length > LenNameItem Then RT = SendCmdToLast("@" & Mid(codigo, LenNameItem + 1, LenNameItem), 50)
                ' The lot line needs both columns 18 and 19 non-empty, giving for example "Lote #
                ' L7-3".
                If Fis7 = True And CStr(GV.Item(18, C11).Value) <> "" And CStr(GV.Item(19, C11).Value) <> "" Then
                    Dim stringLote As String = "Lote # " & GV.Item(18, C11).Value & "-" & (GV.Item(19, C11).Value)
                    RT = SendCmdToLast("@" & Left(stringLote, LenNameItem), 50)
                End If
                If Fis2 And GV.Item(7, C11).Value <> Nothing Then
                    ' The warranty text is cut to 28 characters to keep the line near the
                    ' 39-character limit.
                    RT = SendCmdToLast("@ Garantia: " & Left(GV.Item(7, C11).Value, LenNameItem - 11), 50)
                End If
                If Trim(GV.Item(10, C11).Value) <> "" And PREPARAsERIAL = False Then
                    Dim arrSerial() As String
                    Dim lle As Integer
                    arrSerial = Split(GV.Item(10, C11).Value, "#")
                    ' The loop stops one before the last element, so the segment after the final
                    ' "#" is not printed: "A#B#" prints A and B, while "A#B" prints only A.
                    For lle = LBound(arrSerial) To UBound(arrSerial) - 1
                        RT = SendCmdToLast("@" & Left("S/N: " & arrSerial(lle), LenNameItem), 50)
                        Sleep(20)
                    Next
                End If
            Next
            'pos final
            RT = SendCmdToLast("3", 50)
            ' 150 ms pause after the subtotal command before its result is checked.
            Sleep(150)
            If RT = False Then
                BIO_CancelTR()
                Return False
            End If
            ' The global discount is sent after the subtotal with the same encoding as item
            ' discounts: 12.5 is sent as "p-1250".
            If prdes > 0 Then
                Dim PrcDesc = Format(prdes, "00.00")
                RT = SendCmdToLast("p-" & Replace(Replace(PrcDesc, ",", "", 1, -1, CompareMethod.Binary), ".", "", 1, -1, CompareMethod.Binary), 50)
                Sleep(50)
                If RT = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            'Recargo global %
            If prRec > 0 Then
                Dim PrcRec = Format(prRec, "00.00")
                ' The surcharge uses "p+", so 10 is sent as "p+1000".
                RT = SendCmdToLast("p+" & Replace(Replace(PrcRec, ",", "", 1, -1, CompareMethod.Binary), ".", "", 1, -1, CompareMethod.Binary), 50)
                Sleep(50)
                If RT = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            ' Footer lines use their own counter C2, which starts again at "i01" regardless of how
            ' many header lines were sent.
            If SItamPapel = 1 Then
                Comando = "Ped: " & PedNum & " " & condicionPago & " "
                If vendedor.Length > 2 Then Comando = Comando & "Ven: " & vendedor
                C2 = C2 + 1
                RT = SendCmdToLast("i" & Format(C2, "00") & Left(Comando, LenLine), 50)
            End If
            If mensajeNuevo.Length > 2 Then
                C2 = C2 + 1
                RT = SendCmdToLast("i" & Format(C2, "00") & Left(mensajeNuevo, LenLine), 50)
            End If
            ' FisMsgDynamic can take up to 80 characters over two footer lines.
            If FisMsgDynamic.Length > 2 Then
                C2 = C2 + 1
                RT = SendCmdToLast("i" & Format(C2, "00") & Left(FisMsgDynamic.ToString, LenLine), 50)
                If FisMsgDynamic.Length > LenLine Then
                    C2 = C2 + 1
                    RT = SendCmdToLast("i" & Format(C2, "00") & Mid(FisMsgDynamic.ToString, LenLine + 1, LenLine), 50)
                End If
            End If
            If Fis8 Then
                C2 = C2 + 1
                ' With Fis8 a footer line built by ColetillaTasaCambioFiscal from the amount due
                ' is added.
                RT = SendCmdToLast("i" & Format(C2, "00") & Left(ColetillaTasaCambioFiscal(MontoApagar, 0), LenLine), 50)
            End If
            If Cond_pago = True Then
                ' Credit sales close with "109" and no payment lines. Other sales pass the paid
                ' amounts and their details to BIO_MediosdePagos.
                RT = SendCmdToLast("109", 50)
                Sleep(50)
            Else
                RT = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                Sleep(50)
            End If
            If RT = False Then
                BIO_CancelTR()
                Return False
            End If
            ' Success then depends on PFNerror.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            End If
            ' When the flag is set at the end, the status is read again and the invoice is
            ' cancelled only if that read reports an error. Either way the result is False and the
            ' port is not closed here.
            If BIO_GetReadStatus() = True Then
                BIO_CancelTR()
            End If
            Return False
        Catch ex As Exception
            ' PFNerror is left set; the next call clears it on a clean status read.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            ' Any exception while building the invoice cancels it after the message is dismissed.
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function
#End Region

End Class
