' Builds a product-sales report into the shared Lreports.Dbh grid in one of two ways. The first
' method works in two modes: each non-final call loads one document's items into a temporary grid
' and adds the matching lines to the shared VirtualGrid, either as new rows or merged into an
' existing one. A final call turns whatever VirtualGrid has gathered into report rows, sorts them
' and refreshes the totals. The second method does the grouping in a single SQL query over
' docventas for a date range and fills the same eleven-column layout. Both rely on shared module
' state such as VirtualGrid, MyCommand, MyData and CoN.
Imports TfhkaNET
Imports iTextSharp.text.pdf
Imports System.Math
Imports Selvitix.SaticArrays
Imports System.Text.RegularExpressions
Imports Selvitix.ClassCombos
Imports System.Web.Script.Serialization
Imports System.Web
Partial Public Class ReportsAll
    ''' <summary>
    ''' Non-final mode returns how many item lines were added or merged, or 0 when the document's
    ''' items fail to load. Final mode returns VirtualGrid's row count.
    ''' </summary>
    Private Function EPrepareRangoFullEditadoComplemente(nfile As String, ante As String, ndate As String, Eserv As Short, comitem As Short, GlobalDescuento As Double, prepararfinal As Boolean, EltipoDocaBuscar As Short) As Integer
        Dim index As Integer
        Dim Lgrd As DataGridView
        Dim r As String
        Dim contador As Integer
        If Not prepararfinal Then
            Lgrd = New DataGridView
            index = 0
            ' Makes columns c0 to c34 so the loader has every index read below, up to column 23.
            Do While index <= 34
                Lgrd.Columns.Add(index, "c" & index)
                index = index + 1
            Loop
            ' Without the new-row placeholder, RowCount counts only the loaded item lines.
            Lgrd.AllowUserToAddRows = False
            ' Val turns a non-numeric nfile into 0 rather than failing.
            If Not CargarLosItemsHereNew(Val(nfile), ante, ndate, Lgrd, EltipoDocaBuscar) Then
                EPrepareRangoFullEditadoComplemente = 0
            Else
                r = ""
                Dim locval1 As Short
                Dim locval2 As Short
                For index = 0 To Lgrd.RowCount - 1
                    ' Eserv 0 accepts lines whose column 13 is 0 or 2, Eserv 1 accepts 1, and
                    ' Eserv 5 accepts 5 and sets comitem to 1. For any other Eserv both values
                    ' keep their previous setting, which starts at 0, so only type-0 lines match.
                    If Eserv = 0 Then
                        locval1 = 0
                        locval2 = 2
                    ElseIf Eserv = 1 Then
                        locval1 = 1
                        locval2 = 1
                    ElseIf Eserv = 5 Then
                        locval1 = 5
                        locval2 = 5
                        comitem = 1
                    End If
                    Dim nel3 As Boolean = False
                    If Val(Lgrd.Item(13, index).Value) = locval1 Or Val(Lgrd.Item(13, index).Value) = locval2 Then
                        nel3 = True
                    End If


                    If nel3 Then
                        ' A result of "x" makes a new VirtualGrid row. Any other result is read
                        ' with Val as the index of the row to merge into.
                        r = EncuentraResultadoNew(1, Lgrd.Item(1, index).Value, 1, Lgrd.Item(13, index).Value, 10)
                        Dim varpreciouniAux As Double = Lgrd.Item(4, index).Value
                        Dim varDDescuentosAux As Double = 0
                        ' The global discount is a percentage of the line's column 4 value. For
                        ' 200 with GlobalDescuento 10, 20 is taken off, giving 180. A zero or
                        ' negative percentage leaves the price untouched.
                        varDDescuentosAux = (varpreciouniAux * GlobalDescuento) / 100
                        If varDDescuentosAux > 0 Then
                            varpreciouniAux = My_Formati(varpreciouniAux - varDDescuentosAux, DecTot, 1)
                        End If
                        ' Column 23 multiplies the quantity only when it is numeric and above 1.
                        ' For example, 3 units with 12 in column 23 count as 36.
                        Dim cantidadesxs As Double = 1
                        If IsNumeric(Lgrd.Item(23, index).Value) Then
                            If CDbl(Lgrd.Item(23, index).Value) > 1 Then
                                cantidadesxs = Lgrd.Item(23, index).Value
                            End If
                        End If
                        If r = "x" Then
                            Try
                                ' Column 9 is column 11 times the absolute quantity, without the
                                ' column 23 multiplier. Any exception is swallowed and the line is
                                ' neither added nor counted.
                                VirtualGrid.Rows.Add(CDbl(Lgrd.Item(0, index).Value) * cantidadesxs, Lgrd.Item(1, index).Value, Lgrd.Item(2, index).Value, Lgrd.Item(3, index).Value, My_Formati(varpreciouniAux, DecTot, 1), Lgrd.Item(5, index).Value, Lgrd.Item(6, index).Value, Lgrd.Item(7, index).Value, Lgrd.Item(8, index).Value, CDbl(Lgrd.Item(11, index).Value) * Abs(CDbl(Lgrd.Item(0, index).Value)), Lgrd.Item(13, index).Value)
                                contador = contador + 1
                            Catch ex As Exception

                            End Try
                        Else
                            ' Val reads the row index returned as text.
                            Dim tempes As Integer = Val(r)
                            ' Merges into the existing row whose index came back in r. Column 4
                            ' adds the line's discounted subtotal, which is already price times
                            ' quantity: lines of 90 and 60 give 150.
                            VirtualGrid.Item(0, tempes).Value = VirtualGrid.Item(0, tempes).Value + (CDbl(Lgrd.Item(0, index).Value) * cantidadesxs)
                            VirtualGrid.Item(4, tempes).Value = VirtualGrid.Item(4, tempes).Value + varpreciouniAux
                            ' The cost is merged with the same formula used for a new row, so a
                            ' merged row holds the sum over all its lines.
                            VirtualGrid.Item(9, tempes).Value = VirtualGrid.Item(9, tempes).Value + CDbl(Lgrd.Item(11, index).Value) * Abs(CDbl(Lgrd.Item(0, index).Value))
                            contador += 1
                        End If
                    End If
                Next

                ' The count covers appended and merged lines alike, so it can exceed the number of
                ' VirtualGrid rows.
                EPrepareRangoFullEditadoComplemente = contador
            End If

        Else
            ' Final mode rebuilds the report grid from scratch and reads only VirtualGrid.
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Codigo")
            Lreports.Dbh.Columns.Add(1, "Producto")
            Lreports.Dbh.Columns.Add(2, "Departamento")
            Lreports.Dbh.Columns.Add(3, "Precio " & Mone.ToString)
            Lreports.Dbh.Columns.Add(4, IVApais.ToString)
            Lreports.Dbh.Columns.Add(5, "Salidas")
            Lreports.Dbh.Columns.Add(6, "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString)
            Lreports.Dbh.Columns.Add(7, "Total Costo " & Mone.ToString)
            Lreports.Dbh.Columns.Add(8, "Total " & IVApais.ToString & " " & Mone.ToString)
            Lreports.Dbh.Columns.Add(9, "Tipo Unidad")
            Lreports.Dbh.Columns.Add(10, "Tipo Producto")

            Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' Report columns come from VirtualGrid columns 1 and 2, then the department looked up
            ' from column 8, then columns 3, 5, 0, 4 and 9, the computed tax, column 6, and the
            ' product type from column 10.
            For index = 0 To VirtualGrid.RowCount - 1
            ' Column 5 holds the tax name, and its current rate is looked up here.
            Dim nel3 As Double = DevTaxNowValorDbl(VirtualGrid.Item(5, index).Value)
                ' Tax is the accumulated column 4 total times the rate rounded to two decimals.
                ' For example, 150 at 16 gives 24.
                Dim tot As String = My_Formati(CDbl(VirtualGrid.Item(4, index).Value) * CDbl(Format(nel3, "00.00")) / 100, DecTot, 1)
                Dim xdep As String = DevolverDepartayMarcaSTR(0, Val(VirtualGrid.Item(8, index).Value))
            Lreports.Dbh.Rows.Add(VirtualGrid.Item(1, index).Value, VirtualGrid.Item(2, index).Value, xdep, My_Formati(VirtualGrid.Item(3, index).Value, DecTot, 1), VirtualGrid.Item(5, index).Value, VirtualGrid.Item(0, index).Value, My_Formati(VirtualGrid.Item(4, index).Value, DecTot, 1), My_Formati(VirtualGrid.Item(9, index).Value, DecTot, 1), tot, VirtualGrid.Item(6, index).Value, DevTipoProdSTR(Val(VirtualGrid.Item(10, index).Value)))
            Next
            ' Sorting uses the Producto column.
            Lreports.Dbh.Sort(Lreports.Dbh.Columns(1), System.ComponentModel.ListSortDirection.Ascending)

            Suma_Inf_ProdVendidosEnRango()
            ' After the loop, index equals VirtualGrid.RowCount, or 0 when VirtualGrid is empty.
            EPrepareRangoFullEditadoComplemente = index
        End If
    End Function


    ''' <summary>
    ''' TipodeBusqueda 1 excludes dv_cce 1 and 5, 2 keeps only dv_cce 1, 3 keeps only 5, and any
    ''' other value applies no filter. TipoDocumentol 1 keeps dv_ndocstyle 0, 2 keeps 3, and others
    ''' apply no filter. Returns True only when the grid ends up with rows.
    ''' </summary>
    Friend Function DESARROLLOInf_RepProductosExhautivoBETA(fecha1 As String, fecha2 As String, TipodeBusqueda As Short, TipoDocumentol As Short) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If

        ' The currency label is captured once, for headers and for picking which converted totals
        ' to show.
        Dim Moneae As String = Mone.ToString
        ' The dates are sent as parameters. Only the fixed filter fragments are concatenated into
        ' the SQL.
        Dim fechaDesde As String = FechaFormatedYMD(fecha1)
        Dim fechaHasta As String = FechaFormatedYMD(fecha2)
        Dim criterio As String = "dv_dateseals BETWEEN @fecha1 and @fecha2"
        Dim ftype As String = ""
        If TipodeBusqueda = 1 Then
            ftype = " and dv_cce<>1 and dv_cce<>5"
        ElseIf TipodeBusqueda = 2 Then
            ftype = " and dv_cce=1"
        ElseIf TipodeBusqueda = 3 Then
            ftype = " and dv_cce=5"
        Else

        End If
        Dim TipDocOv As Short = 0
        Dim xEfact As String = ""
        If TipoDocumentol = 1 Then
            xEfact = " and dv_ndocstyle=0"
        ElseIf TipoDocumentol = 2 Then
            xEfact = " and dv_ndocstyle=3"
        Else

        End If
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@fecha1", fechaDesde)
        MyCommand.Parameters.AddWithValue("@fecha2", fechaHasta)

        ' The CTE takes both discounts as percentages of the undiscounted price and subtracts them
        ' side by side. Price 100 with dv_dctos 10 and dv_globaldesc 5 gives 85. The outer query
        ' sums per group. Because grouping covers code, name, unit, department, tax id, tax value,
        ' dv_cce and dv_ndocstyle, one product appears in several rows whenever any of these
        ' differ. Converted totals divide each group's sum by its largest dv_tasac1 or dv_tasac2.
        MyCommand.CommandText = "WITH CalculatedSales AS (" & _
        "SELECT" & vbCrLf & _
"        dv_qty," & vbCrLf & _
"        dv_code," & vbCrLf & _
"        dv_details," & vbCrLf & _
"        dv_priceunit," & vbCrLf & _
"        dv_dctos," & vbCrLf & _
"        dv_globaldesc," & vbCrLf & _
"        dv_taxid," & vbCrLf & _
"        dv_taxvalue," & vbCrLf & _
"        dv_medida," & vbCrLf & _
"        dv_iddeparta," & vbCrLf & _
"        dv_costo," & vbCrLf & _
"        dv_tasac1," & vbCrLf & _
"        dv_tasac2," & vbCrLf & _
"        dv_cce," & vbCrLf & _
"        dv_ndocstyle," & vbCrLf & _
"        -- Calculate individual item-level values first" & vbCrLf & _
"        (dv_priceunit * COALESCE(dv_dctos, 0) / 100) AS ItemTotalDescUnit," & vbCrLf & _
"        (dv_priceunit * COALESCE(dv_globaldesc, 0) / 100) AS ItemTotalDctoGlobal," & vbCrLf & _
"        (dv_priceunit - (dv_priceunit * COALESCE(dv_globaldesc, 0) / 100) - (dv_priceunit * COALESCE(dv_dctos, 0) / 100)) AS ItemFinalPriceUnit" & vbCrLf & _
"    FROM" & vbCrLf & _
"        docventas" & vbCrLf & _
"    WHERE " & criterio & ftype & xEfact & ")" & vbCrLf & _
"SELECT" & vbCrLf & _
"    SUM(cs.dv_qty) AS TotalQty," & vbCrLf & _
"    cs.dv_code," & vbCrLf & _
"    cs.dv_details," & vbCrLf & _
"    -- Now, sum the calculated values from the CTE" & vbCrLf & _
"    SUM(cs.ItemTotalDescUnit) AS TotalDescUnit," & vbCrLf & _
"    SUM(cs.ItemTotalDctoGlobal) AS TotalDctoGlobal," & vbCrLf & _
"    -- Sum of final price per unit * quantity for the total price for this grouped item" & vbCrLf & _
"    SUM(cs.ItemFinalPriceUnit * cs.dv_qty) AS TotalPriceUnit," & vbCrLf & _
"    -- These columns must be in the GROUP BY if not aggregated" & vbCrLf & _
"    cs.dv_taxid," & vbCrLf & _
"    cs.dv_taxvalue," & vbCrLf & _
"    cs.dv_medida," & vbCrLf & _
"    cs.dv_iddeparta," & vbCrLf & _
"    SUM(cs.dv_costo * cs.dv_qty) AS TotalCosto," & vbCrLf & _
"    -- Calculate Tasa conversions based on aggregated totals" & vbCrLf & _
"    (SUM(cs.dv_costo * cs.dv_qty) / MAX(cs.dv_tasac1)) AS TotalCostoTasa1, -- Use MAX/AVG/MIN depending on expected rate" & vbCrLf & _
"    (SUM(cs.dv_costo * cs.dv_qty) / MAX(cs.dv_tasac2)) AS TotalCostoTasa2, -- Use MAX/AVG/MIN depending on expected rate" & vbCrLf & _
"    cs.dv_cce," & vbCrLf & _
"    (SUM(cs.ItemFinalPriceUnit * cs.dv_qty) / MAX(cs.dv_tasac1)) AS TotalPriceTasa1," & vbCrLf & _
"    (SUM(cs.ItemFinalPriceUnit * cs.dv_qty) / MAX(cs.dv_tasac2)) AS TotalPriceTasa2," & vbCrLf & _
"    cs.dv_ndocstyle" & vbCrLf & _
"FROM" & vbCrLf & _
"    CalculatedSales cs" & vbCrLf & _
"GROUP BY" & vbCrLf & _
"    cs.dv_code," & vbCrLf & _
"    cs.dv_details," & vbCrLf & _
"    cs.dv_medida," & vbCrLf & _
"    cs.dv_iddeparta," & vbCrLf & _
"    cs.dv_taxid," & vbCrLf & _
"    cs.dv_taxvalue," & vbCrLf & _
"    cs.dv_cce," & vbCrLf & _
"    cs.dv_ndocstyle" & vbCrLf & _
"ORDER BY" & vbCrLf & _
"    cs.dv_details;"

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' Parameters are cleared because MyCommand is shared and the next query must not
            ' inherit them.
            MyCommand.Parameters.Clear()

            ' With no result rows, the grid and its totals are cleared.
            If MyData.Rows.Count > 0 Then
                Lreports.Dbh.Columns.Clear()
                Lreports.Dbh.Rows.Clear()
                Lreports.Dbh.Columns.Add(0, "Codigo")
                Lreports.Dbh.Columns.Add(1, "Producto")
                Lreports.Dbh.Columns.Add(2, "Departamento")
                Lreports.Dbh.Columns.Add(3, "Precio Uni. " & Moneae)
                Lreports.Dbh.Columns.Add(4, IVApais.ToString)
                Lreports.Dbh.Columns.Add(5, "Salidas")
                Lreports.Dbh.Columns.Add(6, "Total Salidas S/" & IVApais.ToString & " " & Moneae)
                Lreports.Dbh.Columns.Add(7, "Total Costo " & Moneae)
                Lreports.Dbh.Columns.Add(8, "Total " & IVApais.ToString & " " & Moneae)
                Lreports.Dbh.Columns.Add(9, "Tipo Unidad")
                Lreports.Dbh.Columns.Add(10, "Tipo Producto")

                Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                Lreports.Dbh.Columns(1).Width = 300
                ' Column 10 holds the dv_cce value and stays hidden.
                Lreports.Dbh.Columns(10).Visible = False

                Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                For Each dtr As DataRow In MyData.Rows
                    Dim producCode As String = dtr.Item("dv_code").ToString
                    Dim producName As String = dtr.Item("dv_details").ToString
                    Dim NombreImpuesto As String = DevTaxNameSTR(Val(dtr.Item("dv_taxid").ToString))

                    Dim Tcostuni As Double = 0
                    ' A DBNull total becomes an empty string, and converting that throws. The
                    ' Catch then closes the connection and returns False.
                    Dim canti As Double = dtr.Item("TotalQty").ToString
                    Dim PrecioTotalD As Double = dtr.Item("TotalPriceUnit").ToString

                    Dim precioTotalD1 As Double = 0
                    ' IsNumeric lets a NULL converted total fall back to 0 instead of throwing.
                    If IsNumeric(dtr.Item("TotalPriceTasa1").ToString) Then
                        precioTotalD1 = dtr.Item("TotalPriceTasa1").ToString
                    End If
                    Dim precioTotalD2 As Double = 0
                    If IsNumeric(dtr.Item("TotalPriceTasa2").ToString) Then
                        precioTotalD2 = dtr.Item("TotalPriceTasa2").ToString
                    End If

                    Dim MayPreUnPROD As Double = PrecioTotalD
                    Dim CostoTotalD As Double = dtr.Item("TotalCosto").ToString


                    Dim costouni As Double = 0
                    If IsNumeric(dtr.Item("TotalCostoTasa1").ToString) Then
                        costouni = dtr.Item("TotalCostoTasa1").ToString
                    End If
                    Dim costouni2 As Double = 0
                    If IsNumeric(dtr.Item("TotalCostoTasa2").ToString) Then
                        costouni2 = dtr.Item("TotalCostoTasa2").ToString
                    End If


                    Dim CostoTotal As Double = CostoTotalD
                    ' Converted totals replace the base ones only when Moneae no longer equals
                    ' Mone. Rate-2 totals are used when it equals Monex2, and rate-1 totals
                    ' otherwise.
                    If Moneae <> Mone.ToString Then
                        PrecioTotalD = precioTotalD1
                        CostoTotal = costouni

                        If Moneae = Monex2.ToString Then
                            PrecioTotalD = precioTotalD2
                            CostoTotal = costouni2
                        End If

                    End If
                    ' The unit price is the line's total price over the units sold.
                    Tcostuni = PrecioTotalD / canti

                    ' Tax uses the current rate for the tax name, not the stored dv_taxvalue. For
                    ' example, a total of 200 at 16 gives 32.
                    Dim IvaTotal As Double = (PrecioTotalD * DevTaxNowValorDbl(NombreImpuesto) / 100)
                    Dim Medi As Integer = Val(dtr.Item("dv_medida").ToString)
                    Dim IdDeparta As Integer = Val(dtr.Item("dv_iddeparta").ToString)
                    Dim Dctos As Integer = Val(dtr.Item("dv_cce").ToString)
                    Dim deptaSTR As String = DevolverDepartayMarcaSTR(0, IdDeparta)

                    ' The row follows the header order, and Tcostuni and the totals are added
                    ' unformatted.
                    Lreports.Dbh.Rows.Add(producCode, producName, deptaSTR, Tcostuni, NombreImpuesto, canti, PrecioTotalD, CostoTotal, IvaTotal, DevUniMedidaStr(Medi), Dctos)
                Next
                Suma_Inf_ProdVendidosEnRango()
            Else
                Lreports.Dbh.Rows.Clear() : Lreports.BorrarAqui()
            End If

            ' The connection is closed on both the filled and the empty path before the grid is
            ' checked.
            CN_Close(CoN)
            If Lreports.Dbh.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' On failure the shared command and connection are reset the same way as on success.
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            Return False
        End Try
    End Function

End Class
