' Prints operator cash reports, grid listings and payment receipts as non-fiscal documents on a
' fiscal printer. It also passes date and time changes, item lines and partial closes to
' lower-level printer routines. Each printing method opens the document with PNPAbrirDNF, sends
' one line at a time through PNPTextoNF and closes it with PNPCerrarDNF. A False from opening or
' closing becomes the method's result. The reply-driven methods succeed only when the printer
' answers "OK".
Imports System.Threading
Imports System.Web.Script.Serialization
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.IO.Ports


Partial Public Class FiscalPrinters_Pnp

    ''' <summary>
    ''' Prints the operator cash report from a "|"-separated parametros string whose fields are read
    ''' by position: 1 operator, 2 and 3 start and close, 4–6 opening fund, 7–9 cash balance, 13–15
    ''' income, 16–18 outflows, 19–34 and 37–39 reconciliation by payment type, 36 and 10–11
    ''' reconciliation totals, 12 grand total. In each triple the first field is Mone, then Monex1,
    ''' then Monex2. Field 0 is not read.
    ''' </summary>
    Friend Function PNP_OPERADOR(ByVal isizes As Short, ByVal parametros As String, ByVal objtt1 As DataGridView, ByVal objtt2 As DataGridView) As Boolean
        If isizes > 70 Then
        Else
        End If
        If PNPAbrirDNF() = False Then Return False
        Try
            ' The highest index read is 39, so parametros must split into at least 40 fields. A
            ' shorter string raises an exception partway through, after earlier lines were already
            ' sent, and the catch closes the document and returns False.
            Dim xArr() As String = Split(parametros, "|")
            PNPTextoNF(Left("INFORME OPERADOR " & xArr(1), isizes))
            PNPTextoNF("Fecha de Reporte: " & Selvitix.Main.LblFecaja.Text)

            PNPTextoNF(StrDup(isizes, "-"))
            PNPTextoNF("Operador: " & xArr(1))
            PNPTextoNF("Inicio: " & xArr(2))
            PNPTextoNF("Cierre: " & xArr(3))
            PNPTextoNF(StrDup(isizes, "-"))
            If DevMonedaValorcambioInternaDBL(Monex1.ToString) > 0 Then
                ' Every amount line uses one layout: the label padded and cut to isizes - 18
                ' characters, one space, then the value right-aligned in 17 characters, for
                ' exactly isizes characters. With isizes = 40 the label gets 22 characters, and a
                ' value "1,234.50" is preceded by 9 spaces. A value longer than 17 characters
                ' loses its leftmost characters.
                PNPTextoNF(Left("TASA DE CAMBIO " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & My_Formati(DevMonedaValorcambioInternaDBL(Monex1.ToString), DecTot, 1), 17))
            End If
            If DevMonedaValorcambioInternaDBL(Monex2.ToString) > 0 Then
                PNPTextoNF(Left("TASA DE CAMBIO " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & My_Formati(DevMonedaValorcambioInternaDBL(Monex2.ToString), DecTot, 1), 17))
            End If
            ' The separator is printed once if at least one of the two exchange rates was printed.
            If DevMonedaValorcambioInternaDBL(Monex1.ToString) > 0 Or DevMonedaValorcambioInternaDBL(Monex2.ToString) > 0 Then
                PNPTextoNF(StrDup(isizes, "-"))
            End If
            ' Comparing the text field with 0 converts it to a number. A zero or negative amount
            ' skips the line, and a non-numeric field raises an exception that ends the report
            ' through the catch.
            If xArr(4) > 0 Then
                PNPTextoNF(Left("Fondo de Caja en " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(4), 17))
            End If
            If xArr(5) > 0 Then
                PNPTextoNF(Left("Fondo de Caja en " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(5), 17))
            End If
            If xArr(6) > 0 Then
                PNPTextoNF(Left("Fondo de Caja en " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(6), 17))
            End If
            PNPTextoNF(StrDup(isizes, "-"))
            If xArr(7) > 0 Then
                PNPTextoNF(Left("Saldo Efectivo en " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(7), 17))
            End If
            If xArr(8) > 0 Then
                PNPTextoNF(Left("Saldo Efectivo en " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(8), 17))
            End If
            If xArr(9) > 0 Then
                PNPTextoNF(Left("Saldo Efectivo en " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(9), 17))
            End If
            PNPTextoNF(StrDup(isizes, "-"))
            PNPTextoNF("- TOTAL DE TRANSACIONES -")
            PNPTextoNF(StrDup(isizes, "-"))
            ' The main-currency income and outflow lines print even when zero; only the Monex1 and
            ' Monex2 lines depend on a positive value.
            PNPTextoNF(Left("Total Ingresos " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(13), 17))
            If xArr(14) > 0 Then
                PNPTextoNF(Left("Total Ingresos " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(14), 17))
            End If
            If xArr(15) > 0 Then
                PNPTextoNF(Left("Total Ingresos " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(15), 17))
            End If
            PNPTextoNF(Left("Total Salidas " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(16), 17))
            If xArr(17) > 0 Then
                PNPTextoNF(Left("Total Salidas " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(17), 17))
            End If
            If xArr(18) > 0 Then
                PNPTextoNF(Left("Total Salidas " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(18), 17))
            End If
            PNPTextoNF(StrDup(isizes, "-"))
            PNPTextoNF("- CUADRE DE CAJA -")
            PNPTextoNF(StrDup(isizes, "-"))

            If xArr(19) > 0 Then
                PNPTextoNF(Left("Efectivo " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(19), 17))
            End If
            If xArr(20) > 0 Then
                PNPTextoNF(Left("Efectivo " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(20), 17))
            End If
            If xArr(21) > 0 Then
                PNPTextoNF(Left("Efectivo " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(21), 17))
            End If
            If xArr(22) > 0 Then
                PNPTextoNF(Left("Tarjetas Débito " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(22), 17))
            End If
            If xArr(23) > 0 Then
                PNPTextoNF(Left("Tarjetas Débito " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(23), 17))
            End If
            If xArr(24) > 0 Then
                PNPTextoNF(Left("Tarjetas Débito " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(24), 17))
            End If
            If xArr(25) > 0 Then
                PNPTextoNF(Left("Tarjetas Crédito " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(25), 17))
            End If
            If xArr(26) > 0 Then
                PNPTextoNF(Left("Tarjetas Crédito " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(26), 17))
            End If
            If xArr(27) > 0 Then
                PNPTextoNF(Left("Tarjetas Crédito " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(27), 17))
            End If
            If xArr(28) > 0 Then
                PNPTextoNF(Left("Transferencias " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(28), 17))
            End If
            If xArr(29) > 0 Then
                PNPTextoNF(Left("Transferencias " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(29), 17))
            End If
            If xArr(30) > 0 Then
                PNPTextoNF(Left("Transferencias " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(30), 17))
            End If
            ' Fields 37–39 are printed after transfers, although they come after the totals in
            ' parametros.
            If xArr(37) > 0 Then
                PNPTextoNF(Left("Pago Movil " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(37), 17))
            End If
            If xArr(38) > 0 Then
                PNPTextoNF(Left("Pago Movil " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(38), 17))
            End If
            If xArr(39) > 0 Then
                PNPTextoNF(Left("Pago Movil " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(39), 17))
            End If

            ' Receivables, credit notes, cheques and withholdings are reported only in the main
            ' currency.
            If xArr(31) > 0 Then
                PNPTextoNF(Left("Por Cobrar" & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(31), 17))
            End If
            If xArr(32) > 0 Then
                PNPTextoNF(Left("Notas de Crédito " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(32), 17))
            End If
            If xArr(33) > 0 Then
                PNPTextoNF(Left("Cheques " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(33), 17))
            End If
            If xArr(34) > 0 Then
                PNPTextoNF(Left("Retenciones " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(34), 17))
            End If
            PNPTextoNF(StrDup(isizes, "-"))
            ' The main-currency reconciliation total comes from field 36 and always prints. The
            ' Monex1 and Monex2 totals come from fields 10 and 11 and print only when positive.
            PNPTextoNF(Left("Total cuadre " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(36), 17))
            If xArr(10) > 0 Then
                PNPTextoNF(Left("Total cuadre " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(10), 17))
            End If
            If xArr(11) > 0 Then
                PNPTextoNF(Left("Total cuadre " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(11), 17))
            End If
            PNPTextoNF(Left("Totalizado todo en " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & xArr(12), 17))
            If PNPCerrarDNF() = False Then Return False
            Return True
        Catch ex As Exception
            ' The close result is ignored here because the method returns False anyway.
            PNPCerrarDNF()
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Prints a title, the non-empty "|"-separated header lines, then one text line per row of the
    ''' grid passed as Dblinea. MatricesDatos lists the grid column indexes in print order.
    ''' MsizesDatos gives each column's width as a percent of isizes, so it needs at least as many
    ''' entries. The cast runs before the Try, so a Dblinea that is not a DataGridView throws to the
    ''' caller instead of returning False.
    ''' </summary>
    Friend Function PNP_PrintCosas(ByVal isizes As Short, ByVal HeadersSTR As String, ByVal TituloSTR As String, ByVal MatricesDatos As Integer(), ByVal MsizesDatos As Integer(), ByVal Dblinea As Object) As Boolean
        'Objeto total datagridview
        Dim objtt = DirectCast(Dblinea, System.Windows.Forms.DataGridView)

        If PNPAbrirDNF() = False Then Return False
        Try
            '*************Empieza Recorre el Negocio para Imprimirlo*********************
            Dim XArr() As String = Split(HeadersSTR, "|")
            PNPTextoNF(Left(TituloSTR, isizes))
            Dim i As Integer
            For i = 0 To UBound(XArr)
                If XArr(i) <> "" Then
                    PNPTextoNF(Left(XArr(i), isizes))
                End If
            Next
            Dim ud As Integer = UBound(MatricesDatos)
            Dim itema(ud) As String
            ' Each row's line is the columns joined in order with one space after each. Its length
            ' is the sum of the column widths plus the column count, and nothing cuts it to
            ' isizes.
            For lineass As Integer = 0 To objtt.Rows.Count - 1
                Dim ccl As Integer
                Dim ixacum As String = ""
                For ccl = 0 To ud
                    Dim isize As Integer = MsizesDatos(ccl)
                    Dim icolu As Integer = MatricesDatos(ccl)
                    ' A size of 0 is treated as 1 percent.
                    If isize = 0 Then isize = 1
                    Dim porcent As Double = isizes / 100
                    ' The width is that percent of isizes, rounded by CInt. With isizes = 40, a 25
                    ' percent column is 10 characters wide, while a 1 percent column rounds 0.4 to
                    ' 0 and prints only the separating space.
                    Dim ixtotal As Integer = CInt(isize * porcent)
                    Dim itot As Boolean = True
                    ' Numeric cells are right-aligned and other cells left-aligned, each padded
                    ' with spaces and cut to the column width. A wider value loses its leftmost
                    ' characters if numeric, its rightmost otherwise.
                    If IsNumeric(objtt.Item(icolu, lineass).Value) Then
                        itema(ccl) = Right(Space(ixtotal) & objtt.Item(icolu, lineass).Value, ixtotal)
                    Else
                        itema(ccl) = Left(objtt.Item(icolu, lineass).Value & Space(ixtotal), ixtotal)
                    End If
                    ixacum = ixacum & itema(ccl) & Space(1)
                Next
                PNPTextoNF(ixacum)

            Next
            ' A blank line ends the listing before the document is closed.
            PNPTextoNF("   ")
            If PNPCerrarDNF() = False Then Return False
            Return True
        Catch ex As Exception
            PNPCerrarDNF()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Prints a payment receipt from a tab-separated detmon: 0 concept, 1 and 3 customer
    ''' identifiers, 2 customer name, 4 document number, 5 initial debt, 6 its date, 7 the amount
    ''' field 8 is subtracted from, 8 the amount shown on the document line, 9 payment method. At
    ''' least 10 fields are needed.
    ''' </summary>
    Friend Function PNP_ReciboPos(ByVal detmon As String, ByVal isizes As Short) As Boolean
        If isizes > 70 Then
        Else
        End If
        If PNPAbrirDNF() = False Then Return False
        Try
            ' Split replaces this 13-element array with one sized to the actual field count, so
            ' missing fields get no padding.
            Dim larray(12) As String

            ' An empty or Nothing detmon compares equal to Nothing. In that case the document is
            ' opened and closed with no lines, and the function falls to its end and returns
            ' False.
            If detmon <> Nothing Then
                larray = Split(detmon, vbTab)
                PNPTextoNF("RECIBO")
                PNPTextoNF(StrDup(isizes, "-"))
                PNPTextoNF("   Hemos recibido de:")
                PNPTextoNF(Left(larray(2).ToUpper, isizes))
                PNPTextoNF(Left(IDpais.ToString & ": " & larray(3).ToUpper & "  ID " & larray(1), isizes))
                PNPTextoNF(Left("Por concepto de: " & larray(0).ToUpper, isizes))
                PNPTextoNF(Left("Documento #: " & larray(4).ToUpper & " Por " & Mone.ToString & larray(8), isizes))
                PNPTextoNF(Left("Deuda Inicial " & Mone.ToString & larray(5).ToUpper & ", Del: " & larray(6), isizes))
                ' Current debt is field 7 minus field 8, with a non-numeric field 8 counted as 0:
                ' 150 and 40 print 110 with DecTot decimals. The line is skipped when field 7 is
                ' not numeric.
                If IsNumeric(larray(7)) Then
                    Dim dmonto As Double = larray(7)
                    Dim abono As Double
                    If IsNumeric(larray(8)) Then
                        abono = larray(8)
                    Else
                        abono = 0.0
                    End If
                    PNPTextoNF(Left("Deuda Actual " & Mone.ToString & My_Formati((dmonto - abono), DecTot, 0), isizes))
                End If
                PNPTextoNF("                       ")
                PNPTextoNF(Left("Forma de Pago: " & larray(9).ToUpper, isizes))
                PNPTextoNF("     ")
                PNPTextoNF("Firma")
                PNPTextoNF("Sello")

                If PNPCerrarDNF() = False Then Return False
                Return True
            End If
            PNPCerrarDNF()
        Catch ex As Exception
            PNPCerrarDNF()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints TextTest followed by a fixed signature line in one non-fiscal document. The result is
    ''' True only if opening and closing both succeed.
    ''' </summary>
    Friend Function PNP_PrintText(ByVal TextTest As String) As Boolean
        If PNPAbrirDNF() = False Then Return False
        Try

            PNPTextoNF(TextTest)
            PNPTextoNF("Sistemas DordaBex - Selvitix ".ToString & " " & "1.1.35".ToString)
            If PNPCerrarDNF() = False Then Return False
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Opens the port and turns each rate into text without commas, using the current culture's
    ''' number format. The result is False on every path.
    ''' </summary>
    Friend Function PNP_CambiatasasIval(ByVal t1 As Double, ByVal t2 As Double, ByVal t3 As Double) As Boolean
        PNPiniciaPuerto()
        Try
            Dim stasa1 = Replace(t1, ",", "")
            Dim stasa2 = Replace(t2, ",", "")
            Dim stasa3 = Replace(t3, ",", "")
            Return False
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Respuesta de Impresora")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Converts a slash-separated date and a colon-separated time into the compact digit strings
    ''' passed to CambioFechaHora.
    ''' </summary>
    Friend Function PNP_CambiarFecha(ByVal cfecha As String, ByVal chora As String) As Boolean
        PNPiniciaPuerto()
        Try
            ' The slashes go first, then the first four and last two digits are kept. Both
            ' "ab/cd/efgh" and "ab/cd/gh" give "abcdgh".
            cfecha = Replace(cfecha, "/", "")
            cfecha = Left(cfecha, 4) & Right(cfecha, 2)
            ' "hh:mm:ss" becomes "hhmm", so seconds are dropped.
            chora = Replace(chora, ":", "")
            chora = Left(chora, 4)
            Dim xText = CambioFechaHora(cfecha, chora)
            ' The 700 ms pause happens before the reply is checked, on both outcomes. Only the
            ' exact reply "OK" counts as success.
            Threading.Thread.Sleep(700)
            If xText = "OK" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Respuesta de Impresora")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends one item line through ItemFiscaL. The reply is "|"-separated, and only a first field
    ''' of exactly "OK" returns True. Being Private, it is reachable only from within this partial
    ''' class.
    ''' </summary>
    Private Function PNP_ItemProd(ByVal nprod As String, ByVal ncanti As String, ByVal nprecio As String, ByVal niva As String) As Boolean
        Try
            ' Both separators are removed, so the quantity, price and rate are sent as bare digits:
            ' "16.00" becomes "1600". The caller must supply a fixed number of decimals, or the
            ' digit count changes.
            ncanti = Replace(Replace(ncanti, ",", ""), ".", "")
            nprecio = Replace(Replace(nprecio, ",", ""), ".", "")
            ' The rate gets the same two removals as quantity and price.
            niva = Replace(niva, ",", "")
            niva = Replace(niva, ".", "")
            Dim xText = ItemFiscaL(nprod, ncanti, nprecio, niva)
            Dim xArr() As String = Split(xText, "|")
            If xArr(0) = "OK" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Asks the printer for a partial close through CerrarDocFiscalParcialmente. It succeeds only
    ''' when the first "|" field of the reply is "OK". An exception shows a message box before
    ''' returning False.
    ''' </summary>
    Private Function PNP_CierreParcial() As Boolean

        Try
            Dim xText = CerrarDocFiscalParcialmente()
            Dim xArr() As String = Split(xText, "|")
            If xArr(0) = "OK" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Respuesta de Impresora")
            Return False
        End Try
    End Function
End Class
