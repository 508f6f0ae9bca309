' Builds a profit report and a sales-and-income report for the RventasNew form, and formats one
' order's sold-product lines as text. EncontrarProdutsEn reads docventas rows for one order,
' document kind and date, and returns one pipe-delimited line per product. Each Otr_ report sorts
' Db1's rows by column 0 and sums amounts by the document code in column 1 (FCT, NTE, NCD, and COB
' for the income report). It adds one Lreports.Dbh row per run of equal column-0 values, then
' calls its Suma routine to total Dbh's columns into Lreports' labels. Each report clears and
' rebuilds Dbh's columns first, so the two can run in either order.
Partial Public Class RventasNew
    Inherits System.Windows.Forms.Form

    Private Function Print_GetRepMediosPagosTotSTR(ByVal Nmoneda As String) As String
        Dim Tots As String
        Try
            Tots = ""
        Catch ex As Exception
            Tots = ""
        End Try
        Return Tots
    End Function


    ''' <summary>
    ''' Returns the product lines of order Nfile as text, each prefixed with DataLoca and ending in
    ''' a pipe and CrLf. It returns an empty string when the connection fails, no rows match, or any
    ''' step throws.
    ''' </summary>
    Private Function EncontrarProdutsEn(ByVal DataLoca As String, ByVal Nfile As String, ByVal Ante As String, ByVal Ndate As String, ByVal Estaaunalado As Boolean) As String
        Dim campos(14) As String
        Dim Exis2 As Boolean
        Dim sSql As String
        Dim p As Integer
        Dim Subtot As Double
        Dim Iva As Double
        Dim cant As Double, precio As Double, costoI As Double
        Dim fre As Byte, Lin As String
        Dim simbolo As String
        Dim Dctos As Double, DCtoValor As Double, precioNeto As Double
        Dim t1 As Integer, t2 As Integer
        Dim t3 As Integer, T4 As Integer
        Dim T5 As Integer, T6 As Double
        Dim str1 As New System.Text.StringBuilder
        str1.Length = 0
        EncontrarProdutsEn = ""
        ' On a failed connection the function exits with the empty string set just above, without
        ' querying.
        Exis2 = ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal)
        If Exis2 = False Then
            Exit Function
        End If
        ' fre, derived from Ante, is used twice: as the dv_freenow filter of the query and, below,
        ' to decide whether amounts get a minus sign.
        fre = DevTipoDocumentoSoloPagosByte(Ante)
        ' MyData is replaced by a new table on every call, so rows from an earlier query never
        ' leak into this result.
        MyData = New DataTable
        With MyCommand
            .Connection = CoN
            sSql = "select dv_qty,dv_code,dv_details,dv_priceunit,dv_taxid,dv_taxvalue,dv_medida,dv_iddeparta,dv_idsupdep,dv_costo,dv_dctos,dv_cce "
            sSql = sSql & "from docventas where dv_idpedido=" & Val(Nfile)
            sSql = sSql & " and dv_freenow=" & fre & " and dv_dateseals='" & FechaFormatedYMD(Ndate) & "'"
            .CommandText = sSql
        End With
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Lin = ""
            p = 0
            If MyData.Rows.Count > 0 Then
                For i As Integer = 0 To MyData.Rows.Count - 1
                    cant = Reemplazardecimales(MyData.Rows(i).Item("dv_qty").ToString)
                    campos(0) = cant
                    campos(1) = MyData.Rows(i).Item("dv_code").ToString
                    campos(2) = MyData.Rows(i).Item("dv_details").ToString
                    precio = MyData.Rows(i).Item("dv_priceunit").ToString
                    Dctos = MyData.Rows(i).Item("dv_dctos").ToString
                    ' Dctos is a percentage of the unit price. For example, precio 100 and Dctos
                    ' 10 give DCtoValor 10 and precioNeto 90; with cant 3 the subtotal is
                    ' formatted from 270.
                    DCtoValor = precio * Dctos / 100
                    precioNeto = precio - DCtoValor
                    Subtot = My_Formati(precioNeto * cant, DecTot, 0)
                    campos(3) = My_Formati(precio, DecTot, 1)
                    campos(4) = My_Formati(Subtot, DecTot, 1)
                    t1 = Val(MyData.Rows(i).Item("dv_taxid").ToString)
                    t2 = Val(MyData.Rows(i).Item("dv_medida").ToString)
                    t3 = Val(MyData.Rows(i).Item("dv_iddeparta").ToString)
                    T4 = Val(MyData.Rows(i).Item("dv_idsupdep").ToString)
                    campos(5) = DevTaxNameSTR(t1)
                    ' The rate looked up from the tax name is only a fallback. A numeric
                    ' dv_taxvalue stored on the row replaces it, so the line keeps the rate
                    ' recorded with the sale.
                    Iva = DevTaxNowValorDbl(campos(5))
                    If IsNumeric(MyData.Rows(i).Item("dv_taxvalue").ToString) Then
                        Iva = CDbl(MyData.Rows(i).Item("dv_taxvalue").ToString)
                    End If
                    campos(6) = DevUniMedidaStr(t2)
                    campos(8) = CStr(t3)
                    campos(13) = CStr(T4)
                    costoI = CDbl(MyData.Rows(i).Item("dv_costo").ToString)
                    campos(11) = My_Formati(costoI, DecTot, 1)
                    T5 = Val(MyData.Rows(i).Item("dv_cce").ToString)
                    campos(12) = DevTipoProdVendidoSTR(T5)

                    ' The minus sign is used when exactly one of two conditions holds: fre is 1,
                    ' or Estaaunalado is True. When both or neither hold, no sign is added.
                    simbolo = ""
                    If fre = 1 Then
                        simbolo = "-"
                    End If
                    If Estaaunalado = True Then
                        simbolo = "-"
                        If fre = 1 Then
                            simbolo = ""
                        End If
                    End If
                    T6 = 0
                    ' Tax amount of the line is the formatted subtotal times the rate over 100.
                    ' For example, a subtotal of 270 at Iva 16 gives 43.2 before My_Formati is
                    ' applied.
                    T6 = My_Formati(CDbl(campos(4)) * CDbl(Format(Iva, "00.00")) / 100, DecTot, 0)

                    ' Field order after DataLoca: quantity, code, details, department, subtotal,
                    ' discount %, net price, subtotal again, tax rate, tax amount, cost, product
                    ' kind, unit of measure, sub-department. The sign goes only on quantity, both
                    ' subtotals, net price and cost.
                    Lin = DataLoca & "| " & simbolo & campos(0) & "|" & campos(1) & "|" & campos(2) & _
                        "|" & campos(8) & "|" & simbolo + My_Formati(Subtot, DecTot, 1) & _
                        "|" & My_Formati(Dctos, DecTot, 1) & "|" & simbolo & My_Formati(precioNeto, DecTot, 1) & "|" & _
                        simbolo & My_Formati(Subtot, DecTot, 1) & _
                        "|" & My_Formati(Iva, DecTot, 1) & "|" & My_Formati(T6, DecTot, 1) & "|" & simbolo & _
                         My_Formati(costoI, DecTot, 1) & _
                        "|" & campos(12) & "|" & campos(6) & "|" & campos(13) & "|" & vbCrLf
                    str1.Append(Lin)
                    p = p + 1
                Next
            End If


            ' The connection is closed and MyData's rows are cleared on the success path as well
            ' as in the Catch. p counts the lines appended, so an empty table yields "" rather
            ' than an empty builder.
            CN_Close(CoN)
            MyData.Rows.Clear()
            If p > 0 Then
                Return str1.ToString
            Else
                Return ""
            End If

        Catch myerror As Exception
            ' A conversion failure on any row ends here, which discards every line already built
            ' and returns "".
            CN_Close(CoN)
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Fills Lreports.Dbh with one row per date: gross sales, costs, taxes, surcharges and profit.
    ''' It returns True when the loop and totals finish and False on any exception. Rows added
    ''' before the exception stay in the grid.
    ''' </summary>
    Friend Function Otr_ReportedeUtilidad(ByVal Nmoneda As String) As Boolean
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        Lreports.lblmor.Text = ""
        Lreports.Dbh.Columns.Add(0, "Fecha")
        Lreports.Dbh.Columns.Add(1, "Total Ventas Brutas " & Nmoneda)
        Lreports.Dbh.Columns.Add(2, "Total Costos " & Nmoneda)
        Lreports.Dbh.Columns.Add(3, "Total Impuestos " & Nmoneda)
        Lreports.Dbh.Columns.Add(4, "Total Recargos " & Nmoneda)
        Lreports.Dbh.Columns.Add(5, "Total Utilidad " & Nmoneda)
        Lreports.Dbh.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' The date column's display format is month-first when EF_fechas accepts Main.LblFecaja's
        ' text, and day-first otherwise.
        If EF_fechas(Main.LblFecaja.Text) = True Then
            Lreports.Dbh.Columns(0).DefaultCellStyle.Format = "MM/dd/yyyy"
        Else
            Lreports.Dbh.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        End If
        Try
            Dim totalventas As Double = 0, total_dcts As Double = 0, total_Creditos As Double = 0
            Dim TotalCostos As Double = 0, TotalImpuestos As Double = 0, TotalOtrosIngresos As Double = 0
            Dim Nombre1 As String = "", FechaAnt As String = ""
            Dim ValorTot As Double
            Dim ValorImp As Double
            Dim Todoigual As Boolean
            Dim Acumutot As Double = 0
            Dim AcumPropi As Double = 0

            ' Sorting by column 0 puts equal dates next to each other. The grouping below only
            ' compares a row with the next one, so unsorted input would split one date into
            ' several rows.
            Db1.Sort(Db1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
            For i = 0 To Db1.Rows.Count - 1
                Todoigual = False
                If FechaAnt = "" Then
                    FechaAnt = Db1.Item(0, i).Value
                End If
                ' ValorTot is the sum of columns 11 to 15 and ValorImp the sum of columns 16 and
                ' 17. Both are recomputed for every row, whatever its document code.
                ValorTot = Db1.Item(11, i).Value + Db1.Item(12, i).Value + Db1.Item(13, i).Value + _
                           Db1.Item(14, i).Value + Db1.Item(15, i).Value
                ValorImp = Db1.Item(16, i).Value + Db1.Item(17, i).Value ' Iva + Descifd

                Acumutot = Db1.Item(22, i).Value
                AcumPropi = Db1.Item(18, i).Value
                Dim nxM As Boolean = False

                ' Look-ahead on the next row's date: nxM stays True while the date continues. When
                ' it changes, FechaAnt moves to the new date and this row closes the group. The
                ' last row always closes its group because nxM stays False.
                If Db1.Rows.Count - 1 > i Then
                    Nombre1 = Db1.Item(0, i + 1).Value
                    If FechaAnt = Nombre1 Then
                        nxM = True
                    Else
                        nxM = False
                        FechaAnt = Nombre1
                    End If
                Else
                    Nombre1 = Db1.Item(0, i).Value
                End If

                ' FCT rows add their column 11–15 sum, cost from column 18, taxes, and the
                ' column-22 value that feeds the surcharges column.
                If Db1.Item(1, i).Value = "FCT" Then
                    total_dcts = total_dcts + ValorTot ' Suma todos los dctos xProd
                    TotalCostos = TotalCostos + AcumPropi
                    TotalImpuestos = TotalImpuestos + ValorImp
                    ' Calculando la Utlidad
                    TotalOtrosIngresos = TotalOtrosIngresos + Acumutot
                End If
                ' NTE rows take their sales amount from column 8 instead of the column 11–15 sum,
                ' and add only that and their cost.
                If Db1.Item(1, i).Value = "NTE" Then
                    ValorTot = Db1.Item(8, i).Value ' Total de la Factura  14
                    totalventas = totalventas + ValorTot
                    TotalCostos = TotalCostos + AcumPropi

                End If
                ' NCD rows subtract absolute values, so the result is the same whether the credit
                ' amounts are stored as positive or negative.
                If Db1.Item(1, i).Value = "NCD" Then
                    total_Creditos = total_Creditos + Math.Abs(ValorTot)
                    TotalCostos = TotalCostos - Math.Abs(AcumPropi)
                    ' Nota de credito Descontamos
                    TotalImpuestos = TotalImpuestos - Math.Abs(ValorImp)
                    TotalOtrosIngresos = TotalOtrosIngresos - Math.Abs(Acumutot)
                End If

                ' The group is written only when the look-ahead found a different date or there is
                ' no next row.
                If nxM = False Then
                    Todoigual = True
                End If

                If Todoigual = True Then

                    Dim TotSal As Double
                    ' Net sales are FCT plus NTE minus NCD, and profit is net sales minus costs.
                    ' For example, FCT 500 with cost 300 and NCD −50 with cost 20 give 450 in
                    ' sales, 280 in costs and 170 in profit.
                    TotSal = total_dcts + totalventas - total_Creditos
                    '05 suma total utilidad
                    Lreports.Dbh.Rows.Add(Db1.Item(0, i).Value, My_Formati(TotSal, DecTot, 1),
                                          My_Formati(TotalCostos, DecTot, 1), My_Formati(TotalImpuestos, DecTot, 1),
                                          My_Formati(TotalOtrosIngresos, DecTot, 1),
                                          My_Formati((TotSal - TotalCostos), DecTot, 1))
                    ' Accumulators are reset after each written group, so every Dbh row covers one
                    ' date only.
                    total_dcts = 0 : totalventas = 0 : total_Creditos = 0
                    TotalCostos = 0 : TotalImpuestos = 0 : TotalOtrosIngresos = 0
                End If
            Next
            ' Grand totals are computed from the finished grid, so this call must come after the
            ' loop.
            SumaReporteUtilidades(Nmoneda)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sums columns 1 to 5 of Lreports.Dbh into T(0) to T(4) and shows them in lblp1 to lblp5. It
    ''' returns at once when the grid is empty.
    ''' </summary>
    Private Sub SumaReporteUtilidades(ByVal Nmoneda As String)
        If Lreports.Dbh.RowCount = 0 Then
            Exit Sub
        End If
        Dim x As Integer
        Dim T(6) As Double
        Lreports.BorrarAqui()
        For x = 0 To Lreports.Dbh.Rows.Count - 1
            ' The cells hold text produced by My_Formati, so the totals add up the displayed
            ' per-day values, not the raw accumulators. Non-numeric cells are skipped.
            If IsNumeric(Lreports.Dbh.Item(1, x).Value) = True Then
                T(0) += Lreports.Dbh.Item(1, x).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(2, x).Value) = True Then
                T(1) += Lreports.Dbh.Item(2, x).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(3, x).Value) = True Then
                T(2) += Lreports.Dbh.Item(3, x).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(4, x).Value) = True Then
                T(3) += Lreports.Dbh.Item(4, x).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(5, x).Value) = True Then
                T(4) += Lreports.Dbh.Item(5, x).Value  ' acumuado p2
            End If

        Next

        ' The label captions follow the column order built in Otr_ReportedeUtilidad.
        Lreports.lbl1.Text = "Total Venta Brutas " & Nmoneda
        Lreports.lbl2.Text = "Total Costos " & Nmoneda
        Lreports.lbl3.Text = "Total Impuestos " & Nmoneda
        Lreports.lbl4.Text = "Total Recargos " & Nmoneda
        Lreports.lbl5.Text = "Total Utilidad " & Nmoneda

        Lreports.lblp1.Text = My_Formati(T(0), DecTot, 1)
        Lreports.lblp2.Text = My_Formati(T(1), DecTot, 1)
        Lreports.lblp3.Text = My_Formati(T(2), DecTot, 1)
        Lreports.lblp4.Text = My_Formati(T(3), DecTot, 1)
        Lreports.lblp5.Text = My_Formati(T(4), DecTot, 1)

    End Sub

    ''' <summary>
    ''' Fills Lreports.Dbh with one row per date: invoice sales, delivery-note sales, credit-note
    ''' returns, net sales, other income, and net sales plus income. It returns False on any
    ''' exception.
    ''' </summary>
    Friend Function Otr_ReporteVentaseIngresos(ByVal Nmoneda As String) As Boolean
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        Lreports.lblmor.Text = ""
        Lreports.Dbh.Columns.Add(0, "Fecha")
        Lreports.Dbh.Columns.Add(1, "Ventas Brutas Facturas " & Nmoneda)
        Lreports.Dbh.Columns.Add(2, "Ventas con Notas Entrega  " & Nmoneda)
        Lreports.Dbh.Columns.Add(3, "Devoluciones Brutas N.Crédito " & Nmoneda)
        Lreports.Dbh.Columns.Add(4, "Total Saldo de Ventas " & Nmoneda)
        Lreports.Dbh.Columns.Add(5, "Otros Ingresos " & Nmoneda)
        Lreports.Dbh.Columns.Add(6, "Total Saldo Venta + Ingresos " & Nmoneda)
        Lreports.Dbh.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        If EF_fechas(Main.LblFecaja.Text) = True Then
            Lreports.Dbh.Columns(0).DefaultCellStyle.Format = "MM/dd/yyyy"
        Else
            Lreports.Dbh.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        End If
        Try
            Dim totalventas As Double = 0, total_dcts As Double = 0, total_Creditos As Double = 0, TotalUtili As Double = 0
            Dim Nombre1 As String = "", FechaAnt As String = ""
            Dim ValorTot As Double
            Dim Todoigual As Boolean

            Db1.Sort(Db1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

            For i = 0 To Db1.Rows.Count - 1
                Todoigual = False
                If FechaAnt = "" Then
                    FechaAnt = Db1.Item(0, i).Value
                End If
                ' The column 11–15 sum feeds FCT and NCD rows. NTE and COB rows overwrite ValorTot
                ' with column 8 before using it.
                ValorTot = Db1.Item(11, i).Value + Db1.Item(12, i).Value + Db1.Item(13, i).Value + _
                           Db1.Item(14, i).Value + Db1.Item(15, i).Value
                Dim nxM As Boolean = False

                If Db1.Rows.Count - 1 > i Then
                    Nombre1 = Db1.Item(0, i + 1).Value
                    If FechaAnt = Nombre1 Then
                        nxM = True
                    Else
                        nxM = False
                        FechaAnt = Nombre1
                    End If
                Else
                    Nombre1 = Db1.Item(0, i).Value
                End If
                If Db1.Item(1, i).Value = "FCT" Then
                    total_dcts = total_dcts + ValorTot ' Suma todos los dctos xProd
                End If
                If Db1.Item(1, i).Value = "NTE" Then
                    ValorTot = Db1.Item(8, i).Value
                    ' Total de la Factura  14
                    totalventas = totalventas + ValorTot
                End If
                ' Returns are added as absolute values here and then subtracted in TotSal.
                If Db1.Item(1, i).Value = "NCD" Then
                    total_Creditos = total_Creditos + Math.Abs(ValorTot)
                End If
                ' COB rows add their column-8 amount to TotalUtili, which fills the other-income
                ' column. It does not enter TotSal.
                If Db1.Item(1, i).Value = "COB" Or Db1.Item(1, i).Value = "COB" Then
                    ValorTot = Db1.Item(8, i).Value
                    TotalUtili = TotalUtili + ValorTot
                End If
                If nxM = False Then
                    Todoigual = True
                End If

                If Todoigual = True Then

                    Dim TotSal As Double
                    ' Example: FCT 500, NTE 200, NCD −50 and COB 80 on one date give net sales of
                    ' 650 and a last column of 730.
                    TotSal = total_dcts + totalventas - total_Creditos
                    '05 suma total utilidad
                    Lreports.Dbh.Rows.Add(Db1.Item(0, i).Value, My_Formati(total_dcts, DecTot, 1), _
                                          My_Formati(totalventas, DecTot, 1), _
                                          My_Formati(total_Creditos, DecTot, 1), _
                                          My_Formati(TotSal, DecTot, 1), _
                                          My_Formati(TotalUtili, DecTot, 1), _
                                          My_Formati(TotalUtili + TotSal, DecTot, 1))
                    ' All four accumulators are cleared so the next date starts from zero.
                    total_dcts = 0 : totalventas = 0 : total_Creditos = 0 : TotalUtili = 0
                End If
            Next

            ' Grand totals must run after the loop because they read the grid just filled.
            SumaReporteVentasIngresos(Nmoneda)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sums the six numeric columns of Lreports.Dbh into T(0) to T(5), skipping non-numeric cells,
    ''' and shows them in lblp1 to lblp6. Nothing is written when the grid has no rows.
    ''' </summary>
    Private Sub SumaReporteVentasIngresos(ByVal Nmoneda As String)
        If Lreports.Dbh.RowCount = 0 Then
            Exit Sub
        End If
        Dim x As Integer
        Dim T(7) As Double
        Lreports.BorrarAqui()
        For x = 0 To Lreports.Dbh.Rows.Count - 1
            If IsNumeric(Lreports.Dbh.Item(1, x).Value) = True Then
                T(0) += Lreports.Dbh.Item(1, x).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(2, x).Value) = True Then
                T(1) += Lreports.Dbh.Item(2, x).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(3, x).Value) = True Then
                T(2) += Lreports.Dbh.Item(3, x).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(4, x).Value) = True Then
                T(3) += Lreports.Dbh.Item(4, x).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(5, x).Value) = True Then
                T(4) += Lreports.Dbh.Item(5, x).Value  ' acumuado p2
            End If
            If IsNumeric(Lreports.Dbh.Item(6, x).Value) = True Then
                T(5) += Lreports.Dbh.Item(6, x).Value  ' acumuado p2
            End If
        Next

        ' Captions match the columns built in Otr_ReporteVentaseIngresos, in the same order.
        Lreports.lbl1.Text = "Total Venta Facturas " & Nmoneda
        Lreports.lbl2.Text = "Total Venta N.Entrega " & Nmoneda
        Lreports.lbl3.Text = "Total Devoluciones " & Nmoneda
        Lreports.lbl4.Text = "Total Saldo Ventas " & Nmoneda
        Lreports.lbl5.Text = "Total Otros Ingresos " & Nmoneda
        Lreports.lbl6.Text = "Tot Saldo Ventas+Ingresos " & Nmoneda
        Lreports.lblp1.Text = My_Formati(T(0), DecTot, 1)
        Lreports.lblp2.Text = My_Formati(T(1), DecTot, 1)
        Lreports.lblp3.Text = My_Formati(T(2), DecTot, 1)
        Lreports.lblp4.Text = My_Formati(T(3), DecTot, 1)
        Lreports.lblp5.Text = My_Formati(T(4), DecTot, 1)
        Lreports.lblp6.Text = My_Formati(T(5), DecTot, 1)
    End Sub
End Class
