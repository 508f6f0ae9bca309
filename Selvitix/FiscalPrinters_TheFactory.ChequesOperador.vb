' Prints cheque endorsements, reads cheque MICR lines, builds numeric format patterns from the
' flag in VlFlag21, reads invoice status fields and prints an operator cash report and grid-based
' reports, all through the TfhkaNet printer object Impr_thfka. The printing methods follow one
' pattern: BIO_Iniciopts, a BIO_CancelTR when BIO_GetReadStatus returns True, a series of
' SendCmdToLast calls and then BIO_Closeport. They report success through a Boolean or a String,
' and they show MsgBox prompts when a check fails. Shared state includes VlFlag21, IdBsFormat and
' the currency values Mone, Monex1 and Monex2.
Partial Public Class FiscalPrinters_TheFactory


    ''' <summary>
    ''' Returns True only when the slip is present, the ":1" command succeeds and the final "[9"
    ''' command succeeds. Empty fields are skipped, and each field sent is cut to 30 characters.
    ''' </summary>
    Friend Function BIO_ChequeEndosoSlip(ByVal f1 As String, ByVal f2 As String, ByVal f3 As String, ByVal f4 As String, ByVal f5 As String, ByVal f6 As String, ByVal f7 As String, ByVal f8 As String, ByVal f9 As String) As Boolean

        Dim blstatus As Boolean = False

        ' A pending state reported by BIO_GetReadStatus is cancelled before any slip command is
        ' sent.
        BIO_Iniciopts()

        If BIO_GetReadStatus() = True Then
            BIO_CancelTR()
        End If
        Try
            Dim plComport As TfhkaNet.IF.VE.S6PrinterData = Impr_thfka.GetS6PrinterData
            ' Bit_Slip must read 1 in the S6 status. Otherwise the user is prompted, the port is
            ' closed and nothing is sent to the slip.
            If Val(plComport.Bit_Slip) <> 1 Then
                MsgBox("¡No esta Colocado el Cheque en el Slip de Impresión!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "No esta el Cheque en el Slip")
                BIO_Closeport()
                Return False
            End If
            ' When ":1" fails, ":0" is still sent before closing, so the device is given the
            ' closing command on this path too.
            blstatus = SendCmdToLast(":1", 50)
            System.Threading.Thread.Sleep(50)
            If blstatus = False Then
                SendCmdToLast(":0", 50)
                BIO_Closeport()
                Return False
            End If
            ' Each line number 1 to 9 goes after "=". Results are stored in blstatus but
            ' overwritten by the next call, so a failed middle field does not change the return
            ' value.
            If Not f1 = "" Then blstatus = SendCmdToLast("=1" & Microsoft.VisualBasic.Left(f1, 30), 50)
            If Not f2 = "" Then blstatus = SendCmdToLast("=2" & Microsoft.VisualBasic.Left(f2, 30), 50)
            If Not f3 = "" Then blstatus = SendCmdToLast("=3" & Microsoft.VisualBasic.Left(f3, 30), 50)
            If Not f4 = "" Then blstatus = SendCmdToLast("=4" & Microsoft.VisualBasic.Left(f4, 30), 50)
            If Not f5 = "" Then blstatus = SendCmdToLast("=5" & Microsoft.VisualBasic.Left(f5, 30), 50)
            If Not f6 = "" Then blstatus = SendCmdToLast("=6" & Microsoft.VisualBasic.Left(f6, 30), 50)
            If Not f7 = "" Then blstatus = SendCmdToLast("=7" & Microsoft.VisualBasic.Left(f7, 30), 50)
            If Not f8 = "" Then blstatus = SendCmdToLast("=8" & Microsoft.VisualBasic.Left(f8, 30), 50)
            If Not f9 = "" Then blstatus = SendCmdToLast("=9" & Microsoft.VisualBasic.Left(f9, 30), 50)
            ' Only this command's result decides the return value. It carries f9 again whether or
            ' not f9 was empty.
            blstatus = SendCmdToLast("[9" & Microsoft.VisualBasic.Left(f9, 30), 50)
            ' ":0" is sent on every path that got past ":1", and its result is ignored.
            SendCmdToLast(":0", 50)

            BIO_Closeport()
            If blstatus = True Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            BIO_Closeport()
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Returns the MICR text with its first three characters and last character removed and every
    ''' "?" turned into "*". Returns an empty string when the slip is empty, the read fails, the
    ''' reader returns the all-placeholder pattern or an exception occurs.
    ''' </summary>
    Friend Function BIO_ChequeRead() As String

        Dim blstatus As Boolean = False

        BIO_Iniciopts()

        ' The slip check sits outside the Try, so an exception while reading S6 status goes to the
        ' caller, and no pending transaction is cancelled here.
        Dim plComport As TfhkaNet.IF.VE.S6PrinterData = Impr_thfka.GetS6PrinterData
        If Val(plComport.Bit_Slip) <> 1 Then
            MsgBox("¡No esta Colocado el Cheque en el Slip de Impresión!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "No esta el Cheque en el Slip")
            BIO_Closeport()
            Return ""
        End If


        Dim buff As String = ""

        Try

            ' The S7 data is read only after "?" succeeds. The port is closed before the MICR text
            ' is examined.
            blstatus = SendCmdToLast("?", 50)
            If blstatus = True Then
                Dim plComport2 As TfhkaNet.IF.VE.S7PrinterData = Impr_thfka.GetS7PrinterData
                System.Threading.Thread.Sleep(50)
                BIO_Closeport()
                buff = plComport2.MICR
                ' An exact match with this pattern triggers a prompt to re-insert the cheque the
                ' other way round.
                If buff = "---????????-????-????-??-??????????-??-" Then
                    MsgBox("¡Coloque el Cheque Mirando el Lector MICR! e Intente de Nuevo", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Cheque Alreves o Datos Invalidos")
                    Return ""
                Else
                    ' Example: "XYZ12?45W" (length 9) becomes Mid(…, 4, 5) = "12?45", then
                    ' "12*45". A value shorter than 4 characters gives a negative length and lands
                    ' in the Catch, which returns "".
                    buff = Replace(Mid(buff, 4, buff.Length - 4), "?", "*")
                    Return buff

                End If
            Else
                BIO_Closeport()
                Return ""
            End If

        Catch ex As Exception
            BIO_Closeport()
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Calls BIO_LeerFlagsAll to refresh VlFlag21, then stores the matching pattern in IdBsFormat.
    ''' Every pattern has 10 digits, except flag 30 with 16 (14 integer, 2 decimal).
    ''' </summary>
    Sub BIO_Checkflagf21()
        BIO_LeerFlagsAll()
        ' Flags 1, 2 and 11 give 3, 4 and 1 decimals. Flag 12 gives none. Any unlisted value gives
        ' 8 integer and 2 decimal digits.
        If VlFlag21 = 1 Then
            IdBsFormat = "0000000.000"
        ElseIf VlFlag21 = 2 Then
            IdBsFormat = "000000.0000"
        ElseIf VlFlag21 = 11 Then
            IdBsFormat = "000000000.0"
        ElseIf VlFlag21 = 12 Then
            IdBsFormat = "0000000000"
        ElseIf VlFlag21 = 30 Then
            IdBsFormat = "00000000000000.00"
        Else
            IdBsFormat = "00000000.00"
        End If

    End Sub
    ''' <summary>
    ''' Reads VlFlag21 as it stands without refreshing it, so call BIO_Checkflagf21 first for a
    ''' current value. Flags 11, 12 and 30 and the default give wider patterns than IdBsFormat (11,
    ''' 12, 15 and 10 integer digits, each with 2 decimals).
    ''' </summary>
    Private Function DevFormatePayforFlag() As String
        Dim ssFormat As String = "0000000000.00"
        If VlFlag21 = 1 Then
            ssFormat = "0000000.000"
        ElseIf VlFlag21 = 2 Then
            ssFormat = "000000.0000"
        ElseIf VlFlag21 = 11 Then
            ssFormat = "00000000000.00"
        ElseIf VlFlag21 = 12 Then
            ssFormat = "000000000000.00"
        ElseIf VlFlag21 = 30 Then
            ssFormat = "000000000000000.00"
        Else
            ssFormat = "0000000000.00"
        End If

        Return ssFormat
    End Function
    ''' <summary>
    ''' Opens and closes no port itself; it only queries S2 status through Impr_thfka. 1 returns the
    ''' payments count, 2 returns the article quantity and any other value returns the amount
    ''' payable. Any exception returns "ER", so callers must test for that text before parsing.
    ''' </summary>
    Friend Function BIO_ReadStatusS2Invoice(ByVal Nquedevuelvo As Integer) As String

        Try

            Dim ReadTh As TfhkaNet.IF.VE.S2PrinterData = Impr_thfka.GetS2PrinterData
            System.Threading.Thread.Sleep(50)
            Dim Wq As String
            If Nquedevuelvo = 1 Then
                Wq = ReadTh.NumberPaymentsMade
            ElseIf Nquedevuelvo = 2 Then
                Wq = ReadTh.QuantityArticles
            Else
                Wq = ReadTh.AmountPayable
            End If

            Return Wq
        Catch ex As Exception
            Return "ER"
        End Try

    End Function

    ''' <summary>
    ''' Prints the operator report from a "|" separated string. Index 0 is not read, 1 to 3 are
    ''' name, start and close, and the remaining indices up to 39 are amounts. Fewer than 40 fields
    ''' or a non-numeric amount throws into the Catch. Returns True only when the header and closing
    ''' commands both succeed.
    ''' </summary>
    Friend Function BIO_Operador(ByVal isizes As Short, ByVal parametros As String) As Boolean

        Dim blstatus As Boolean = False

        BIO_Iniciopts()
        If BIO_GetReadStatus() = True Then
            BIO_CancelTR()
        End If
        Try
            Dim toperador() As String = Split(parametros, "|")
            ' The header uses "80$" and is cut to isizes. Every later line uses "800", and only
            ' the header's result is checked before the closing command.
            blstatus = SendCmdToLast("80$" & Left("INFORME OPERADOR " & toperador(1), isizes), 50)
            If blstatus = False Then
                BIO_Closeport()
                Return False
            End If
            SendCmdToLast("800" & "Fecha de Reporte: " & Main.LblFecaja.Text, 50)
            ' The divider is isizes dashes, so it spans the full line width.
            SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            SendCmdToLast("800" & "Operador: " & toperador(1), 50)
            SendCmdToLast("800" & "Inicio: " & toperador(2), 50)
            SendCmdToLast("800" & "Cierre: " & toperador(3), 50)
            SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            'tasas de cambio
            If DevMonedaValorcambioInternaDBL(Monex1.ToString) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("TASA DE CAMBIO " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & My_Formati(DevMonedaValorcambioInternaDBL(Monex1.ToString), DecTot, 1), 17), 50)
            ' Each label/value line is the label padded or cut to isizes-18, a space, then the
            ' value right-aligned in 17 characters. That adds up to exactly isizes. Example: with
            ' isizes 40, a 22-character label plus a space plus 17 characters gives 40. An isizes
            ' below 18 makes Left throw.
            If DevMonedaValorcambioInternaDBL(Monex2.ToString) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("TASA DE CAMBIO " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & My_Formati(DevMonedaValorcambioInternaDBL(Monex2.ToString), DecTot, 1), 17), 50)
            ' A divider follows the rates only when at least one rate was printed.
            If DevMonedaValorcambioInternaDBL(Monex1.ToString) > 0 Or DevMonedaValorcambioInternaDBL(Monex2.ToString) > 0 Then SendCmdToLast("800" & StrDup(isizes, "-"), 50)

            'fondos de cajas
            If CDbl(toperador(4)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Fondo de Caja en " & Mone.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(4), 17), 50)
            ' Indices 4, 5 and 6 hold fund amounts for Mone, Monex1 and Monex2. Each is printed
            ' only when CDbl gives a value above zero.
            If CDbl(toperador(5)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Fondo de Caja en " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(5), 17), 50)
            If CDbl(toperador(6)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Fondo de Caja en " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(6), 17), 50)
            SendCmdToLast("800" & StrDup(isizes, "-"), 50)

            'saldo efectivo
            If CDbl(toperador(7)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Saldo Efectivo en " & Mone.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(7), 17), 50)
            If CDbl(toperador(8)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Saldo Efectivo en " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(8), 17), 50)
            If CDbl(toperador(9)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Saldo Efectivo en " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(9), 17), 50)
            SendCmdToLast("800" & StrDup(isizes, "-"), 50)

            'total de transaciones
            SendCmdToLast("800" & "- " & "TOTAL DE TRANSACIONES" & " -", 50)
            SendCmdToLast("800" & StrDup(isizes, "-"), 50)

            ' Local-currency totals (indices 13 and 16) always print, even at zero. The Monex1 and
            ' Monex2 totals (14, 15, 17, 18) print only when positive.
            SendCmdToLast("800" & Microsoft.VisualBasic.Left("Total Ingresos " & Mone.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(13), 17), 50)
            If CDbl(toperador(14)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Total Ingresos " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(14), 17), 50)
            If CDbl(toperador(15)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Total Ingresos " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(15), 17), 50)

            SendCmdToLast("800" & Microsoft.VisualBasic.Left("Total Salidas " & Mone.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(16), 17), 50)
            If CDbl(toperador(17)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Total Salidas " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(17), 17), 50)
            If CDbl(toperador(18)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Total Salidas " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(18), 17), 50)
            SendCmdToLast("800" & StrDup(isizes, "-"), 50)

            'cuadre
            SendCmdToLast("800" & "- " & "CUADRE DE CAJA" & " -", 50)
            SendCmdToLast("800" & StrDup(isizes, "-"), 50)


            ' Reconciliation groups take three indices each, in the order Mone, Monex1, Monex2:
            ' cash 19-21, debit 22-24, credit 25-27, transfers 28-30.
            If CDbl(toperador(19)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Efectivo " & Mone.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(19), 17), 50)
            If CDbl(toperador(20)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Efectivo " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(20), 17), 50)
            If CDbl(toperador(21)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Efectivo " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(21), 17), 50)

            If CDbl(toperador(22)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Tarjetas Débito " & Mone.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(22), 17), 50)
            If CDbl(toperador(23)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Tarjetas Débito " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(23), 17), 50)
            If CDbl(toperador(24)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Tarjetas Débito " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(24), 17), 50)

            If CDbl(toperador(25)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Tarjetas Crédito " & Mone.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(25), 17), 50)
            If CDbl(toperador(26)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Tarjetas Crédito " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(26), 17), 50)
            If CDbl(toperador(27)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Tarjetas Crédito " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(27), 17), 50)

            If CDbl(toperador(28)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Transferencias " & Mone.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(28), 17), 50)
            If CDbl(toperador(29)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Transferencias " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(29), 17), 50)
            If CDbl(toperador(30)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Transferencias " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(30), 17), 50)


            ' Indices 37-39 are compared without CDbl. The String is converted to a number for the
            ' comparison, so a non-numeric entry throws as it would with CDbl.
            If toperador(37) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Pago Movil " & Mone.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(37), 17), 50)
            If toperador(38) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Pago Movil " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(38), 17), 50)
            If toperador(39) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Pago Movil " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(39), 17), 50)

            ' Indices 31-34 exist only in the local currency Mone.
            If CDbl(toperador(31)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Por Cobrar" & Mone.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(31), 17), 50)
            If CDbl(toperador(32)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Notas de Crédito " & Mone.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(32), 17), 50)
            If CDbl(toperador(33)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Cheques " & Mone.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(33), 17), 50)
            If CDbl(toperador(34)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Retenciones " & Mone.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(34), 17), 50)


            SendCmdToLast("800" & StrDup(isizes, "-"), 50)

            ' Index 36 (Mone) and 12 (overall total) always print. Indices 10 and 11 print only
            ' when positive. Index 35 is not read.
            SendCmdToLast("800" & Microsoft.VisualBasic.Left("Total cuadre " & Mone.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(36), 17), 50)
            If CDbl(toperador(10)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Total cuadre " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(10), 17), 50)
            If CDbl(toperador(11)) > 0 Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("Total cuadre " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(11), 17), 50)
            SendCmdToLast("800" & Microsoft.VisualBasic.Left("Totalizado todo en " & Mone.ToString & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & " " & toperador(12), 17), 50)

            ' The result of the trailing "810" command alone decides the return value. On failure,
            ' BIO_GetReadStatus is called again and its result discarded.
            blstatus = SendCmdToLast("810   ", 50)
            Dim wr As Boolean = False
            If blstatus = False Then
                BIO_GetReadStatus()
                wr = False
            Else
                wr = True
            End If
            BIO_Closeport()
            Return wr
        Catch ex As Exception

            ' Any exception, including bad indices or CDbl failures, shows an error, calls
            ' BIO_CancelTR and returns False.
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error al imprimir")
            BIO_CancelTR()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints a title, the non-empty "|" separated headers and one line per grid row. Column i of a
    ''' line comes from grid column MatricesDatos(i), with a width of MsizesDatos(i) percent of
    ''' isizes. MsizesDatos must have at least as many entries as MatricesDatos.
    ''' </summary>
    Friend Function BIO_PrintCosas(ByVal isizes As Short, ByVal HeadersSTR As String, ByVal TituloSTR As String, ByVal MatricesDatos() As Integer, ByVal MsizesDatos() As Integer, ByVal Dblinea As Object) As Boolean

        ' The cast runs before the port is opened and outside the Try, so a non-DataGridView
        ' argument throws to the caller.
        Dim dgvw As DataGridView = Dblinea

        Dim blstatus As Boolean = False

        BIO_Iniciopts()
        If BIO_GetReadStatus() = True Then
            BIO_CancelTR()
        End If
        Try
            Dim tHeaders() As String = Split(HeadersSTR, "|")
            blstatus = SendCmdToLast("80$" & Left(TituloSTR, isizes), 50)
            If blstatus = False Then
                BIO_Closeport()
                Return False
            End If

            Dim ib As Integer = UBound(tHeaders)
            For i = 0 To ib
                If Not tHeaders(i) = "" Then SendCmdToLast("800" & Left(tHeaders(i), isizes), 50)
            Next
            ' Datos has one slot per column and is reused for every row.
            Dim jb As Integer = UBound(MatricesDatos)
            Dim Datos(jb) As String
            For i = 0 To dgvw.Rows.Count - 1
                Dim toprint As String = ""
                For m = 0 To jb
                    Dim tM As Integer = CInt(MsizesDatos(m))
                    Dim tH As Integer = CInt(MatricesDatos(m))
                    ' A zero percentage is raised to 1 so the column still gets some width.
                    If tM = 0 Then tM = 1

                    Dim ss As Double = isizes / 100
                    ' Assigning the Double to an Integer rounds it. Example: isizes 40 and 33%
                    ' gives 13.2, so 13; 25% gives exactly 10.
                    Dim fina As Integer = tM * ss
                    ' Numeric cells are right-aligned and all other cells left-aligned, each
                    ' padded or cut to fina characters.
                    If IsNumeric(dgvw.Item(tH, i).Value) = True Then
                        Datos(m) = Microsoft.VisualBasic.Right(Space(fina) & dgvw.Item(tH, i).Value, fina)
                    Else
                        Datos(m) = Microsoft.VisualBasic.Left(dgvw.Item(tH, i).Value & Space(fina), fina)
                    End If
                    ' Each column is followed by one space, so a line is the sum of the widths
                    ' plus the column count. That can exceed isizes even when the percentages add
                    ' up to 100.
                    toprint = toprint & Datos(m) & Space(1)
                Next
                ' With no rows, only the title and headers are printed before the closing command.
                SendCmdToLast("800" & toprint, 50)
            Next

            ' As in the operator report, only the title and the trailing "810" results decide the
            ' return value.
            blstatus = SendCmdToLast("810   ", 50)
            Dim wr As Boolean = False
            If blstatus = False Then
                BIO_GetReadStatus()
                wr = False
            Else
                wr = True
            End If
            BIO_Closeport()
            Return wr
        Catch ex As Exception

            ' Exceptions inside the Try show a message, call BIO_CancelTR and return False without
            ' calling BIO_Closeport.
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error al imprimir")
            BIO_CancelTR()
            Return False
        End Try
    End Function

End Class
