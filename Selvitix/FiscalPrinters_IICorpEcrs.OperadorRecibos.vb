' Prints two non-fiscal documents on the fiscal printer through DTPDfiscal: an operator cash
' report built from a pipe-separated field string, and a receipt whose lines come from a text
' file. Both run the same sequence: QUO_Iniciopts, a width from Quo_AnchoCarro that replaces the
' caller's width when positive, AbrirDNF, HeaderDocsPrint, body lines through LineaDNF, CerrarDNF,
' then QUO_CerrarPuerto. A positive result from these printer calls is treated as an error code
' and handed to QUO_StatusErroRCMD where it is checked. Any exception shows a message box, calls
' QUO_CancelTR and returns False.
Partial Public Class FiscalPrinters_IICorpEcrs


    ''' <summary>
    ''' Returns True only when the closing call reports no error. The parametros string must hold at
    ''' least 37 pipe-separated fields, because index 36 is read; a shorter string raises an index
    ''' exception and ends in the Catch branch.
    ''' </summary>
    Friend Function QUO_Operador(ByVal isizes As Short, ByVal parametros As String) As Boolean
        QUO_Iniciopts()
        Try
            Dim anchoprinter As Integer = Quo_AnchoCarro()
            If anchoprinter > 0 Then isizes = CType(anchoprinter, Short)
            Dim ifp As Integer
            ' If opening fails and the status check reports an error, the pending document is
            ' closed, but printing still continues below.
            ifp = DTPDfiscal.AbrirDNF()
            If ifp > 0 Then
                If QUO_StatusErroRCMD(ifp) = True Then
                    DTPDfiscal.CerrarDNF()
                End If
            End If

            HeaderDocsPrint(isizes)

            ' Field map: 1 operator, 2 start, 3 close, 4-6 cash fund, 7-9 cash balance, 13-15
            ' income, 16-18 outflow, 19-34 payment breakdown, 36 main-currency balance total,
            ' 10-11 the other currencies' totals, 12 grand total. In each group of three, the
            ' order is Mone, Monex1, Monex2.
            Dim X1 As String() = Split(parametros, "|")
            ' Only the title line's result is checked. On failure the document and port are closed
            ' and False is returned before any body line prints.
            ifp = DTPDfiscal.LineaDNF(Left("INFORME OPERADOR " + X1(1), isizes), 2, 1, 0)
            If ifp > 0 Then
                DTPDfiscal.CerrarDNF()
                QUO_CerrarPuerto()
                Return False
            End If

            DTPDfiscal.LineaDNF("Fecha de Reporte: " + Main.LblFecaja.Text, 0, 0, 0)
            DTPDfiscal.LineaDNF(StrDup(isizes, "-"), 0, 0, 0)
            DTPDfiscal.LineaDNF("Operador: " + X1(1), 0, 0, 0)
            DTPDfiscal.LineaDNF("Inicio: " + X1(2), 0, 0, 0)
            DTPDfiscal.LineaDNF("Cierre: " + X1(3), 0, 0, 0)

            DTPDfiscal.LineaDNF(StrDup(isizes, "-"), 0, 0, 0)
            If DevMonedaValorcambioInternaDBL(Monex1.ToString) > 0 Then
                ' Two-column row that is always isizes wide. With isizes 40, the label is padded
                ' or cut to 22 characters, one space follows, and the value is right-aligned in 17
                ' characters. A value longer than 16 characters loses its leftmost characters. An
                ' isizes below 18 gives Left a negative length, which throws.
                DTPDfiscal.LineaDNF(Left("TASA DE CAMBIO " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + My_Formati(DevMonedaValorcambioInternaDBL(Monex1.ToString), DecTot, 1), 17), 0, 0, 0)
            End If
            If DevMonedaValorcambioInternaDBL(Monex2.ToString) > 0 Then
                DTPDfiscal.LineaDNF(Left("TASA DE CAMBIO " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + My_Formati(DevMonedaValorcambioInternaDBL(Monex2.ToString), DecTot, 1), 17), 0, 0, 0)
            End If

            ' The separator appears only when at least one exchange-rate row was printed above it.
            If DevMonedaValorcambioInternaDBL(Monex1.ToString) > 0 Or DevMonedaValorcambioInternaDBL(Monex2.ToString) > 0 Then
                DTPDfiscal.LineaDNF(StrDup(isizes, "-"), 0, 0, 0)
            End If


            ' The string field is converted to a number for the comparison, so zero or negative
            ' amounts are skipped. A non-numeric or empty field throws and ends in the Catch
            ' branch.
            If (X1(4)) > 0 Then DTPDfiscal.LineaDNF(Left("Fondo de Caja en " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(4), 17), 0, 0, 0)
            If (X1(5)) > 0 Then DTPDfiscal.LineaDNF(Left("Fondo de Caja en " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(5), 17), 0, 0, 0)
            If (X1(6)) > 0 Then DTPDfiscal.LineaDNF(Left("Fondo de Caja en " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(6), 17), 0, 0, 0)

            DTPDfiscal.LineaDNF(StrDup(isizes, "-"), 0, 0, 0)
            If (X1(7)) > 0 Then DTPDfiscal.LineaDNF(Left("Saldo Efectivo en " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(7), 17), 0, 0, 0)
            If (X1(8)) > 0 Then DTPDfiscal.LineaDNF(Left("Saldo Efectivo en " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(8), 17), 0, 0, 0)
            If (X1(9)) > 0 Then DTPDfiscal.LineaDNF(Left("Saldo Efectivo en " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(9), 17), 0, 0, 0)

            DTPDfiscal.LineaDNF(StrDup(isizes, "-"), 0, 0, 0)
            DTPDfiscal.LineaDNF("- TOTAL DE TRANSACIONES -", 0, 0, 0)
            DTPDfiscal.LineaDNF(StrDup(isizes, "-"), 0, 0, 0)
            ' The main-currency income and outflow rows print even when zero; only the other
            ' currencies are filtered by the > 0 test.
            DTPDfiscal.LineaDNF(Left("Total Ingresos " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(13), 17), 0, 0, 0)
            If (X1(14)) > 0 Then DTPDfiscal.LineaDNF(Left("Total Ingresos " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(14), 17), 0, 0, 0)
            If (X1(15)) > 0 Then DTPDfiscal.LineaDNF(Left("Total Ingresos " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(15), 17), 0, 0, 0)

            DTPDfiscal.LineaDNF(Left("Total Salidas " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(16), 17), 0, 0, 0)
            If (X1(17)) > 0 Then DTPDfiscal.LineaDNF(Left("Total Salidas " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(17), 17), 0, 0, 0)
            If (X1(18)) > 0 Then DTPDfiscal.LineaDNF(Left("Total Salidas " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(18), 17), 0, 0, 0)

            DTPDfiscal.LineaDNF(StrDup(isizes, "-"), 0, 0, 0)
            DTPDfiscal.LineaDNF("- CUADRE DE CAJA -", 0, 0, 0)
            DTPDfiscal.LineaDNF(StrDup(isizes, "-"), 0, 0, 0)

            If (X1(19)) > 0 Then DTPDfiscal.LineaDNF(Left("Efectivo " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(19), 17), 0, 0, 0)
            If (X1(20)) > 0 Then DTPDfiscal.LineaDNF(Left("Efectivo " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(20), 17), 0, 0, 0)
            If (X1(21)) > 0 Then DTPDfiscal.LineaDNF(Left("Efectivo " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(21), 17), 0, 0, 0)


            If (X1(22)) > 0 Then DTPDfiscal.LineaDNF(Left("Tarjetas Débito " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(22), 17), 0, 0, 0)
            If (X1(23)) > 0 Then DTPDfiscal.LineaDNF(Left("Tarjetas Débito " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(23), 17), 0, 0, 0)
            If (X1(24)) > 0 Then DTPDfiscal.LineaDNF(Left("Tarjetas Débito " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(24), 17), 0, 0, 0)

            If (X1(25)) > 0 Then DTPDfiscal.LineaDNF(Left("Tarjetas Crédito " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(25), 17), 0, 0, 0)
            If (X1(26)) > 0 Then DTPDfiscal.LineaDNF(Left("Tarjetas Crédito " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(26), 17), 0, 0, 0)
            If (X1(27)) > 0 Then DTPDfiscal.LineaDNF(Left("Tarjetas Crédito " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(27), 17), 0, 0, 0)

            If (X1(28)) > 0 Then DTPDfiscal.LineaDNF(Left("Transferencias " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(28), 17), 0, 0, 0)
            If (X1(29)) > 0 Then DTPDfiscal.LineaDNF(Left("Transferencias " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(29), 17), 0, 0, 0)
            If (X1(30)) > 0 Then DTPDfiscal.LineaDNF(Left("Transferencias " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(30), 17), 0, 0, 0)

            ' Receivables, credit notes, cheques and withholdings are shown in the main currency
            ' only.
            If (X1(31)) > 0 Then DTPDfiscal.LineaDNF(Left("Por Cobrar " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(31), 17), 0, 0, 0)
            If (X1(32)) > 0 Then DTPDfiscal.LineaDNF(Left("Notas de Crédito " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(32), 17), 0, 0, 0)
            If (X1(33)) > 0 Then DTPDfiscal.LineaDNF(Left("Cheques " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(33), 17), 0, 0, 0)

            If (X1(34)) > 0 Then DTPDfiscal.LineaDNF(Left("Retenciones " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(34), 17), 0, 0, 0)
            DTPDfiscal.LineaDNF(StrDup(isizes, "-"), 0, 0, 0)
            ' The main-currency total comes from field 36, while the Monex1 and Monex2 totals come
            ' from fields 10 and 11.
            DTPDfiscal.LineaDNF(Left("Total cuadre " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(36), 17), 0, 0, 0)
            If (X1(10)) > 0 Then DTPDfiscal.LineaDNF(Left("Total cuadre " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(10), 17), 0, 0, 0)
            If (X1(11)) > 0 Then DTPDfiscal.LineaDNF(Left("Total cuadre " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(11), 17), 0, 0, 0)
            DTPDfiscal.LineaDNF(Left("Totalizado todo en " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + X1(12), 17), 0, 0, 0)

            ' A zero close result counts as success. Otherwise the status is read, the error is
            ' shown and False is returned.
            ifp = DTPDfiscal.CerrarDNF()
            Dim sreturn As Boolean = False
            If ifp > 0 Then
                QUO_GetReadStatus()
                sreturn = Not QUO_StatusErroRCMD(ifp)
            Else
                sreturn = True
            End If

            ' The port is closed on both the success path and the error path of the close result.
            QUO_CerrarPuerto()
            Return sreturn
        Catch ex As Exception
            ' The Catch path calls QUO_CancelTR, not QUO_CerrarPuerto.
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error al imprimir")
            QUO_CancelTR()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' detmon is a file path. Each line of the file is printed as one receipt line, cut to the
    ''' printer width.
    ''' </summary>
    Friend Function QUO_ReciboPOS(ByVal detmon As String, ByVal isizes As Short) As Boolean
        QUO_Iniciopts()
        ' A pending transaction reported by the status read is cancelled before anything else
        ' happens.
        If QUO_GetReadStatus() = True Then QUO_CancelTR()
        ' In Visual Basic an empty string also compares equal to Nothing, so an empty path exits
        ' here too, returning False.
        If detmon = Nothing Then Exit Function

        Try

            Dim fname As String = detmon
            If Not My.Computer.FileSystem.FileExists(fname) Then Return False

            'leer archivo detalles que retornan todo.
            Dim myMonitor As New Text.StringBuilder
            myMonitor.Length = 0
            Try
                ' Read errors are swallowed, so lines read before an error are still printed. The
                ' Finally block closes file number 1 on every path.
                FileOpen(1, fname, OpenMode.Input)
                Dim recarga As String
                Dim detalles(6) As String
                Do While Not EOF(1)
                    recarga = LineInput(1)
                    ' Joining with "|" means a line that itself contains "|" is split into
                    ' separate printed lines by the Split call below.
                    myMonitor.Append(recarga + "|")
                Loop
                FileClose(1)
            Catch ifile As Exception
            Finally
                FileClose(1)
            End Try

            ' An empty file leaves the builder empty, which equals Nothing here, so the function
            ' exits with False.
            If myMonitor.ToString = Nothing Then Exit Function

            ' The text already ends in "|", so the extra "|" adds one more empty element. For
            ' lines "A" and "B", "A|B||" splits into A, B, "", "", and the loop up to UBound - 1
            ' prints A, B and one blank line.
            Dim X1 As String() = Split(myMonitor.ToString + "|", "|")

            Dim ix As Integer
            Dim anchoprinter As Integer = Quo_AnchoCarro()
            If anchoprinter > 0 Then isizes = CType(anchoprinter, Short)
            Dim ifp As Integer

            ifp = DTPDfiscal.AbrirDNF()
            If ifp > 0 Then
                If QUO_StatusErroRCMD(ifp) = True Then
                    DTPDfiscal.CerrarDNF()
                End If
            End If

            HeaderDocsPrint(isizes)

            Dim ir As Integer
            ' The leading blank line acts as a probe: if it fails, the document and port are
            ' closed and False is returned.
            ifp = DTPDfiscal.LineaDNF("   ", 0, 0, 0)
            If ifp > 0 Then
                DTPDfiscal.CerrarDNF()
                QUO_CerrarPuerto()
                Return False
            End If
            For ix = 0 To UBound(X1) - 1
                ifp = DTPDfiscal.LineaDNF(Left(X1(ix), isizes), 0, 0, 0)
                ' A failed body line is only counted; printing goes on with the remaining lines.
                If ifp > 0 Then
                    ir = ir + 1
                End If
            Next
            DTPDfiscal.LineaDNF("     ", 0, 0, 0)
            ' The close result decides the return value in the same way as in QUO_Operador.
            ifp = DTPDfiscal.CerrarDNF()
            Dim sreturn As Boolean = False
            If ifp > 0 Then
                QUO_GetReadStatus()
                sreturn = Not QUO_StatusErroRCMD(ifp)
            Else
                sreturn = True
            End If

            QUO_CerrarPuerto()
            Return sreturn
        Catch ex As Exception
            MsgBox("Ocurrió un Error en documento", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error al imprimir")
            QUO_CancelTR()
            Return False
        End Try
    End Function
End Class
