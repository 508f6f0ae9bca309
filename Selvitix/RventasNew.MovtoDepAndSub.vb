' Builds a movement report of products and services sold, grouped by department or, when Nopciones
' is 2, by sub-department, in two phases shown through the ReportPreparing progress window. Phase
' one walks the rows of the Db1 grid, expands each row into product lines through
' EncontrarProdutsEn, applies the row's discount and exchange rate, and merges the lines into a
' dictionary keyed by code plus product type. Phase two sorts the merged entries by group and
' description, looks up current stock and cost, and writes detail, group header and group total
' rows into the Lreports grid. It then fills the grid's summary labels. ReportPreparing is
' prepared before each phase and closed with Terminar on every exit path.
Partial Public Class RventasNew
    Inherits System.Windows.Forms.Form

#Region "completado"


    ''' <summary>
    ''' Returns True when the report grid ends up with rows and False when no product lines were
    ''' collected. On an exception it closes the progress window and falls through, so the Function
    ''' returns the Boolean default, False.
    ''' </summary>
    Private Function Otr_ReportedeMovtoProdServDepAndSub(Nmoneda As String, Nopciones As Integer) As Boolean

        Try

            ' Accumulator for phase one. It holds one entry per code-and-type key, whose exits,
            ' sale amounts and exit costs are summed across all rows.
            Dim xl As New Dictionary(Of String, NProductoSeal)
            Dim oss As New Stock
            Dim xfilas As Integer
            Dim xcontas As Integer
            Dim GranTotalSalidas As Double
            Dim GranTotalVentas As Double
            Dim GranTotalExistencias As Double
            Dim GranTotalCostoActual As Double

            ' The progress range is the Db1 row count, and ProgresoBar is fed the row index below.
            ReportPreparing.PreparaEntornoBar(Db1.Rows.Count, "Fase 1 de 2 - Preparando los datos")
            ReportPreparing.Show()
            '//la fase de Db1 1
            Dim row As Integer
            For row = 0 To Db1.Rows.Count - 1
                ' Columns read from each row: 2 is the counter passed to EncontrarProdutsEn, 0 is
                ' the date text, 1 is passed as its third argument, 33 is the discount percentage,
                ' 30 and 31 are the exchange rates, and 5 is the invoice type.
                Dim contador As Integer = Val(Db1.Item(2, row).Value)
                Dim txtFecha1 As String = Db1.Item(0, row).Value
                Dim CambBsPeso As String = Db1.Item(1, row).Value
                Dim pordeScto As Double = Db1.Item(33, row).Value
                Dim vcambio As Double = CDbl(Db1.Item(30, row).Value)
                Dim vcambiox2 As Double = CDbl(Db1.Item(31, row).Value)
                Dim tipoFactura As String = Db1.Item(5, row).Value
                ' The flag handed to EncontrarProdutsEn is True only when column 5 reads ANULADO,
                ' compared without regard to case through ToUpper.
                Dim Noanulada As Boolean = False
                If tipoFactura.ToUpper = "ANULADO" Then Noanulada = True
                ' Rows whose column 29 is non-zero contribute no products but still advance the
                ' progress bar.
                If Val(Db1.Item(29, row).Value) = 0 Then
                    Dim vars As String = EncontrarProdutsEn("", contador, CambBsPeso, txtFecha1, Noanulada)
                    ' The returned text holds one product line per vbNewLine-separated entry. The
                    ' last split element is never read, so the text is expected to end with a
                    ' newline, and a result with no newline at all yields nothing.
                    Dim parts() As String = Split(vars, vbNewLine)
                    Dim part As String
                    If UBound(parts) > 0 Then
                        For k As Integer = 0 To UBound(parts) - 1
                            part = parts(k)
                            ' Pipe-separated fields read here: 1 quantity out, 2 code, 3 name, 4
                            ' department, 8 line sale amount, 11 unit cost, 12 product type, 13
                            ' measure and 14 sub-department.
                            Dim actualpart() As String = Split(part, "|")
                            If UBound(actualpart) > 5 Then
                                Dim NCodigo As String = actualpart(2)
                                Dim NProducNombre As String = actualpart(3)
                                Dim NDepartament As Integer = Val(actualpart(4))
                                Dim NsubDepartament As Integer = Val(actualpart(14))
                                ' In sub-department mode the stored NDepartament also carries the
                                ' sub-department number.
                                If Nopciones = 2 Then NDepartament = NsubDepartament

                                Dim NSalidas As Double = 0

                                ' A non-numeric quantity counts as zero, and the signed value is
                                ' kept for the exit totals.
                                If IsNumeric(actualpart(1)) Then NSalidas = CDbl(actualpart(1))
                                Dim c_producto As Double = CDbl(actualpart(8))
                                ' Cost is priced on the absolute quantity. A line with -3 units at
                                ' unit cost 5 gives a cost of 15, while its exits stay -3.
                                Dim Extactualpart8 As Double = NSalidas
                                If NSalidas < 0 Then Extactualpart8 = Math.Abs(NSalidas)
                                Dim c_Pcosto As Double = 0
                                Dim texto As String
                                Dim NTipoPRoductoEitem As String
                                Dim IsPaquete As Boolean
                                Dim PaqueteNumProductos As Integer
                                If IsNumeric(actualpart(11)) Then c_Pcosto = CDbl(actualpart(11)) * Extactualpart8
                                ' The discount is taken off the line amount. For example, 200 with
                                ' a 10 percent row discount gives a discount of 20, passed through
                                ' My_Formati with DecTot, leaving 180.
                                If pordeScto > 0 Then
                                    Dim Mdescuento As Double = c_producto * pordeScto / 100
                                    Mdescuento = My_Formati(Mdescuento, DecTot, 1)
                                    Dim decreproduc As Double = c_producto - Mdescuento
                                    c_producto = decreproduc

                                End If
                                texto = actualpart(13)
                                NTipoPRoductoEitem = actualpart(12)
                                ' When the report currency differs from Mone, amounts are divided
                                ' by the row's rate: column 31 for Monex2 and column 30 otherwise.
                                ' If that rate is 0, DevMonedaValorcambioInternaDBL supplies it.
                                ' For example, 180 at a rate of 6 becomes 30.
                                If Nmoneda <> Mone.ToString Then
                                    Dim monedavalorCambio As Double = vcambio
                                    If Nmoneda = Monex2.ToString Then monedavalorCambio = vcambiox2
                                    If monedavalorCambio = 0 Then monedavalorCambio = DevMonedaValorcambioInternaDBL(Nmoneda)
                                    Dim NewPrecio_oT As Double = c_producto
                                    ' Only a non-zero amount and a positive cost are converted, so
                                    ' zero values skip the division.
                                    If NewPrecio_oT <> 0 Then c_producto = My_Formati(NewPrecio_oT / monedavalorCambio, DecTot, 0)


                                    Dim NewCostoTot As Double = c_Pcosto
                                    If NewCostoTot > 0 Then c_Pcosto = My_Formati(NewCostoTot / monedavalorCambio, DecTot, 0)


                                End If

                                IsPaquete = False
                                PaqueteNumProductos = 0
                                ' Code and product type together form the key, so the same code
                                ' sold as different types stays on separate report rows.
                                Dim clave As String = NCodigo & NTipoPRoductoEitem
                                ' An existing entry only sums exits, sale amount and cost. Name,
                                ' department and measure keep the values of the first line seen
                                ' for that key.
                                If xl.ContainsKey(clave) Then
                                    With xl(clave)
                                        .NTotalSalidas += NSalidas
                                        .NPrecioVenta += c_producto
                                        .NPreciocosto += c_Pcosto
                                    End With
                                Else
                                    Dim xpoR As New NProductoSeal
                                    With xpoR
                                        .NCodigo = NCodigo
                                        .NDescripcion = NProducNombre
                                        .NDepartament = NDepartament
                                        .NsubDepartament = NsubDepartament
                                        .NTotalSalidas = NSalidas
                                        .NPrecioVenta = c_producto
                                        .NtipoProducto = NTipoPRoductoEitem
                                        .Nmedida = texto
                                        .NPreciocosto = c_Pcosto

                                    End With
                                    xl.Add(clave, xpoR)
                                End If
                            End If
                        Next
                    End If
                End If
                ReportPreparing.ProgresoBar(row)

            Next
            Dim ntotalCosto As Double = 0
            Dim xtotal1 As Double = 0
            Dim xtotal2 As Double = 0
            Dim ntotalTotalActualExis As Double = 0
            Dim TotalTotalCostoSalida As Double = 0
            Dim departamento_Subdepartame As String = ""
            ' An empty dictionary ends the report with False before the grid is touched.
            Dim xcountimput As Integer = xl.Count
            If xcountimput = 0 Then
                ReportPreparing.Terminar()
                Return False
            End If
            Me.Refresh()
            ReportPreparing.PreparaEntornoBar(xcountimput, "Fase 2 de 2 - Incluyendo los datos")
            Dim xpaso As String = "Departamento"
            If Nopciones = 2 Then
                xpaso = "Sub Departamento"
            Else
                xpaso = "Departamento"
            End If
            ' The grid is rebuilt from scratch with twelve columns. The detail rows added below
            ' fill them in this order, and the header and total rows rely on these indexes.
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Codigo")
            Lreports.Dbh.Columns.Add(1, "Producto")
            Lreports.Dbh.Columns.Add(2, xpaso)
            Lreports.Dbh.Columns.Add(3, "Salidas")


            Lreports.Dbh.Columns.Add(4, "P. Venta Uni. Promedio " & Nmoneda)
            Lreports.Dbh.Columns.Add(5, "Total Venta Promedio " & Nmoneda)
            Lreports.Dbh.Columns.Add(6, "Existencia actual")
            Lreports.Dbh.Columns.Add(7, "Total Costo Ext. actual " & Nmoneda)
            Lreports.Dbh.Columns.Add(8, "Tipo producto")
            Lreports.Dbh.Columns.Add(9, "Medida")

            Lreports.Dbh.Columns.Add(10, "Costo Uni. Salida " & Nmoneda)
            Lreports.Dbh.Columns.Add(11, "Total Costo Salida " & Nmoneda)
            Lreports.Dbh.Columns(1).Width = 300
            Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Entries are ordered by group number, then by description. This keeps each group
            ' contiguous, so a single pass can emit a header and a total row whenever the group
            ' name changes.
            Dim xlist = (From xproducto In xl.Values
                        Order By xproducto.NDepartament, xproducto.NDescripcion).ToList()
            If Nopciones = 2 Then
                xlist = (From xproducto In xl.Values
                         Order By xproducto.NsubDepartament, xproducto.NDescripcion).ToList()
            End If


            Dim xproduct As New NProductoSeal
            ' xproductdepaNum and xproductdepar cache the last group looked up, so
            ' DevolverDepartayMarcaSTR runs once per run of equal group numbers rather than once
            ' per product.
            Dim xproductdepaNum As Integer = 0
            Dim xproductdepar As String = ""
            For Each xproduct In xlist
                Dim xproductdepar01 As String = ""
                Dim xproductdepaNum01 As Integer = xproduct.NDepartament
                Dim xproductsubdepaNum02 As Integer = xproduct.NsubDepartament
                If Nopciones = 2 Then
                    xproductdepaNum01 = xproductsubdepaNum02
                End If
                ' A group number of zero or less gets no lookup and is labelled Sin Departamentos
                ' or Sin Sub-Departamentos.
                If xproductdepaNum01 > 0 Then
                    If xproductdepaNum01 = xproductdepaNum Then
                        xproductdepar01 = xproductdepar
                    Else
                        xproductdepaNum = xproductdepaNum01
                        xproductdepar01 = DevolverDepartayMarcaSTR(0, xproductdepaNum01)
                        xproductdepar = xproductdepar01
                    End If
                End If
                Dim xproduct_deparNom As String = xproductdepar01
                Dim xproduct_Ncodigo As String = xproduct.NCodigo
                If xproduct_deparNom = "" Then
                    xproduct_deparNom = "Sin Departamentos"
                    If Nopciones = 2 Then xproduct_deparNom = "Sin Sub-Departamentos"
                End If
                Dim xproduct_enExistence As Double
                Dim xproducto_vcost As Double
                ' Items of the two service types have no stock: their existence is 0 and their
                ' cost comes from DevPcostoServicio. Other items take total stock from
                ' Stock.Get_ExistenceTotal and cost from DevPcostoProducto.
                If xproduct.NtipoProducto = DevTipoProdVendidoSTR(4) Or xproduct.NtipoProducto = DevTipoProdSTR(5) Then
                    xproduct_enExistence = 0
                    xproducto_vcost = DevPcostoServicio(xproduct_Ncodigo)
                Else
                    xproduct_enExistence = oss.Get_ExistenceTotal(xproduct_Ncodigo)
                    xproducto_vcost = DevPcostoProducto(xproduct_Ncodigo)
                End If
                ' Current cost is converted with the rate from DevMonedaValorcambioInternaDBL, not
                ' with any row's rate.
                If Nmoneda <> Mone.ToString Then
                    Dim DEvmonedaTotales As Double = DevMonedaValorcambioInternaDBL(Nmoneda)
                    xproducto_vcost = My_Formati(xproducto_vcost / DEvmonedaTotales, DecTot, 0)
                End If
                ' Current stock value, for example 12 units at cost 4 gives 48. Service types
                ' always give 0 here.
                Dim PcostTOT As Double = xproducto_vcost * xproduct_enExistence
                '''''''''''''''totales
                If departamento_Subdepartame = "" And xcontas = 0 Then
                    ' Only the first product opens with a group header row, which is coloured
                    ' light blue.
                    departamento_Subdepartame = xproduct_deparNom
                    Lreports.Dbh.Rows.Add("", departamento_Subdepartame, "", "", "", "", "", "")
                    ColorearUnaLinea(Lreports.Dbh, Lreports.Dbh.RowCount - 1, Color.LightBlue)

                    Lreports.Dbh.Item(1, Lreports.Dbh.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)

                End If
                ' On a change of group name, the running totals of the previous group are written
                ' in a grey bold row. A blank separator row and the next group's header follow,
                ' and the group counters restart from zero. Column 2 repeats the sale total
                ' prefixed by the currency.
                If departamento_Subdepartame <> xproduct_deparNom Then
                    Lreports.Dbh.Rows.Add("", "Totales " & departamento_Subdepartame, Nmoneda & " " & My_Formati(xtotal1, DecTot, 1), FormatearTotalesenCantidades(My_Formati(xtotal2, 3, 0)), "", My_Formati(xtotal1, DecTot, 1), FormatearTotalesenCantidades(My_Formati(ntotalTotalActualExis, 3, 0)), "", "", "", "", My_Formati(TotalTotalCostoSalida, DecTot, 1))
                    ColorearUnaLinea(Lreports.Dbh, Lreports.Dbh.RowCount - 1, Color.LightGray)

                    Lreports.Dbh.Item(1, Lreports.Dbh.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                    Lreports.Dbh.Item(2, Lreports.Dbh.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                    Lreports.Dbh.Item(3, Lreports.Dbh.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                    Lreports.Dbh.Item(5, Lreports.Dbh.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                    Lreports.Dbh.Item(6, Lreports.Dbh.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                    Lreports.Dbh.Rows.Add("", "", "", "", "", "", "", "", "", "")

                    departamento_Subdepartame = xproduct_deparNom
                    Lreports.Dbh.Rows.Add("", departamento_Subdepartame, "", "", "", "", "", "")
                    ColorearUnaLinea(Lreports.Dbh, Lreports.Dbh.RowCount - 1, Color.LightBlue)


                    xtotal1 = 0
                    xtotal2 = 0
                    ntotalTotalActualExis = 0
                    TotalTotalCostoSalida = 0
                End If
                Dim NewTotalSalida As Double = xproduct.NTotalSalidas
                Dim NewCostoTotal As Double = CDbl(xproduct.NPreciocosto)

                Dim ExtNewTotalSalida As Double = 0
                Dim NewPrecioTotalsalidasUNi As Double = NewTotalSalida
                If NewTotalSalida < 0 Then NewPrecioTotalsalidasUNi = Math.Abs(NewTotalSalida)
                ' The unit cost of exits is the total exit cost over the absolute exits. For
                ' example, a cost of 15 over -3 units gives 5; with zero exits it stays 0.
                If NewPrecioTotalsalidasUNi > 0 Then ExtNewTotalSalida = NewCostoTotal / NewPrecioTotalsalidasUNi
                ' Group sums keep signed exits, while unit figures use the absolute value.
                xtotal1 += CDbl(xproduct.NPrecioVenta)
                xtotal2 += NewTotalSalida
                ntotalTotalActualExis += xproduct_enExistence
                TotalTotalCostoSalida += NewCostoTotal

                Dim NewProduPreciOUNIT As Double = 0
                ' The average unit price is the summed sale amount over the absolute exits. For
                ' example, 90 over 3 units gives 30.
                If NewPrecioTotalsalidasUNi > 0 Then NewProduPreciOUNIT = CDbl(xproduct.NPrecioVenta) / NewPrecioTotalsalidasUNi
                ' Quantities are formatted with the digits DevFormatoUnidadINT returns for the
                ' item's measure, while money uses DecTot.
                Lreports.Dbh.Rows.Add(xproduct.NCodigo, xproduct.NDescripcion, xproduct_deparNom, My_Formati(NewTotalSalida, DevFormatoUnidadINT(xproduct.Nmedida), 1), My_Formati(NewProduPreciOUNIT, DecTot, 1), My_Formati(xproduct.NPrecioVenta, DecTot, 1), My_Formati(xproduct_enExistence, DevFormatoUnidadINT(xproduct.Nmedida), 1), My_Formati(PcostTOT, DecTot, 1), xproduct.NtipoProducto, xproduct.Nmedida, My_Formati(ExtNewTotalSalida, DecTot, 1), My_Formati(NewCostoTotal, DecTot, 1))
                GranTotalSalidas += xproduct.NTotalSalidas
                GranTotalVentas += CDbl(xproduct.NPrecioVenta)
                GranTotalExistencias += xproduct_enExistence
                GranTotalCostoActual += PcostTOT
                ntotalCosto += NewCostoTotal
                ' Total Items counts only entries with a non-empty code.
                If xproduct_Ncodigo <> "" Then xfilas = xfilas + 1
                ' The last entry writes the final group's totals row, since no later change of
                ' group would trigger it.
                If xcontas = xcountimput - 1 Then
                    Lreports.Dbh.Rows.Add("", "Totales " & departamento_Subdepartame, Nmoneda & " " & My_Formati(xtotal1, DecTot, 1), FormatearTotalesenCantidades(My_Formati(xtotal2, 3, 0)), "", My_Formati(xtotal1, DecTot, 1), FormatearTotalesenCantidades(My_Formati(ntotalTotalActualExis, 3, 0)), "", "", "", "", My_Formati(TotalTotalCostoSalida, DecTot, 1))
                    ColorearUnaLinea(Lreports.Dbh, Lreports.Dbh.RowCount - 1, Color.LightGray)

                    Lreports.Dbh.Item(1, Lreports.Dbh.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                    Lreports.Dbh.Item(2, Lreports.Dbh.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                    Lreports.Dbh.Item(3, Lreports.Dbh.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                    Lreports.Dbh.Item(5, Lreports.Dbh.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                    Lreports.Dbh.Item(6, Lreports.Dbh.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                End If
                ' xcontas is both the progress position and the index that detects the last entry.
                ReportPreparing.ProgresoBar(xcontas)
                xcontas = xcontas + 1
            Next


            'tabla Totales

            Lreports.BorrarAqui()
            Lreports.lbl1.Text = "Total Items"
            Lreports.lbl2.Text = "Total Salidas"
            Lreports.lbl3.Text = "Total Ventas " & Nmoneda
            Lreports.lbl4.Text = "Total Exist. Actuales"
            Lreports.lbl5.Text = "Total Costo Actual " & Nmoneda
            Lreports.lbl6.Text = "Total Costos Salida " & Nmoneda
            ' The summary labels show grand totals across all groups. Current stock cost is summed
            ' here and in the detail rows, not in the group total rows.
            Lreports.lblp1.Text = xfilas
            Lreports.lblp2.Text = FormatearTotalesenCantidades(My_Formati(GranTotalSalidas, 3, 0))
            Lreports.lblp3.Text = My_Formati(GranTotalVentas, DecTot, 1)
            Lreports.lblp4.Text = FormatearTotalesenCantidades(My_Formati(GranTotalExistencias, 3, 0))
            Lreports.lblp5.Text = My_Formati(GranTotalCostoActual, DecTot, 1)
            Lreports.lblp6.Text = My_Formati(ntotalCosto, DecTot, 1)

            ReportPreparing.Terminar()
            ' The result reflects whether the grid holds rows after the build, header and total
            ' rows included.
            If Lreports.Dbh.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Closing the progress window here keeps it from staying open when any step above
            ' throws.
            ReportPreparing.Terminar()
        End Try

    End Function


#End Region
End Class
