' Prints a sales invoice (Star7000_Legal) and a credit note (Star7000_LegNotaCr) on a fiscal
' printer from the rows of a DataGridView, one text command at a time through SendCmdToLast. Both
' functions follow the same order: probe the port and retry once after reinitialising, send
' numbered header lines, send one item command per grid row followed by its extra lines, send
' command "3", apply global discount and surcharge, add footer lines and finish with the payment
' step. A failed critical command calls BIO_CancelTR and returns False. The shared PFNerror flag
' carries errors between steps and decides the final result.
Imports System
Imports System.Drawing.Printing

Imports System.Math
Partial Public Class FiscalPrinters_TheFactory
    ''' <summary>
    ''' Returns True only after the whole sequence runs with PFNerror False and BIO_Closeport is
    ''' called. Grid columns read per row: 0 quantity, 1 code, 2 description, 3 price, 5 tax name, 7
    ''' warranty, 10 serials, 16 item discount, 18 and 19 lot parts.
    ''' </summary>
    Friend Function Star7000_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, _
   ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, _
    ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, _
   ByVal PedNum As Integer, Optional ByVal nota1 As String = "", Optional ByVal nota2 As String = "", Optional ByVal CuponDesc As String = "") As Boolean


        ' This conversion runs before the Try, so an Obji that is not a DataGridView raises its
        ' exception to the caller instead of reaching the Catch.
        Dim Grilla As DataGridView = Obji
        Dim TasaItem As Double
        Dim CantidadItem As Double
        Dim taxP As Char
        Dim FLAGi As Boolean
        ' Caps the length of each item text and each extra "@" line.
        Dim LargoRenglones As Integer = 120
        ' Goes between "G" and the tax code in every item command; the credit note uses "C+" here.
        Dim FtorTSl As String = "F+"
        BIO_Iniciopts()
        ' mgs numbers the header lines and msgt numbers the footer lines; both start at 0 and are
        ' incremented before use, so each sequence begins at 01.
        Dim mgs As Short
        Dim msgt As Short


        ' BIO_GetReadStatus returning True is treated as an error. After a 100 ms pause the port
        ' is reinitialised and read again, and only a second True leaves PFNerror set.
        If BIO_GetReadStatus() = True Then
            PFNerror = True
            Threading.Thread.Sleep(100)
            BIO_IniciarPuertosInForze()
            If BIO_GetReadStatus() = True Then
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

        ' Runs only after the port check has passed.
        BIO_Checkflagf21()
        Threading.Thread.Sleep(20)

        Try
            Dim tamsg As Integer = 40
            Dim cadbio As String
            Dim cadbio2 As String
            ' For strings, "= Nothing" is True for both Nothing and "", so the client block runs
            ' only when both the name and the ID are non-empty. Otherwise printing goes straight
            ' to the order line.
            If clinti = Nothing = False And cii = Nothing = False Then

                ' In this function the ID goes first, cut to 30 characters. The credit note sends
                ' the name first.
                FLAGi = SendCmdToLast("iR*" & Microsoft.VisualBasic.Left(cii, 30), 50)
                If FLAGi = False Then
                    BIO_CancelTR()
                    Return False
                End If


                ' The name is cut to 40 characters here; any overflow goes on the "i00" line
                ' below.
                FLAGi = SendCmdToLast("iS*" & Microsoft.VisualBasic.Left(clinti, tamsg), 50)
                If FLAGi = False Then
                    BIO_CancelTR()
                    Return False
                End If
                ' The second line is sent only for names longer than 40 characters. It always goes
                ' under line number 00, uppercased, and Mid takes characters 41 to 80.
                If clinti.Length > tamsg Then
                    FLAGi = SendCmdToLast("i00" & Microsoft.VisualBasic.Mid(UCase(clinti), tamsg + 1, tamsg), 50)

                End If

                ' Address lines take the next numbers from mgs, so the first one is i01 and an
                ' overflow line is i02.
                If diri = Nothing = False Then
                    mgs = mgs + 1
                    FLAGi = SendCmdToLast("i" & Format(mgs, "00") & Microsoft.VisualBasic.Left(diri, tamsg), 50)
                    ' Same split as the name: characters 41 to 80 go on the next numbered line,
                    ' only when diri is longer than 40.
                    If diri.Length > tamsg Then
                        mgs = mgs + 1
                        FLAGi = SendCmdToLast("i" & Format(mgs, "00") & Microsoft.VisualBasic.Mid(diri, tamsg + 1, tamsg), 50)
                    End If
                End If

                ' Phone and operator share one numbered line, trimmed to 40 characters in total.
                cadbio = ""
                If tili = Nothing = False Then
                    cadbio = cadbio & "Tlf: " & tili & " "
                End If
                If OperadorDiariodeTurno <> "" Then
                    cadbio = cadbio & "Operador: " & OperadorDiariodeTurno
                End If
                If cadbio <> "" Then
                    mgs = mgs + 1
                    FLAGi = SendCmdToLast("i" & Format(mgs, "00") & Left(cadbio, tamsg), 50)
                End If
            End If
            cadbio2 = ""
            ' The order part is cut to 19 characters plus two spaces, and the seller part to 21
            ' (40 - 19). Example: PedNum 1234 gives "Pedido: 1234" (12 chars), so 14 characters
            ' come before "Vend: ...".
            cadbio2 = Left("Pedido: " & CStr(PedNum), 19) & "  "
            ' The seller is added only when the name is longer than 2 characters.
            If vendedor.Length > 2 Then
                cadbio2 = cadbio2 + Left("Vend: " & vendedor, tamsg - 19)
            End If
            mgs = mgs + 1
            FLAGi = SendCmdToLast("i" & Format(mgs, "00") & Left(cadbio2, tamsg), 50)
            cadbio2 = ""
            ' The package count is cut to 15 characters plus a space, and the transport part to 24
            ' (40 - 16). The line is sent only when one of them added text.
            If CajasBul = Nothing = False Then
                cadbio2 = Left("Bultos: " & CajasBul, 15) & " "
            End If
            If Transporte <> "" Then
                cadbio2 = cadbio2 + Left("Transp: " & Transporte, tamsg - 16)
            End If
            If cadbio2.Length > 1 Then
                mgs = mgs + 1
                FLAGi = SendCmdToLast("i" & Format(mgs, "00") & Left(cadbio2, tamsg), 50)
            End If
            ' While fewer than 9 header numbers are in use, one more number is taken and the sale
            ' condition is sent under it: credit with FechaVence when Cond_pago is True, cash
            ' otherwise.
            If mgs < 9 Then
                mgs = mgs + 1
                FLAGi = SendCmdToLast("i" & Format(mgs, "00") & Left(cadbio2, tamsg), 50)
                If Cond_pago = True Then
                    FLAGi = SendCmdToLast("i" & Format(mgs, "00") & Left("VENTA A CREDITO, Vence: " & FechaVence, tamsg), 50)
                Else
                    FLAGi = SendCmdToLast("i" & Format(mgs, "00") & Left("VENTA DE CONTADO", tamsg), 50)
                End If

            End If

            ' A set PFNerror at this point cancels the document before any item is sent.
            Threading.Thread.Sleep(50)
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If

            For i = 0 To Grilla.Rows.Count - 1 Step 1

                ' Tax names at DevTaxNameSTR indices 0 to 3 map to codes "0" to "3", and index 5
                ' maps to "4". Index 4 is not checked, and any unmatched name falls back to "0".
                If Grilla(5, i).Value = DevTaxNameSTR(0) Then
                    taxP = "0"
                ElseIf Grilla(5, i).Value = DevTaxNameSTR(1) Then
                    taxP = "1"
                ElseIf Grilla(5, i).Value = DevTaxNameSTR(2) Then
                    taxP = "2"
                ElseIf Grilla(5, i).Value = DevTaxNameSTR(3) Then
                    taxP = "3"
                ElseIf Grilla(5, i).Value = DevTaxNameSTR(5) Then
                    taxP = "4"
                Else
                    taxP = "0"
                End If

                Dim MontoDescuentodeItem As Double = 0
                ' A missing or non-numeric item discount counts as 0, so no per-item discount
                ' command is sent.
                If IsNumeric(Grilla(16, i).Value) = True Then
                    MontoDescuentodeItem = CDbl(Grilla(16, i).Value)
                End If
                ' CDbl throws on a non-numeric price or quantity. The Catch then cancels the whole
                ' document.
                TasaItem = CDbl(Grilla(3, i).Value)
                CantidadItem = TasaItem * CDbl(Grilla(0, i).Value)
                Dim Comando As String = Grilla(2, i).Value
                ' With Fis1 the item code goes in front of the description as "|code|description".
                If Fis1 = True Then
                    Comando = "|" & Grilla(1, i).Value.ToString & "|" & Grilla(2, i).Value
                End If
                Dim cadenaF As String = ""
                ' A zero or negative quantity prints the text as a comment line ("@") instead of a
                ' sale item, so no price or tax is registered for it.
                If CDbl(Grilla(0, i).Value) <= 0 Then
                    cadenaF = "@" & Microsoft.VisualBasic.Left(ReemP(Comando), LargoRenglones)
                Else

                    ' Invariant culture keeps a dot as the decimal separator whatever the
                    ' machine's regional settings.
                    Dim Price As String = TasaItem.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)

                    Dim cant As String = CDbl(Grilla(0, i).Value).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)

                    ' Example: tax code 1, price 12.5, quantity 2 and text "Tornillo" give
                    ' "GF+112.50||2.000||Tornillo", always with a dot as decimal separator.
                    cadenaF = "G" & FtorTSl & CStr(taxP) & (Price & "||" & cant & "||" & Microsoft.VisualBasic.Left(ReemP(Comando), LargoRenglones))
                End If



                ' A failed send is followed by up to 40 pauses of 40 ms (1.6 s) without resending.
                ' If it still failed on the first attempt, Continue Do resends once. intentoimp is
                ' not reset, so a second failure exits the wait after one pause and cancels the
                ' document.
                Dim intentoimp As Integer = 0
                Dim sentel As Byte = 0

                Do While cadenaF <> ""
                    sentel = sentel + 1
                    FLAGi = SendCmdToLast(cadenaF, 50)
                    Do
                        Threading.Thread.Sleep(40)
                        intentoimp = intentoimp + 1
                    Loop While FLAGi = False And intentoimp < 40
                    If intentoimp >= 40 And FLAGi = False Then
                        BIO_GetReadStatus()

                        If sentel = 1 Then
                            Continue Do
                        Else
                            BIO_CancelTR()
                            Return False
                        End If
                    End If
                    Exit Do
                Loop

                ' The item discount is sent as "GP-*" with two decimals right after its item, only
                ' for positive quantities. A failure cancels the document.
                If MontoDescuentodeItem > 0 And CDbl(Grilla(0, i).Value) > 0 Then
                    Dim MontCMPD As String = MontoDescuentodeItem.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    FLAGi = SendCmdToLast("GP-*" & MontCMPD, 50)
                    Threading.Thread.Sleep(50)
                    If FLAGi = False Then
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                ' With Fis3, characters 121 to 240 of the raw description go on a comment line;
                ' this text does not pass through ReemP.
                If Fis3 = True And Comando.Length > LargoRenglones Then
                    FLAGi = SendCmdToLast("@" & Microsoft.VisualBasic.Mid(Comando, LargoRenglones + 1, LargoRenglones), 50)
                End If
                ' The lot line is printed only when both lot columns are non-empty, as "Lote #
                ' a-b".
                If Fis7 = True And CStr(Grilla(18, i).Value) <> "" And CStr(Grilla(19, i).Value) <> "" Then
                    Dim Lotece As String = "Lote # " & Grilla(18, i).Value & "-" & Grilla(19, i).Value
                    FLAGi = SendCmdToLast("@" & Left(Lotece, LargoRenglones), 50)
                End If
                ' The warranty text is cut to 109 characters (120 - 11).
                If Fis2 = True And Grilla(7, i).Value <> Nothing Then
                    FLAGi = SendCmdToLast("@ Garantia: " & Left(CStr(Grilla(7, i).Value), LargoRenglones - 11), 50)
                End If

                'IMPRIME LAS SERIALES
                If Trim(Grilla(10, i).Value) <> "" And PREPARAsERIAL = False Then

                    ' The loop stops before the last element of the split. For "A#B#" it prints A
                    ' and B, and any text after the final "#" is not printed.
                    Dim ArrSerial() = Split(Grilla(10, i).Value, "#")
                    For Ise = LBound(ArrSerial) To UBound(ArrSerial) - 1 Step 1
                        FLAGi = SendCmdToLast("@" & Microsoft.VisualBasic.Left("S/N: " & ArrSerial(Ise), LargoRenglones), 50)
                        Threading.Thread.Sleep(20)
                    Next Ise
                End If

                ' The per-item barcode needs SIcodigobarra, Fis6 and a positive CodPartfis. It is
                ' built from code, quantity, order number and row index, and sent only when
                ' BIO_CodigoBarra returns text.
                If SIcodigobarra Then
                    If Fis6 = True And CodPartfis > 0 Then
                        Dim barracode As String = BIO_CodigoBarra(PrepareCodeClic(Grilla(1, i).Value, Grilla(0, i).Value, PedNum, i), "Y")
                        If barracode <> "" Then
                            FLAGi = SendCmdToLast(barracode, 50)
                        End If
                    End If
                End If

            Next i
            ' CuponDesc is split on "|" and fields 1 and 2 are printed. With fewer than three
            ' fields the index raises an exception, and the Catch cancels the document.
            If CuponDesc <> "" Then

                Dim ArCup = Split(CuponDesc, "|")
                FLAGi = SendCmdToLast("@" & Left("*** DCTO " & ArCup(1) & " - " & ArCup(2) & " ***", LargoRenglones), 50)
            End If

            ' Command "3" is sent once after all items; every later command depends on it
            ' succeeding.
            FLAGi = SendCmdToLast("3", 50)
            Threading.Thread.Sleep(50)
            If FLAGi = False Then
                BIO_CancelTR()
                Return False
            End If
            ' With Fis5 and SIcodigobarra, a barcode of the order number is printed after command
            ' "3".
            If Fis5 = True Then
                If SIcodigobarra = True Then

                    Dim barracode As String = BIO_CodigoBarra(CStr(PedNum), "y")
                    If barracode <> "" Then
                        FLAGi = SendCmdToLast(barracode, 50)
                    End If
                End If

            End If

            ' The global discount goes as "GP-*" and the surcharge as "GP+*", e.g. 15 becomes
            ' "GP-*15.00". Either failure cancels the document.
            If prdes > 0 Then
                Dim MontCMPD As String = prdes.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                FLAGi = SendCmdToLast("GP-*" & MontCMPD, 50)

                Threading.Thread.Sleep(50)
                If FLAGi = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            If prRec > 0 Then
                Dim MontCMPD As String = prRec.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                FLAGi = SendCmdToLast("GP+*" & MontCMPD, 50)

                Threading.Thread.Sleep(50)
                If FLAGi = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            ' Footer lines take numbers from msgt, starting at 01, independent of the header
            ' numbering. A message of 2 characters or fewer is skipped.
            If mensajeNuevo.Length > 2 Then
                msgt = msgt + 1
                FLAGi = SendCmdToLast("i" & Format(msgt, "00") & Left(mensajeNuevo, tamsg), 50)
            End If


            If FisMsgDynamic.Length > 2 Then
                msgt = msgt + 1
                FLAGi = SendCmdToLast("i" & Format(msgt, "00") & Left(FisMsgDynamic.ToString, tamsg), 50)
                ' The second footer line is sent only when the message is longer than 40
                ' characters.
                If FisMsgDynamic.Length > tamsg Then
                    msgt = msgt + 1
                    FLAGi = SendCmdToLast("i" & Format(msgt, "00") & Mid(FisMsgDynamic.ToString, tamsg + 1, tamsg), 50)
                End If
            End If

            ' With Fis8 one more footer line carries the text from ColetillaTasaCambioFiscal for
            ' MontoApagar, cut to 40 characters.
            If Fis8 = True Then
                msgt = msgt + 1
                FLAGi = SendCmdToLast("i" & Format(msgt, "00") & Left(ColetillaTasaCambioFiscal(MontoApagar, 0), tamsg), 50)
            End If

            ' A credit sale sends "109" instead of the payment breakdown. A cash sale passes the
            ' payment arrays and amounts to BIO_MediosdePagos.
            If Cond_pago = True Then
                FLAGi = SendCmdToLast("109", 50)
                Threading.Thread.Sleep(50)

            Else
                FLAGi = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                Threading.Thread.Sleep(50)
            End If
            ' A failed payment step cancels the document; otherwise PFNerror decides the result.
            If FLAGi = False Then
                BIO_CancelTR()
                Return False
            End If
            ' On success the port is closed. On error the document is cancelled only if the status
            ' read still reports a problem.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() = True Then BIO_CancelTR()
                Return False
            End If

        Catch ex As Exception
            ' Any exception in the sequence shows this message, cancels the document and leaves
            ' PFNerror set for later calls.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
        Return False

    End Function

    ''' <summary>
    ''' Prints a credit note in the same order as Star7000_Legal, with "C+" items. The client header
    ''' is always sent, with "No Aplica" for a missing name or ID, followed by fields from nota1,
    ''' serialprt1 and nota2. The invoice's order, seller, package and sale-condition lines are not
    ''' sent here, and neither are per-item barcodes, the coupon line, FisMsgDynamic or the
    ''' exchange-rate footer.
    ''' </summary>
    Friend Function Star7000_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, _
    ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, _
     ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, _
  ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean

        Dim Grilla As DataGridView = Obji
        Dim TasaItem As Double
        Dim CantidadItem As Double
        Dim taxP As Char
        Dim FLAGi As Boolean
        Dim LargoRenglones As Integer = 120
        Dim FtorTSl As String = "C+"
        BIO_Iniciopts()
        Dim mgs As Short
        Dim msgt As Short
        ' Same two-step status probe as the invoice: only a second True from BIO_GetReadStatus
        ' after reinitialising keeps PFNerror set.
        If BIO_GetReadStatus() = True Then
            PFNerror = True
            Threading.Thread.Sleep(100)
            BIO_IniciarPuertosInForze()
            If BIO_GetReadStatus() = True Then
                PFNerror = True
            Else
                PFNerror = False
            End If
        Else
            PFNerror = False
        End If

        BIO_Checkflagf21()

        Threading.Thread.Sleep(10)
        ' Unlike the invoice, this check comes after BIO_Checkflagf21.
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If

        Try
            Dim tamsg As Integer = 40

            ' Since "" = Nothing in VB string comparison, a Nothing name or ID is also replaced
            ' with "No Aplica".
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"

            FLAGi = SendCmdToLast("iS*" & Microsoft.VisualBasic.Left(clinti, tamsg), 50)
            If FLAGi = False Then
                BIO_CancelTR()
                Return False
            End If

            FLAGi = SendCmdToLast("iR*" & Microsoft.VisualBasic.Left(cii, 30), 50)
            If FLAGi = False Then
                BIO_CancelTR()
                Return False
            End If

            If serialprt1 = "" Then serialprt1 = "No Aplica"
            ' A failure in these three field commands only sets PFNerror. The check before the
            ' item loop then cancels the document.
            FLAGi = SendCmdToLast("iF*" & Microsoft.VisualBasic.Left(nota1, 15), 50)
            If FLAGi = False Then
                PFNerror = True
            End If
            ' serialprt1 is defaulted like the client fields and cut to 32 characters.
            FLAGi = SendCmdToLast("iI*" & Microsoft.VisualBasic.Left(serialprt1, 32), 50)
            If FLAGi = False Then
                PFNerror = True
            End If
            ' A nota2 longer than 8 characters keeps its first 6 and last 2, e.g. "ABCDEFGHIJ"
            ' becomes "ABCDEFIJ". Shorter values pass unchanged.
            FLAGi = SendCmdToLast("iD*" & If(Len(nota2) > 8, Microsoft.VisualBasic.Left(nota2, 6) & Microsoft.VisualBasic.Right(nota2, 2), nota2), 50)
            If FLAGi = False Then
                PFNerror = True
            End If

            ' No "i00" line is used in the credit note, so address numbering starts at i01.
            If diri = Nothing = False Then
                mgs = mgs + 1
                FLAGi = SendCmdToLast("i" & Format(mgs, "00") & Microsoft.VisualBasic.Left(diri, tamsg), 50)
                If diri.Length > tamsg Then
                    mgs = mgs + 1
                    FLAGi = SendCmdToLast("i" & Format(mgs, "00") & Microsoft.VisualBasic.Mid(diri, tamsg + 1, tamsg), 50)
                End If
            End If

            Dim cadbio As String = ""
            If tili = Nothing = False Then
                cadbio = cadbio & "Tlf: " & tili & " "
            End If
            If OperadorDiariodeTurno <> "" Then
                cadbio = cadbio & "Operador: " & OperadorDiariodeTurno
            End If
            If cadbio <> "" Then
                mgs = mgs + 1
                FLAGi = SendCmdToLast("i" & Format(mgs, "00") & Microsoft.VisualBasic.Left(cadbio, tamsg), 50)
            End If

            Threading.Thread.Sleep(50)
            ' Catches any failed "iF", "iI" or "iD" command before items are sent.
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If

            ' Per-row handling matches the invoice, including the tax mapping, comment lines for
            ' zero quantity and the single resend.
            For i = 0 To Grilla.Rows.Count - 1 Step 1

                If Grilla(5, i).Value = DevTaxNameSTR(0) Then
                    taxP = "0"
                ElseIf Grilla(5, i).Value = DevTaxNameSTR(1) Then
                    taxP = "1"
                ElseIf Grilla(5, i).Value = DevTaxNameSTR(2) Then
                    taxP = "2"
                ElseIf Grilla(5, i).Value = DevTaxNameSTR(3) Then
                    taxP = "3"
                ElseIf Grilla(5, i).Value = DevTaxNameSTR(5) Then
                    taxP = "4"
                Else
                    taxP = "0"
                End If

                Dim MontoDescuentodeItem As Double = 0
                If IsNumeric(Grilla(16, i).Value) = True Then
                    MontoDescuentodeItem = CDbl(Grilla(16, i).Value)
                End If
                TasaItem = CDbl(Grilla(3, i).Value)
                CantidadItem = TasaItem * CDbl(Grilla(0, i).Value)
                Dim Comando As String = Grilla(2, i).Value
                If Fis1 = True Then
                    Comando = "|" & Grilla(1, i).Value.ToString & "|" & Grilla(2, i).Value
                End If
                Dim cadenaF As String = ""
                If CDbl(Grilla(0, i).Value) <= 0 Then
                    cadenaF = "@" & Microsoft.VisualBasic.Left(ReemP(Comando), LargoRenglones)
                Else

                    Dim Price As String = TasaItem.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)

                    Dim cant As String = CDbl(Grilla(0, i).Value).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)

                    cadenaF = "G" & FtorTSl & CStr(taxP) & (Price & "||" & cant & "||" & Microsoft.VisualBasic.Left(ReemP(Comando), LargoRenglones))
                End If



                Dim intentoimp As Integer = 0
                Dim sentel As Byte = 0

                ' Same wait-and-resend-once logic as the invoice: the second failure cancels the
                ' document.
                Do While cadenaF <> ""
                    sentel = sentel + 1
                    FLAGi = SendCmdToLast(cadenaF, 50)
                    Do
                        Threading.Thread.Sleep(40)
                        intentoimp = intentoimp + 1
                    Loop While FLAGi = False And intentoimp < 40
                    If intentoimp >= 40 And FLAGi = False Then
                        BIO_GetReadStatus()

                        If sentel = 1 Then
                            Continue Do
                        Else
                            BIO_CancelTR()
                            Return False
                        End If
                    End If
                    Exit Do
                Loop

                If MontoDescuentodeItem > 0 And CDbl(Grilla(0, i).Value) > 0 Then
                    Dim MontCMPD As String = MontoDescuentodeItem.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    FLAGi = SendCmdToLast("GP-*" & MontCMPD, 50)

                    Threading.Thread.Sleep(50)
                    If FLAGi = False Then
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                If Fis3 = True And Comando.Length > LargoRenglones Then
                    FLAGi = SendCmdToLast("@" & Microsoft.VisualBasic.Mid(Comando, LargoRenglones + 1, LargoRenglones), 50)
                End If
                If Fis7 = True And CStr(Grilla(18, i).Value) <> "" And CStr(Grilla(19, i).Value) <> "" Then
                    Dim Lotece As String = "Lote # " & Grilla(18, i).Value & "-" & Grilla(19, i).Value
                    FLAGi = SendCmdToLast("@" & Left(Lotece, LargoRenglones), 50)
                End If
                If Fis2 = True And Grilla(7, i).Value <> Nothing Then
                    FLAGi = SendCmdToLast("@ Garantia: " & Left(CStr(Grilla(7, i).Value), LargoRenglones - 11), 50)
                End If

                'IMPRIME LAS SERIALES
                If Trim(Grilla(10, i).Value) <> "" And PREPARAsERIAL = False Then

                    Dim ArrSerial() = Split(Grilla(10, i).Value, "#")
                    For Ise = LBound(ArrSerial) To UBound(ArrSerial) - 1 Step 1
                        FLAGi = SendCmdToLast("@" & Microsoft.VisualBasic.Left("S/N: " & ArrSerial(Ise), LargoRenglones), 50)
                        Threading.Thread.Sleep(20)
                    Next Ise
                End If

            Next i

            ' Command "3" closes the item section. Its failure cancels the document before any
            ' discount or payment.
            FLAGi = SendCmdToLast("3", 50)
            Threading.Thread.Sleep(50)
            If FLAGi = False Then
                BIO_CancelTR()
                Return False
            End If
            If Fis5 = True Then
                If SIcodigobarra = True Then

                    Dim barracode As String = BIO_CodigoBarra(CStr(PedNum), "y")
                    If barracode <> "" Then
                        FLAGi = SendCmdToLast(barracode, 50)
                    End If
                End If

            End If
            If prdes > 0 Then
                Dim MontCMPD As String = prdes.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                FLAGi = SendCmdToLast("GP-*" & MontCMPD, 50)

                Threading.Thread.Sleep(50)
                If FLAGi = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            If prRec > 0 Then
                Dim MontCMPD As String = prRec.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                FLAGi = SendCmdToLast("GP+*" & MontCMPD, 50)

                Threading.Thread.Sleep(50)
                If FLAGi = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            ' mensajeNuevo is the only footer line of the credit note, numbered i01.
            If mensajeNuevo.Length > 2 Then
                msgt = msgt + 1
                FLAGi = SendCmdToLast("i" & Format(msgt, "00") & Left(mensajeNuevo, tamsg), 50)

            End If
            ' Here the "109" result and the BIO_MediosdePagos result are each checked at once, and
            ' either failure cancels the document.
            If Cond_pago = True Then
                FLAGi = SendCmdToLast("109", 50)
                Threading.Thread.Sleep(50)
                If FLAGi = False Then
                    BIO_CancelTR()
                    Return False
                End If
            Else
                If BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0) = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            ' PFNerror alone decides between closing the port and returning True, or a conditional
            ' cancel and False.
            If PFNerror = False Then

                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() = True Then BIO_CancelTR()
                Return False
            End If

        Catch ex As Exception
            ' Any exception cancels the credit note and leaves PFNerror set.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
        Return False

    End Function

End Class
