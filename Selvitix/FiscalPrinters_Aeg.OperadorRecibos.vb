' Three routines print non-fiscal documents on the AEG printer: an operator cash report built from
' a pipe-delimited parameter string, a column listing built from DataGridView rows, and a receipt
' copied line by line from a text file. Each one calls AEG_Iniciopts, AEG_HeaderDocNofiscal,
' AEG_OpenDocNofiscal, then a series of AEG_SendItemDocNofiscal calls, then AEG_CloseDocNofiscal,
' in that order. If the header, open or title step fails, the routine closes the port and returns
' False. A failed close calls AEG_GetReadStatus and returns False. Exceptions show a message box
' and call AEG_CancelTR.
Imports System.Windows.Forms
Imports System.Math

Partial Public Class FiscalPrinters_Aeg

    ''' <summary>
    ''' isizes is the printable line width in characters. It must be at least 18, because label
    ''' cells are cut with Left(..., isizes - 18), and a negative length throws into the Catch.
    ''' parametros must split into at least 40 pipe-separated fields, or indexing throws into the
    ''' same Catch.
    ''' </summary>
    Friend Function AEG_Operador(ByVal isizes As Short, ByVal parametros As String) As Boolean
        Dim bolstat As Boolean = False
        AEG_Iniciopts()
        Try

            bolstat = AEG_HeaderDocNofiscal()
            If bolstat = False Then
                AEG_Closeport()
                Return False
            End If

            bolstat = AEG_OpenDocNofiscal("")
            If bolstat = False Then
                AEG_Closeport()
                Return False
            End If

            ' Field 1 is the operator, and fields 2 and 3 are start and close. Amount fields come
            ' in groups of base currency (Mone), then Monex1, then Monex2: 4-6 opening float, 7-9
            ' cash balance, 13-18 income and outflow, 19-30 and 37-39 payment types, 31-34
            ' base-only items, and 36, 10, 11 the balance totals. Field 12 is the grand total.
            Dim nparams() As String = Split(parametros, "|")
            ' Only this title item's send result is checked. Every later AEG_SendItemDocNofiscal
            ' call ignores its return value, so a failed body line does not stop the report.
            bolstat = AEG_SendItemDocNofiscal("efeNegJuCeDNF", Left("INFORME OPERADOR " & nparams(1), isizes))
            If bolstat = False Then
                AEG_Closeport()
                Return False
            End If

            AEG_SendItemDocNofiscal("", "Fecha de Reporte:  " & Main.LblFecaja.Text)
            AEG_SendItemDocNofiscal("", StrDup(isizes, "-"))
            AEG_SendItemDocNofiscal("", "Operador: " & nparams(1))
            AEG_SendItemDocNofiscal("", "Inicio: " & nparams(2))
            AEG_SendItemDocNofiscal("", "Cierre: " & nparams(3))
            AEG_SendItemDocNofiscal("", StrDup(isizes, "-"))
            ' Each amount row is a label padded with spaces and cut to isizes - 18 characters,
            ' then one space, then the value right-aligned in 17 characters. That gives exactly
            ' isizes characters. With isizes 40: 22 + 1 + 17 = 40. A value longer than 17
            ' characters loses its leftmost characters. An exchange-rate row prints only when the
            ' rate is above zero.
            If DevMonedaValorcambioInternaDBL(Monex1.ToString) > 0 Then
                AEG_SendItemDocNofiscal("", Left("TASA DE CAMBIO " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & My_Formati(DevMonedaValorcambioInternaDBL(Monex1.ToString), DecTot, 1), 17))
            End If
            If DevMonedaValorcambioInternaDBL(Monex2.ToString) > 0 Then
                AEG_SendItemDocNofiscal("", Left("TASA DE CAMBIO " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & My_Formati(DevMonedaValorcambioInternaDBL(Monex2.ToString), DecTot, 1), 17))
            End If
            ' The separator after the rate block prints only when at least one foreign rate row
            ' was printed.
            If DevMonedaValorcambioInternaDBL(Monex1.ToString) > 0 Or DevMonedaValorcambioInternaDBL(Monex2.ToString) > 0 Then AEG_SendItemDocNofiscal("", StrDup(isizes, "-"))

            ' The string field is compared with 0 by implicit numeric conversion. Zero or negative
            ' amounts skip the row. A blank or non-numeric field throws an exception, which is
            ' handled by the Catch below.
            If nparams(4) > 0 Then AEG_SendItemDocNofiscal("", Left("Fondo de Caja en " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(4), 17))
            If nparams(5) > 0 Then AEG_SendItemDocNofiscal("", Left("Fondo de Caja en " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(5), 17))
            If nparams(6) > 0 Then AEG_SendItemDocNofiscal("", Left("Fondo de Caja en " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(6), 17))
            AEG_SendItemDocNofiscal("", StrDup(isizes, "-"))

            If nparams(7) > 0 Then AEG_SendItemDocNofiscal("", Left("Saldo Efectivo en " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(7), 17))
            If nparams(8) > 0 Then AEG_SendItemDocNofiscal("", Left("Saldo Efectivo en " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(8), 17))
            If nparams(9) > 0 Then AEG_SendItemDocNofiscal("", Left("Saldo Efectivo en " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(9), 17))
            AEG_SendItemDocNofiscal("", StrDup(isizes, "-"))

            AEG_SendItemDocNofiscal("", "- TOTAL DE TRANSACIONES -")
            AEG_SendItemDocNofiscal("", StrDup(isizes, "-"))
            ' Base-currency income prints even when zero. The foreign-currency income lines print
            ' only when positive.
            AEG_SendItemDocNofiscal("", Left("Total Ingresos " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(13), 17))
            If nparams(14) > 0 Then AEG_SendItemDocNofiscal("", Left("Total Ingresos " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(14), 17))
            If nparams(15) > 0 Then AEG_SendItemDocNofiscal("", Left("Total Ingresos " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(15), 17))
            ' Base-currency outflow prints unconditionally, like base income above.
            AEG_SendItemDocNofiscal("", Left("Total Salidas " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(16), 17))
            If nparams(17) > 0 Then AEG_SendItemDocNofiscal("", Left("Total Salidas " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(17), 17))
            If nparams(18) > 0 Then AEG_SendItemDocNofiscal("", Left("Total Salidas " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(18), 17))
            AEG_SendItemDocNofiscal("", StrDup(isizes, "-"))

            AEG_SendItemDocNofiscal("", "- CUADRE DE CAJA -")
            AEG_SendItemDocNofiscal("", StrDup(isizes, "-"))
            ' The balance section lists each payment type per currency and skips zero amounts.
            ' Mobile payments read fields 37-39 after transfers.
            If nparams(19) > 0 Then AEG_SendItemDocNofiscal("", Left("Efectivo " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(19), 17))
            If nparams(20) > 0 Then AEG_SendItemDocNofiscal("", Left("Efectivo " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(20), 17))
            If nparams(21) > 0 Then AEG_SendItemDocNofiscal("", Left("Efectivo " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(21), 17))
            If nparams(22) > 0 Then AEG_SendItemDocNofiscal("", Left("Tarjetas Débito " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(22), 17))
            If nparams(23) > 0 Then AEG_SendItemDocNofiscal("", Left("Tarjetas Débito " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(23), 17))
            If nparams(24) > 0 Then AEG_SendItemDocNofiscal("", Left("Tarjetas Débito " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(24), 17))
            If nparams(25) > 0 Then AEG_SendItemDocNofiscal("", Left("Tarjetas Crédito " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(25), 17))
            If nparams(26) > 0 Then AEG_SendItemDocNofiscal("", Left("Tarjetas Crédito " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(26), 17))
            If nparams(27) > 0 Then AEG_SendItemDocNofiscal("", Left("Tarjetas Crédito " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(27), 17))
            If nparams(28) > 0 Then AEG_SendItemDocNofiscal("", Left("Transferencias " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(28), 17))
            If nparams(29) > 0 Then AEG_SendItemDocNofiscal("", Left("Transferencias " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(29), 17))
            If nparams(30) > 0 Then AEG_SendItemDocNofiscal("", Left("Transferencias " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(30), 17))

            If nparams(37) > 0 Then AEG_SendItemDocNofiscal("", Left("Pago Movil " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(37), 17))
            If nparams(38) > 0 Then AEG_SendItemDocNofiscal("", Left("Pago Movil " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(38), 17))
            If nparams(39) > 0 Then AEG_SendItemDocNofiscal("", Left("Pago Movil " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(39), 17))


            If nparams(31) > 0 Then AEG_SendItemDocNofiscal("", Left("Por Cobrar" & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(31), 17))
            If nparams(32) > 0 Then AEG_SendItemDocNofiscal("", Left("Notas de Crédito " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(32), 17))
            If nparams(33) > 0 Then AEG_SendItemDocNofiscal("", Left("Cheques " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(33), 17))
            If nparams(34) > 0 Then AEG_SendItemDocNofiscal("", Left("Retenciones " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(34), 17))
            AEG_SendItemDocNofiscal("", StrDup(isizes, "-"))
            ' The base total prints even when zero. Foreign totals come from fields 10 and 11, not
            ' from the 36 range.
            AEG_SendItemDocNofiscal("", Left("Total cuadre " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(36), 17))
            If nparams(10) > 0 Then AEG_SendItemDocNofiscal("", Left("Total cuadre " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(10), 17))
            If nparams(11) > 0 Then AEG_SendItemDocNofiscal("", Left("Total cuadre " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(11), 17))


            AEG_SendItemDocNofiscal("", Left("Totalizado todo en " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & nparams(12), 17))

            ' The close result alone decides the return value. On failure the printer status is
            ' read before the port is closed.
            bolstat = AEG_CloseDocNofiscal("   ")
            Dim bolrets As Boolean = False
            If bolstat = False Then
                AEG_GetReadStatus()
                bolrets = False
            Else
                bolrets = True
            End If

            AEG_Closeport()
            Return bolrets
        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            AEG_CancelTR()
            AEG_Closeport()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' MatricesDatos holds grid column indexes. MsizesDatos holds, at the same positions, each
    ''' column's width as a percentage of isizes. Both arrays must have at least
    ''' UBound(MatricesDatos) + 1 entries.
    ''' </summary>
    Friend Function AEG_PrintCosas(ByVal isizes As Short, ByVal HeadersSTR As String, ByVal TituloSTR As String, ByVal MatricesDatos() As Integer, ByVal MsizesDatos() As Integer, ByVal Dblinea As Object) As Boolean
        ' This cast runs before the Try. If Dblinea is not a DataGridView, the
        ' InvalidCastException goes to the caller, not to the message box.
        Dim dblin As DataGridView = CType(Dblinea, DataGridView)
        Dim bolstat As Boolean = False
        AEG_Iniciopts()
        Try
            bolstat = AEG_HeaderDocNofiscal()
            If bolstat = False Then
                AEG_Closeport()
                Return False
            End If
            bolstat = AEG_OpenDocNofiscal("")
            If bolstat = False Then
                AEG_Closeport()
                Return False
            End If

            Dim Headers() As String = Split(HeadersSTR, "|")

            bolstat = AEG_SendItemDocNofiscal("efeNegJuCeDNF", Left(TituloSTR, isizes))
            If bolstat = False Then
                AEG_Closeport()
                Return False
            End If

            Dim ij As Integer
            For ij = 0 To UBound(Headers)
                ' Empty header entries, such as those produced by consecutive pipes, are skipped.
                ' Each header line is cut to the line width.
                If Headers(ij) <> "" Then AEG_SendItemDocNofiscal("", Left(Headers(ij), isizes))
            Next ij
            Dim i, j, k As Integer

            ' DataCab is reused for every row and holds one padded cell per column.
            k = UBound(MatricesDatos)
            Dim DataCab(k) As String

            For i = 0 To dblin.Rows.Count - 1
                Dim line As String = ""
                For j = 0 To k
                    Dim sizes As Integer = MsizesDatos(j)
                    Dim M2 As Integer = MatricesDatos(j)
                    ' A zero percentage is raised to 1 so the column still gets at least a minimal
                    ' width.
                    If sizes = 0 Then sizes = 1

                    Dim porc As Double = (isizes / 100)
                    ' CInt rounds to even. With isizes 40 and 25%, 10.0 becomes 10. With isizes 42
                    ' and 25%, 10.5 becomes 10, not 11.
                    Dim ssizes As Integer = CInt(sizes * porc)

                    Dim Amas As Boolean = True
                    ' Numeric cells are right-aligned and text cells left-aligned, both padded or
                    ' cut to ssizes. A Nothing value is not numeric and concatenates as empty, so
                    ' it prints as spaces.
                    If IsNumeric(dblin(M2, i).Value) Then
                        DataCab(j) = Right(Space(ssizes) & dblin(M2, i).Value, ssizes)
                    Else
                        DataCab(j) = Left(dblin(M2, i).Value & Space(ssizes), ssizes)
                    End If

                    ' Each cell is followed by one space. A row's length is the sum of the widths
                    ' plus the column count, and it is not cut to isizes before sending.
                    line = line & DataCab(j) & Space(1)
                Next

                AEG_SendItemDocNofiscal("", line)

            Next

            bolstat = AEG_CloseDocNofiscal("   ")
            Dim bolrets As Boolean = False
            If bolstat = False Then
                AEG_GetReadStatus()
                bolrets = False
            Else
                bolrets = True
            End If

            AEG_Closeport()
            Return bolrets
        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Exclamation, "Error al imprimir")
            AEG_CancelTR()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' detmon is the path of a text file whose lines are printed as a non-fiscal receipt, each cut
    ''' to isizes characters.
    ''' </summary>
    Friend Function AEG_ReciboPOS(ByVal detmon As String, ByVal isizes As Short) As Boolean
        Dim bolstat As Boolean = False
        ' In VB, comparing a string with Nothing is also true for an empty string, so both a null
        ' and a blank path return False without touching the printer.
        If detmon = Nothing Then Return False
        Try

            Dim FILE_NAME As String = detmon
            If My.Computer.FileSystem.FileExists(FILE_NAME) = False Then Return False

            Dim TextLine As String
            Dim str As New System.Text.StringBuilder
            str.Length = 0

            Dim Var() As String
            Try
                ' File number 1 is fixed. Read errors are swallowed, and the lines read before the
                ' error are still printed.
                FileOpen(1, FILE_NAME, OpenMode.Input)
                ReDim Var(6)
                Do While Not EOF(1)
                    TextLine = LineInput(1)
                    ' Lines are joined with pipes, so a pipe inside the file's text splits that
                    ' line into two printed items.
                    str.Append(TextLine & "|")
                Loop
                FileClose(1)
            Catch ex As Exception
            Finally
                FileClose(1)
            End Try
            ' An empty file gives an empty builder, which equals Nothing here, so nothing is
            ' printed.
            If str.ToString = Nothing Then Return False

            ' Example: lines "A" and "B" give "A|B|", plus the extra pipe "A|B||", which splits to
            ' four entries. The loop to UBound - 1 prints "A", "B" and one blank line.
            Dim Lines() As String = Split(str.ToString & "|", "|")

            ' The printer is set up only after the file has been read. A missing or empty file
            ' therefore never opens the port.
            AEG_Iniciopts()
            bolstat = AEG_HeaderDocNofiscal()
            If bolstat = False Then
                AEG_Closeport()
                Return False
            End If
            bolstat = AEG_OpenDocNofiscal("")
            If bolstat = False Then
                AEG_Closeport()
                Return False
            End If


            Dim i, errs As Integer
            For i = 0 To UBound(Lines) - 1
                bolstat = AEG_SendItemDocNofiscal("", Left(Lines(i), isizes))
                ' Failed lines are counted, but printing continues with the next line.
                If bolstat = False Then errs = errs + 1
            Next
            ' A spacing line is sent after the content and before the document is closed.
            AEG_SendItemDocNofiscal("", "     ")

            ' As in the other routines, only the close result decides the return value.
            bolstat = AEG_CloseDocNofiscal("   ")
            Dim bolrets As Boolean = False
            If bolstat = False Then
                AEG_GetReadStatus()
                bolrets = False
            Else
                bolrets = True
            End If

            AEG_Closeport()

            Return bolrets

        Catch ex As Exception
            ' The port is not closed on this path. AEG_CancelTR is the only printer call made
            ' after the failure.
            MsgBox("Ocurrió un Error en documento", MsgBoxStyle.Critical, "Error al imprimir")
            AEG_CancelTR()
            Return False
        End Try


    End Function

End Class
