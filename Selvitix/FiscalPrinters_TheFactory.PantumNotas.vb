' Prints a fiscal credit note or debit note by sending a fixed sequence of text commands to the
' printer, built from the rows of a DataGridView. Both functions follow the same order. They open
' and probe the port, send the customer and reference header, then send one item command per grid
' row with its optional text lines. They close the item section with "3", apply the overall
' discount and surcharge, print the footer lines, register payment and close the port. The two
' differ only in the operation prefix, "C+" or "D+", placed in every item command. The shared
' PFNerror flag and BIO_CancelTR are how a failing step abandons the note.
Imports System.Threading


Partial Public Class FiscalPrinters_TheFactory

#Region "Notas de Credito-Débito"
    ''' <summary>
    ''' Returns True only when PFNerror is still clear after payment. Most failures call
    ''' BIO_CancelTR so the printer drops the partly sent note before False is returned. The grid
    ''' supplies, by column index: quantity (0), code (1), description (2), price (3), tax name (5),
    ''' warranty (7), serials (10), an item value sent as GP-* (16), and lot fields (18, 19).
    ''' </summary>
    Friend Function Pantum_LegNotaCr(
                                ByVal det_Pago As String,
                                ByVal Obji As Object,
                                ByVal MontoApagar As Double,
                                ByVal prdes As Double, ByVal Tot_Desc As Double,
                                ByVal prRec As Double, ByVal Tot_Recargo As Double,
                                ByVal Cond_pago As Boolean, ByVal clinti As String,
                                ByVal cii As String, ByVal diri As String, ByVal tili As String,
                                ByVal FechaEmite As String, ByVal FechaVence As String,
                                ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                                ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String,
                                ByVal Mipago1 As Double, ByVal mensajeNuevo As String,
                                ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String,
                                ByVal NmontoIGTF As Double) As Boolean

        ' The conversion runs before the Try, so an argument that is not a DataGridView raises to
        ' the caller instead of reaching the Catch below.
        Dim DGV As DataGridView = Obji 'CAMBIO EL ORIGEN DE LOS DATOS A CONSULTAR....
        Dim Result As Boolean

        Dim subt As Double

        Dim c As Integer
        Dim PorcIva1 As Char
        ' 127 is the longest item or text line sent; ComColumnas, set below, is the 40-character
        ' width of header and footer lines.
        Dim ComSize As Integer = 127

        Dim X As Byte
        ' i1 numbers the header lines and i2 the footer lines independently, both starting from
        ' zero, so each set begins at 01.
        Dim i2 As Short
        Dim i1 As Short

        Dim BCod As String

        Dim PrecioNeto As Double
        Dim Operador1 As String = "C+"

        ' When the first status read returns True, this waits 100 ms, forces the ports open and
        ' reads again. A clean first or second read clears PFNerror.
        BIO_Iniciopts()
        If BIO_GetReadStatus() Then
            PFNerror = True
            System.Threading.Thread.Sleep(100)
            BIO_IniciarPuertosInForze()
            If BIO_GetReadStatus() Then
                PFNerror = True
            Else
                PFNerror = False
            End If
        Else
            PFNerror = False
        End If
        ' The flag check runs whatever the probe returned; only PFNerror decides whether the note
        ' goes on.
        BIO_Checkflagf21()
        System.Threading.Thread.Sleep(10)
        ' Aborting here happens before any header field reaches the printer.
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If
        Try

            Dim ComColumnas As Integer = 40

            ' Placeholders make sure the id and name commands never carry an empty value.
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"
            ' The id is cut to 30 characters, and a refused id or name cancels at once.
            Result = SendCmdToLast("iR*" & Left(cii, 30), 50)
            If Not Result Then
                BIO_CancelTR()
                Return False
            End If
            ' ComColumnas - 13 leaves 27 characters for the name on this command.
            Result = SendCmdToLast("iS*" & Left(clinti, ComColumnas - 13), 50)
            If Not Result Then
                BIO_CancelTR()
                Return False
            End If
            ' A 35-character name sends its first 27 characters above and the remaining 8,
            ' uppercased, on line i00, which the numbered header lines never reuse.
            If clinti.Length > ComColumnas - 13 Then
                Result = SendCmdToLast("i00" & Mid(UCase(clinti), ComColumnas - 13 + 1, ComColumnas), 50)
            End If
            If serialprt1 = "" Then
                serialprt1 = "N/A"
            End If

            ' These three reference sends only set PFNerror, so all three are attempted and their
            ' failures are handled together after the header.
            Result = SendCmdToLast("iF*" & Left(nota1, 15), 50)
            If Result = False Then
                PFNerror = True
            End If
            ' A reference longer than 8 characters keeps its first 6 and last 2, so "ABCDEFGHIJ"
            ' is sent as "ABCDEFIJ".
            Result = SendCmdToLast("iD*" & If(Len(nota2) > 8, Left(nota2, 6) & Right(nota2, 2), nota2), 50)
            If Result = False Then
                PFNerror = True
            End If
            Result = SendCmdToLast("iI*" & Left(serialprt1, 32), 50)
            If Result = False Then
                PFNerror = True
            End If


            ' In VB string comparison Nothing equals "", so an empty address is skipped; when
            ' present it becomes header line i01.
            If diri <> Nothing Then
                i1 = i1 + 1
                Result = SendCmdToLast("i" & Format(i1, "00") & Left(diri, ComColumnas), 50)
            End If

            ' Phone and operator share one line cut to 40 characters, numbered i02 after an
            ' address or i01 without one.
            Dim datopr As String = ""
            If tili <> Nothing Then datopr = datopr & "Tlf: " & tili & " "
            If OperadorDiariodeTurno <> "" Then datopr = datopr & "Operador: " & OperadorDiariodeTurno
            If datopr <> "" Then
                i1 = i1 + 1
                Result = SendCmdToLast("i" & Format(i1, "00") & Left(datopr, ComColumnas), 50)
            End If

            System.Threading.Thread.Sleep(50)
            ' Here the reference-field failures recorded above stop the note before any item is
            ' sent.
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If
            Dim dlive As Double
            For c = 0 To DGV.Rows.Count - 1
                ' Maps the row's tax name to the printer's rate code "0" to "4", using
                ' DevTaxNameSTR entries 0, 1, 2, 3 and 5; an unmatched name falls back to "0".
                If DGV(5, c).Value = DevTaxNameSTR(0) Then PorcIva1 = "0" _
                        Else If DGV(5, c).Value = DevTaxNameSTR(1) Then PorcIva1 = "1" _
                        Else If DGV(5, c).Value = DevTaxNameSTR(2) Then PorcIva1 = "2" _
                        Else If DGV(5, c).Value = DevTaxNameSTR(3) Then PorcIva1 = "3" _
                        Else If DGV(5, c).Value = DevTaxNameSTR(5) Then PorcIva1 = "4" _
                        Else PorcIva1 = "0"

                ' A non-numeric column 16 becomes 0, so no GP-* line follows the item.
                If IsNumeric(DGV(16, c).Value) Then dLive = DGV(16, c).Value Else dLive = 0

                PrecioNeto = DGV(3, c).Value
                subt = PrecioNeto * CDbl(DGV(0, c).Value)

                Dim prd As String
                prd = (DGV(2, c).Value) 'nombre del producto
                ' With Fis1 the code is framed in bars ahead of the description, for example
                ' "|A12|Widget".
                If Fis1 Then
                    prd = "|" & DGV(1, c).Value.ToString & "|" & DGV(2, c).Value
                End If
                Dim item As String = ""
                ' A row with zero or negative quantity prints only its description as an "@" text
                ' line, not a sale.
                If CDbl(DGV(0, c).Value) <= 0 Then
                    item = "@" & Left(ReemP(prd), ComSize)
                Else
                    Dim prr As String
                    Dim CantidadL As String
                    prr = PrecioNeto.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    CantidadL = CDbl(DGV(0, c).Value).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)
                    ' Price 12.5, quantity 2 and rate "1" give "GC+112.50||2.000||" plus the
                    ' description, numbers formatted with invariant culture so the decimal point
                    ' is always ".".
                    item = "G" & Operador1 & PorcIva1 & prr & "||" & CantidadL & "||" & Left(ReemP(prd), ComSize)
                End If
                ' tc and X are reset for every row, so each row gets its own retry.
                Dim tc As Integer = 0
                X = 0
' The wait loop does not resend: after a refused send it sleeps 40 times 40 ms, about 1.6 s. It
' then reads status and jumps back once to resend; a second refusal cancels the note. An accepted
' send waits one 40 ms step.
loopfac:        If item <> "" Then
                    X = X + 1
                    Result = SendCmdToLast(item, 50)
                    Do
                        System.Threading.Thread.Sleep(40)
                        tc = tc + 1
                    Loop Until Result = True Or tc = 40
                    If tc >= 40 And Not Result Then
                        BIO_GetReadStatus()
                        If X = 1 Then
                            tc = 0
                            GoTo loopfac
                        Else
                            BIO_CancelTR()
                            Return False
                        End If
                    End If
                End If

                ' Sent right after its item and only for sold rows; a refusal cancels the note.
                If dLive > 0 And CDbl(DGV(0, c).Value) > 0 Then
                    Dim liv As String
                    liv = dLive.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    Result = SendCmdToLast("GP-*" & liv, 50)
                    System.Threading.Thread.Sleep(50)
                    If Not Result Then
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                ' The item text was cut to 127 characters after ReemP. With Fis3 a longer
                ' description sends characters 128 to 254 of the unprocessed text as a second
                ' line.
                If Fis3 And prd.Length > ComSize Then
                    Result = SendCmdToLast("@" & Mid(prd, ComSize + 1, ComSize), 50)
                End If
                'envio nro de lote y fecha de vencimiento
                If Fis7 And CStr(DGV(18, c).Value) <> "" And CStr(DGV(19, c).Value) <> "" Then
                    ' Both lot columns must be non-empty; CStr turns a Nothing cell into "", which
                    ' skips the line.
                    Dim nlly As String = "Lote # " & DGV(18, c).Value & "-" & DGV(19, c).Value
                    Result = SendCmdToLast("@" & Left(nlly, ComSize), 50)
                End If

                ' Cutting the warranty to ComSize - 11 keeps the text after "@" at 127 characters,
                ' since " Garantia: " takes 11.
                If Fis2 And DGV(7, c).Value <> Nothing Then
                    Result = SendCmdToLast("@ Garantia: " & Left(DGV(7, c).Value, ComSize - 11), 50)
                End If

                ' Serials are separated by "#", and the loop stops before the last element.
                ' "A1#B2#" prints A1 and B2, while "A1#B2" prints only A1. PREPARAsERIAL
                ' suppresses these lines.
                If Trim(DGV(10, c).Value) <> "" And Not PREPARAsERIAL Then
                    Dim arr() As String, jj As Integer
                    arr = Split(DGV(10, c).Value, "#")
                    For jj = LBound(arr) To UBound(arr) - 1
                        Result = SendCmdToLast("@" & Left("S/N: " & arr(jj), ComSize), 50) 'linea adicional
                        System.Threading.Thread.Sleep(20)
                    Next
                End If
            Next

            'Fin de los ITEMS
            Result = SendCmdToLast("3", 50)
            ' The result of "3", read after a 50 ms pause, decides whether the note continues past
            ' the items.
            System.Threading.Thread.Sleep(50)
            If Not Result Then
                BIO_CancelTR()
                Return False
            End If
            ' The barcode line needs both Fis5 and SIcodigobarra, and its result is not checked.
            If Fis5 Then
                If SIcodigobarra Then
                    BCod = BIO_CodigoBarra(PedNum, "y")
                    If BCod <> "" Then Result = SendCmdToLast(BCod, 50)
                End If
            End If
            ' The overall discount is applied after the item section closes; prdes 5 is sent as
            ' "GP-*5.00".
            If prdes > 0 Then
                Dim liva As String
                liva = prdes.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                Result = SendCmdToLast("GP-*" & liva, 50)
                System.Threading.Thread.Sleep(50)
                If Not Result Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' The surcharge uses the same format with "GP+*", and a refusal cancels the note.
            If prRec > 0 Then
                Dim livv As String
                livv = prRec.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                Result = SendCmdToLast("GP+*" & livv, 50)
                System.Threading.Thread.Sleep(50)
                If Not Result Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' A credit condition with due date "X" becomes "CREDITO, Vence: X", cut to 40
            ' characters.
            Dim cndPago = "CONTADO"
            If Cond_pago Then cndPago = Left("CREDITO, Vence: " & FechaVence, ComColumnas)
            Dim SendCommand As String
            SendCommand = ""

            ' The first footer line, i01, always prints the order number and the payment
            ' condition.
            SendCommand = ("Pedido: ") & PedNum & " " & cndPago & " "
            i2 = i2 + 1
            Result = SendCmdToLast("i" & Format(i2, "00") & Left(SendCommand, ComColumnas), 50)
            ' vendedor must not be Nothing, since reading Length on Nothing raises and the Catch
            ' then cancels the note.
            If vendedor.Length > 2 Then
                i2 = i2 + 1
                Result = SendCmdToLast("i" & Format(i2, "00") & Left("Vendedor: " & vendedor, ComColumnas), 50)
            End If

            SendCommand = ""
            ' "Bultos: " plus the value is cut to 15 characters, leaving 7 for the value.
            ' Transport is cut to 24, so the joined line fits in 40.
            If CajasBul <> Nothing Then
                SendCommand = Left("Bultos: " & CajasBul, 15) & " "
            End If
            If Transporte <> "" Then
                SendCommand = SendCommand & Left("Transp: " & Transporte, ComColumnas - 16)
            End If
            ' The line is sent when either part is present, because a Bultos part alone already
            ' has more than one character.
            If SendCommand.Length > 1 Then
                i2 = i2 + 1
                Result = SendCmdToLast("i" & Format(i2, "00") & Left(SendCommand, ComColumnas), 50)
            End If

            'Ultimo mensaje del documento
            If mensajeNuevo.Length > 2 Then
                ' mensajeNuevo must not be Nothing; it prints uppercased as the last footer line.
                i2 = i2 + 1
                Result = SendCmdToLast("i" & Format(i2, "00") & Left(mensajeNuevo.ToUpper, ComColumnas), 50)
            End If

            'efectuar formas de pago de la consola de impresión Fiscal...
            If Cond_pago Then
                ' Credit with an IGTF amount and every cash sale register payments through
                ' BIO_MediosdePagos; credit without IGTF sends "109" instead.
                If NmontoIGTF > 0 Then
                    Result = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    System.Threading.Thread.Sleep(50)
                Else
                    Result = SendCmdToLast("109", 50) 'voltearFactura
                    System.Threading.Thread.Sleep(50)
                End If
            Else
                Result = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                System.Threading.Thread.Sleep(50)
            End If
            ' A refused payment step cancels the note here.
            If Not Result Then
                BIO_CancelTR()
                Return False
            End If
            ' When VlFlag50 is not 1, Result keeps the payment's True value and the next check
            ' passes.
            If VlFlag50 = 1 Then Result = SendCmdToLast("199", 50)
            If Not Result Then PFNerror = True
            ' A failed payment cancels the note and a failed 199 sets PFNerror; the footer sends
            ' are not checked. Success depends on PFNerror, and the port is closed only on success.
            If Not PFNerror Then
                BIO_Closeport()
                Return True
            Else
                ' Cancellation here happens only when the status read returns True.
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return False
            End If

        Catch ex As Exception
            ' Any exception shows the message, cancels the printer transaction and leaves PFNerror
            ' set for callers that read it.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Matches Pantum_LegNotaCr step for step, except that every item command carries "D+" instead
    ''' of "C+"; it takes the same grid columns and returns the same results.
    ''' </summary>
    Friend Function Pantum_LegNotaDebito(
                            ByVal det_Pago As String,
                            ByVal Obji As Object,
                            ByVal MontoApagar As Double,
                            ByVal prdes As Double, ByVal Tot_Desc As Double,
                            ByVal prRec As Double, ByVal Tot_Recargo As Double,
                            ByVal Cond_pago As Boolean, ByVal clinti As String,
                            ByVal cii As String, ByVal diri As String, ByVal tili As String,
                            ByVal FechaEmite As String, ByVal FechaVence As String,
                            ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                            ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String,
                            ByVal Mipago1 As Double, ByVal mensajeNuevo As String,
                            ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String,
                            ByVal NmontoIGTF As Double) As Boolean

        ' As in the credit routine, a non-grid argument raises before the Try.
        Dim DGV As DataGridView = Obji 'CAMBIO EL ORIGEN DE LOS DATOS A CONSULTAR....
        Dim Result As Boolean

        Dim subt As Double

        Dim c As Integer
        Dim PorcIva1 As Char
        Dim ComSize As Integer = 127

        Dim X As Byte
        Dim i2 As Short
        Dim i1 As Short

        Dim BCod As String

        Dim PrecioNeto As Double
        ' This prefix is the one difference between the two routines; an item becomes, for
        ' example, "GD+112.50||2.000||" plus the description.
        Dim Operador1 As String = "D+"

        BIO_Iniciopts()
        ' The port probe retries once after a forced reopen; a second True read aborts before any
        ' command is sent.
        If BIO_GetReadStatus() Then
            PFNerror = True
            System.Threading.Thread.Sleep(100)
            BIO_IniciarPuertosInForze()
            If BIO_GetReadStatus() Then
                PFNerror = True
            Else
                PFNerror = False
            End If
        Else
            PFNerror = False
        End If
        BIO_Checkflagf21()
        System.Threading.Thread.Sleep(10)
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If
        Try

            Dim ComColumnas As Integer = 40

            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"
            ' Header fields follow the credit routine: id cut to 30, name cut to 27 with the
            ' overflow on i00.
            Result = SendCmdToLast("iR*" & Left(cii, 30), 50)
            If Not Result Then
                BIO_CancelTR()
                Return False
            End If
            Result = SendCmdToLast("iS*" & Left(clinti, ComColumnas - 13), 50)
            If Not Result Then
                BIO_CancelTR()
                Return False
            End If
            If clinti.Length > ComColumnas - 13 Then
                Result = SendCmdToLast("i00" & Mid(UCase(clinti), ComColumnas - 13 + 1, ComColumnas), 50)
            End If
            If serialprt1 = "" Then
                serialprt1 = "N/A"
            End If

            Result = SendCmdToLast("iF*" & Left(nota1, 15), 50)
            If Result = False Then
                PFNerror = True
            End If
            ' Same reference rule as for credit notes: "ABCDEFGHIJ" is sent as "ABCDEFIJ".
            Result = SendCmdToLast("iD*" & If(Len(nota2) > 8, Left(nota2, 6) & Right(nota2, 2), nota2), 50)
            If Result = False Then
                PFNerror = True
            End If
            Result = SendCmdToLast("iI*" & Left(serialprt1, 32), 50)
            If Result = False Then
                PFNerror = True
            End If

            ' Address and phone or operator lines take i01 and i02 in the order shown.
            If diri <> Nothing Then
                i1 = i1 + 1
                Result = SendCmdToLast("i" & Format(i1, "00") & Left(diri, ComColumnas), 50)
            End If

            Dim datopr As String = ""
            If tili <> Nothing Then datopr = datopr & "Tlf: " & tili & " "
            If OperadorDiariodeTurno <> "" Then datopr = datopr & "Operador: " & OperadorDiariodeTurno
            If datopr <> "" Then
                i1 = i1 + 1
                Result = SendCmdToLast("i" & Format(i1, "00") & Left(datopr, ComColumnas), 50)
            End If

            System.Threading.Thread.Sleep(50)
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If
            Dim dLive As Double
            For c = 0 To DGV.Rows.Count - 1
                ' Tax names map to codes "0" to "4" from DevTaxNameSTR entries 0 to 3 and 5, with
                ' "0" when nothing matches.
                If DGV(5, c).Value = DevTaxNameSTR(0) Then PorcIva1 = "0" _
                        Else If DGV(5, c).Value = DevTaxNameSTR(1) Then PorcIva1 = "1" _
                        Else If DGV(5, c).Value = DevTaxNameSTR(2) Then PorcIva1 = "2" _
                        Else If DGV(5, c).Value = DevTaxNameSTR(3) Then PorcIva1 = "3" _
                        Else If DGV(5, c).Value = DevTaxNameSTR(5) Then PorcIva1 = "4" _
                        Else PorcIva1 = "0"

                If IsNumeric(DGV(16, c).Value) Then dLive = DGV(16, c).Value Else dLive = 0

                PrecioNeto = DGV(3, c).Value
                subt = PrecioNeto * CDbl(DGV(0, c).Value)

                Dim prd As String
                prd = (DGV(2, c).Value) 'nombre del producto
                If Fis1 Then
                    prd = "|" & DGV(1, c).Value.ToString & "|" & DGV(2, c).Value
                End If
                Dim item As String = ""
                ' Zero or negative quantity rows print as plain "@" text lines.
                If CDbl(DGV(0, c).Value) <= 0 Then
                    item = "@" & Left(ReemP(prd), ComSize)
                Else
                    Dim prr As String
                    Dim CantidadL As String
                    prr = PrecioNeto.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    CantidadL = CDbl(DGV(0, c).Value).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)
                    item = "G" & Operador1 & PorcIva1 & prr & "||" & CantidadL & "||" & Left(ReemP(prd), ComSize)
                End If
                Dim tc As Integer = 0
                X = 0
' Each row gets one resend after roughly 1.6 s of waiting; a second refusal cancels the debit
' note.
loopfac:        If item <> "" Then
                    X = X + 1
                    Result = SendCmdToLast(item, 50)
                    Do
                        System.Threading.Thread.Sleep(40)
                        tc = tc + 1
                    Loop Until Result = True Or tc = 40
                    If tc >= 40 And Not Result Then
                        BIO_GetReadStatus()
                        If X = 1 Then
                            tc = 0
                            GoTo loopfac
                        Else
                            BIO_CancelTR()
                            Return False
                        End If
                    End If
                End If

                ' The column 16 value is sent only for sold rows with a numeric, positive value.
                If dLive > 0 And CDbl(DGV(0, c).Value) > 0 Then
                    Dim liv As String
                    liv = dLive.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    Result = SendCmdToLast("GP-*" & liv, 50)
                    System.Threading.Thread.Sleep(50)
                    If Not Result Then
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                ' Fis3 continuation, Fis7 lot and Fis2 warranty lines behave as in the credit
                ' routine, and their results are not checked.
                If Fis3 And prd.Length > ComSize Then
                    Result = SendCmdToLast("@" & Mid(prd, ComSize + 1, ComSize), 50)
                End If
                'envio nro de lote y fecha de vencimiento
                If Fis7 And CStr(DGV(18, c).Value) <> "" And CStr(DGV(19, c).Value) <> "" Then
                    Dim nlly As String = "Lote # " & DGV(18, c).Value & "-" & DGV(19, c).Value
                    Result = SendCmdToLast("@" & Left(nlly, ComSize), 50)
                End If

                If Fis2 And DGV(7, c).Value <> Nothing Then
                    Result = SendCmdToLast("@ Garantia: " & Left(DGV(7, c).Value, ComSize - 11), 50)
                End If

                ' Only serials followed by "#" are printed; text after the last "#" is dropped.
                If Trim(DGV(10, c).Value) <> "" And Not PREPARAsERIAL Then
                    Dim arr() As String, jj As Integer
                    arr = Split(DGV(10, c).Value, "#")
                    For jj = LBound(arr) To UBound(arr) - 1
                        Result = SendCmdToLast("@" & Left("S/N: " & arr(jj), ComSize), 50) 'linea adicional
                        System.Threading.Thread.Sleep(20)
                    Next
                End If
            Next

            'Fin de los ITEMS
            Result = SendCmdToLast("3", 50)
            ' A refused "3" cancels before the discount, surcharge and footer.
            System.Threading.Thread.Sleep(50)
            If Not Result Then
                BIO_CancelTR()
                Return False
            End If
            If Fis5 Then
                If SIcodigobarra Then
                    BCod = BIO_CodigoBarra(PedNum, "y")
                    If BCod <> "" Then Result = SendCmdToLast(BCod, 50)
                End If
            End If
            ' prdes and prRec print as "GP-*" and "GP+*" with two decimals, and either refusal
            ' cancels.
            If prdes > 0 Then
                Dim liva As String
                liva = prdes.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                Result = SendCmdToLast("GP-*" & liva, 50)
                System.Threading.Thread.Sleep(50)
                If Not Result Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            If prRec > 0 Then
                Dim livv As String
                livv = prRec.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                Result = SendCmdToLast("GP+*" & livv, 50)
                System.Threading.Thread.Sleep(50)
                If Not Result Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            Dim cndPago = "CONTADO"
            ' The footer numbering starts at i01 with the order line; vendedor and mensajeNuevo
            ' must not be Nothing.
            If Cond_pago Then cndPago = Left("CREDITO, Vence: " & FechaVence, ComColumnas)
            Dim SendCommand As String
            SendCommand = ""

            SendCommand = ("Pedido: ") & PedNum & " " & cndPago & " "
            i2 = i2 + 1
            Result = SendCmdToLast("i" & Format(i2, "00") & Left(SendCommand, ComColumnas), 50)
            If vendedor.Length > 2 Then
                i2 = i2 + 1
                Result = SendCmdToLast("i" & Format(i2, "00") & Left("Vendedor: " & vendedor, ComColumnas), 50)
            End If

            SendCommand = ""
            If CajasBul <> Nothing Then
                SendCommand = Left("Bultos: " & CajasBul, 15) & " "
            End If
            If Transporte <> "" Then
                SendCommand = SendCommand & Left("Transp: " & Transporte, ComColumnas - 16)
            End If
            ' The Bultos and Transp line prints when either value is present.
            If SendCommand.Length > 1 Then
                i2 = i2 + 1
                Result = SendCmdToLast("i" & Format(i2, "00") & Left(SendCommand, ComColumnas), 50)
            End If

            'Ultimo mensaje del documento
            If mensajeNuevo.Length > 2 Then
                i2 = i2 + 1
                Result = SendCmdToLast("i" & Format(i2, "00") & Left(mensajeNuevo.ToUpper, ComColumnas), 50)
            End If

            'efectuar formas de pago de la consola de impresión Fiscal...
            If Cond_pago Then
                ' Payment is chosen as in the credit routine: credit without IGTF sends "109", and
                ' every other case goes through BIO_MediosdePagos.
                If NmontoIGTF > 0 Then
                    Result = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    System.Threading.Thread.Sleep(50)
                Else
                    Result = SendCmdToLast("109", 50) 'voltearFactura
                    System.Threading.Thread.Sleep(50)
                End If
            Else
                Result = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                System.Threading.Thread.Sleep(50)
            End If
            If Not Result Then
                BIO_CancelTR()
                Return False
            End If
            ' "199" is sent only when VlFlag50 is 1, and a refusal sets PFNerror rather than
            ' cancelling at once.
            If VlFlag50 = 1 Then Result = SendCmdToLast("199", 50)
            If Not Result Then PFNerror = True
            ' The port is closed only on success; a failure cancels when the status read is True.
            If Not PFNerror Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return False
            End If

        Catch ex As Exception
            ' Exceptions are reported, the transaction is cancelled and PFNerror is left set.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

#End Region

End Class
