' Builds a product movement report in a chosen currency, grouped by brand or by classification,
' and loads it into the Lreports grid. Otr_ReportedeMovtoProdMarcasClasffi runs two phases behind
' the ReportPreparing progress bar. First it walks the document rows in Db1, expands each row into
' product lines through EncontrarProdutsEn, and sums quantity, sale value and exit cost per
' product in a dictionary. Then it sorts those sums by group and description, adds current stock
' and cost, and writes header, detail and subtotal rows plus grand totals. MarcaoClassif equal to
' 1 selects classification; any other value groups by brand.
Partial Public Class RventasNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False early when no product lines were gathered and True when the grid received
    ''' rows. When the Catch handles an exception it also yields False, the Boolean default, because
    ''' that path has no Return.
    ''' </summary>
    Private Function Otr_ReportedeMovtoProdMarcasClasffi(ByVal Nmoneda As String, ByVal MarcaoClassif As Byte) As Boolean
        Try

            Dim TotEnt, TotSal, Totinv, TotCosto, Tot_ExisActual As Double
            Dim ik, Ikcants As Integer
            ' Keyed by product code joined with product type, so one code under two types becomes
            ' two entries; each value carries summed exits, summed sale value and summed exit
            ' cost.
            Dim ProductosCGrid_Hash As New Dictionary(Of String, NProductoSeal)
            Dim Totcants = 0
            Dim xDbl1 As Double
            Dim xDbl2 As Double
            Dim xDbl3 As Double
            Dim xDbl4 As Double
            Dim xDbl5 As Double
            Dim MarcaActual As String = ""
            Dim StockC As New Stock
            ' Phase 1 progress counts document rows; phase 2 resets the bar to the number of
            ' distinct products.
            ReportPreparing.PreparaEntornoBar(Db1.Rows.Count, "Fase 1 de 2 - Preparando los datos")
            ReportPreparing.Show()
            For i = 0 To Db1.Rows.Count - 1
                Dim xIdMov As Integer = Val(Db1.Item(2, i).Value)
                Dim xObserv As String = Db1.Item(0, i).Value
                Dim xNrodoc As String = Db1.Item(1, i).Value
                Dim xNPreFor As Double = Db1.Item(33, i).Value
                Dim xValCambioOtraMoneda As Double = Db1.Item(30, i).Value
                Dim xValCambioOtraMoneda2 As Double = Db1.Item(31, i).Value
                Dim xGenerado As String = Db1.Item(5, i).Value
                Dim Anulado = False
                ' The exact text ANULADO, in any letter case, marks the document as voided, and
                ' that flag is passed to EncontrarProdutsEn.
                If xGenerado.ToUpper = "ANULADO" Then Anulado = True


                ' Rows whose column 29 is nonzero contribute no product lines.
                If Val(Db1.Item(29, i).Value) = 0 Then
                    Dim RsDocInv As String = EncontrarProdutsEn("", xIdMov, xNrodoc, xObserv, Anulado)
                    ' The text holds one product line per newline. The loop stops at UBound - 1,
                    ' so only lines followed by a newline are read, and a result with no newline
                    ' is ignored.
                    Dim VsDocsPorNumero() As String = Split(RsDocInv, vbNewLine)
                    If UBound(VsDocsPorNumero) > 0 Then
                        For kk = 0 To UBound(VsDocsPorNumero) - 1
                            Dim VsDocParaProducto() As String = Split(VsDocsPorNumero(kk), "|")
                            ' A line passes with more than six pipe-separated fields, but indices
                            ' up to 14 are read below. A shorter line, or a nonnumeric value in
                            ' field 8, raises an exception that the Catch turns into False for the
                            ' whole report.
                            If UBound(VsDocParaProducto) > 5 Then
                                Dim xCodP = VsDocParaProducto(2)
                                Dim xDesc = VsDocParaProducto(3)
                                Dim xidInv = Val(VsDocParaProducto(4))
                                Dim xidalmacen = Val(VsDocParaProducto(14))
                                Dim xCant As Double = 0
                                ' A nonnumeric quantity counts as zero instead of failing.
                                If IsNumeric(VsDocParaProducto(1)) Then xCant = VsDocParaProducto(1)
                                Dim xPrecVenta As Double = VsDocParaProducto(8)
                                Dim xCant_Abs = xCant
                                If xCant < 0 Then xCant_Abs = Math.Abs(xCant)

                                Dim xPcosto As Double = 0
                                ' Field 11 is a unit cost, turned into a line cost with the
                                ' absolute quantity so that negative quantities still add positive
                                ' cost; unit cost 12 and quantity -3 give 36.
                                If IsNumeric(VsDocParaProducto(11)) Then xPcosto = VsDocParaProducto(11) * xCant_Abs
                                ' The percentage in column 33 reduces the sale value: a value of
                                ' 200 at 10 percent gives nPd 20, leaving 180.
                                If xNPreFor > 0 Then
                                    Dim nPd = xPrecVenta * xNPreFor / 100
                                    nPd = My_Formati(nPd, DecTot, 1)
                                    Dim nn = xPrecVenta - nPd
                                    xPrecVenta = nn
                                End If
                                Dim xMedida As String = VsDocParaProducto(13)
                                ' Values are converted only when the requested currency differs
                                ' from Mone. The rate comes from the row, column 31 for Monex2 and
                                ' column 30 otherwise, and the internal rate is used when the row
                                ' holds zero; 180 at rate 4 becomes 45.
                                If Nmoneda <> Mone.ToString Then

                                    Dim DbVMon As Double = xValCambioOtraMoneda
                                    If Nmoneda = Monex2.ToString Then DbVMon = xValCambioOtraMoneda2
                                    If DbVMon = 0 Then DbVMon = DevMonedaValorcambioInternaDBL(Nmoneda)
                                    If xPrecVenta <> 0 Then xPrecVenta = My_Formati(xPrecVenta / DbVMon, DecTot, 0)
                                    If xPcosto <> 0 Then xPcosto = My_Formati(xPcosto / DbVMon, DecTot, 0)
                                End If

                                Dim xtipoproducto As String = VsDocParaProducto(12)
                                Dim encontro As Boolean = False
                                Dim Pos As Integer = 0
                                Dim XK_NumInv = xCodP & xtipoproducto
                                ' For a repeated key only the sums grow; description, measure and
                                ' group keep the values from the first line seen.
                                If ProductosCGrid_Hash.ContainsKey(XK_NumInv) = True Then
                                    Dim Producto = ProductosCGrid_Hash.Item(XK_NumInv)
                                    Producto.NTotalSalidas += xCant
                                    Producto.NPrecioVenta += xPrecVenta
                                    Producto.NPreciocosto += xPcosto
                                Else
                                    Dim xCodBarra As String = ""
                                    ' RellenarDatosProducto is called once per new key. Field 3 of
                                    ' its result supplies the brand and field 10 the
                                    ' classification; an empty result leaves the group empty, and
                                    ' it is shown later as No Definida.
                                    Dim Rs As String = RellenarDatosProducto(xCodP)
                                    If Rs <> "" Then
                                        Dim VcDatosPro As String() = Split(Rs, "|")
                                        xCodBarra = VcDatosPro(3)
                                        If MarcaoClassif = 1 Then xCodBarra = VcDatosPro(10)

                                    End If
                                    Dim NuevoProducto = New NProductoSeal With {.NCodigo = xCodP, .NDescripcion = xDesc, .NmarcaoClasif = xCodBarra, .NTotalSalidas = xCant, .NPrecioVenta = xPrecVenta, .NtipoProducto = xtipoproducto, .Nmedida = xMedida, .NPreciocosto = xPcosto}
                                    ProductosCGrid_Hash.Add(XK_NumInv, NuevoProducto)
                                End If

                            End If
                        Next
                    End If
                End If

                ReportPreparing.ProgresoBar(i)
            Next

            xDbl1 = 0
            xDbl2 = 0
            xDbl3 = 0
            xDbl4 = 0
            xDbl5 = 0
            MarcaActual = ""
            ' With no products gathered, the grid is left untouched and False is returned.
            Ikcants = ProductosCGrid_Hash.Count
            If Ikcants = 0 Then
                ReportPreparing.Terminar()
                Return False
            End If
            Me.Refresh()
            ReportPreparing.PreparaEntornoBar(Ikcants, "Fase 2 de 2 - Incluyendo los datos")
            Dim Titulo_Fila = "Marcas"
            If MarcaoClassif = 1 Then Titulo_Fila = "Clasificación"
            ' The grid is rebuilt on every call with twelve columns, and the Rows.Add calls below
            ' depend on these positions.
            With Lreports
                .Dbh.Columns.Clear()
                .Dbh.Rows.Clear()
                .Dbh.Columns.Add(0, "Codigo")
                .Dbh.Columns.Add(1, "Producto")
                .Dbh.Columns.Add(2, Titulo_Fila)

                .Dbh.Columns.Add(3, "Salidas")


                .Dbh.Columns.Add(4, "P. Venta Uni. Promedio " & Nmoneda)
                .Dbh.Columns.Add(5, "Total Venta Promedio " & Nmoneda)

                .Dbh.Columns.Add(6, "Existencia actual")
                .Dbh.Columns.Add(7, "Total Costo Ext. actual " & Nmoneda)
                .Dbh.Columns.Add(8, "Tipo producto")
                .Dbh.Columns.Add(9, "Medida")

                .Dbh.Columns.Add(10, "Costo Uni. Salida " & Nmoneda)
                .Dbh.Columns.Add(11, "Total Costo Salida " & Nmoneda)


                .Dbh.Columns(1).Width = 300
                'Formatos a algunas columnas
                .Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Dbh.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Sorting by group first keeps rows of the same group consecutive, which the
                ' group-change test below relies on to emit one header and one subtotal per group.
                Dim xLt As Object = (From xproducto In ProductosCGrid_Hash.Values
                                     Order By xproducto.NmarcaoClasif, xproducto.NDescripcion).ToList

                Dim zproducto As New NProductoSeal
                For Each zproducto In xLt
                    Dim VMarca As String = zproducto.NmarcaoClasif
                    ' Empty groups sort first and share the label No Definida, so they form a
                    ' single group.
                    If VMarca = "" Then
                        VMarca = "No Definida"
                    End If


                    Dim vNmarc As String = VMarca
                    Dim RelativeCode As String = zproducto.NCodigo
                    If vNmarc = "" Then
                        vNmarc = "No Definida"
                    End If
                    xDbl1 = 0
                    Dim xDbl6 As Double
                    ' Products matching either service type string have no stock, so existence
                    ' stays zero and cost comes from DevPcostoServicio. Other products take total
                    ' existence from Stock and cost from DevPcostoProducto.
                    If zproducto.NtipoProducto = DevTipoProdVendidoSTR(4) Or zproducto.NtipoProducto = DevTipoProdSTR(5) Then
                        xDbl1 = 0
                        xDbl6 = ModMain.DevPcostoServicio(RelativeCode)
                    Else
                        xDbl1 = StockC.Get_ExistenceTotal(RelativeCode)
                        xDbl6 = ModMain.DevPcostoProducto(RelativeCode)
                    End If

                    ' Current cost is converted with the internal rate only, not the per-document
                    ' rates used in phase 1.
                    If Nmoneda <> Mone.ToString Then
                        Dim DbVMon As Double = DevMonedaValorcambioInternaDBL(Nmoneda)
                        xDbl6 = My_Formati(xDbl6 / DbVMon, DecTot, 0)
                    End If


                    ' Value of current stock is unit cost times existence, so 30 times 5 gives
                    ' 150; it is zero for services.
                    Dim xDbl7 = xDbl6 * xDbl1
                    ' On the first product ik is still zero, so the first group header is written
                    ' here; later headers come from the group-change branch.
                    If (MarcaActual = "" And ik = 0) Then
                        MarcaActual = vNmarc
                        .Dbh.Rows.Add("", MarcaActual, "", "", "", "", "", "")
                        ModMain.ColorearUnaLinea(.Dbh, .Dbh.RowCount - 1, Color.LightBlue)
                        .Dbh.Item(1, .Dbh.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                    End If
                    ' On a group change the running sums still belong to the previous group, so
                    ' its subtotal is written before they reset. That row puts the sale total in
                    ' columns 2 and 5, exits in 3, existence in 6 and exit cost in 11, and is
                    ' followed by a blank row and the new header.
                    If MarcaActual <> vNmarc Then
                        .Dbh.Rows.Add("", "Totales " & MarcaActual, Nmoneda & " " & My_Formati(xDbl2, DecTot, 1), FormatearTotalesenCantidades(My_Formati(xDbl3, 3, 0)), "", My_Formati(xDbl2, DecTot, 1), FormatearTotalesenCantidades(My_Formati(xDbl5, 3, 0)), "", "", "", "", My_Formati(xDbl4, DecTot, 1))
                        ModMain.ColorearUnaLinea(.Dbh, .Dbh.RowCount - 1, Color.LightGray)
                        .Dbh.Item(1, .Dbh.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                        .Dbh.Item(2, .Dbh.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                        .Dbh.Item(3, .Dbh.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                        .Dbh.Item(5, .Dbh.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                        .Dbh.Item(6, .Dbh.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                        .Dbh.Rows.Add("", "", "", "", "", "", "", "", "", "")
                        MarcaActual = vNmarc
                        .Dbh.Rows.Add("", MarcaActual, "", "", "", "", "", "")
                        ModMain.ColorearUnaLinea(.Dbh, .Dbh.RowCount - 1, Color.LightBlue)
                        xDbl2 = 0
                        xDbl3 = 0
                        xDbl5 = 0
                        xDbl4 = 0
                    End If
                    ' Existencia holds the summed exit quantity from phase 1, not stock.
                    Dim Existencia = zproducto.NTotalSalidas

                    Dim Total_PCostos = Convert.ToDouble(zproducto.NPreciocosto)
                    Dim Costo_Uni_Pedido As Double = 0

                    Dim Cants_abs = Existencia
                    If Existencia < 0 Then Cants_abs = Math.Abs(Existencia)

                    ' Unit cost and unit price divide by the absolute quantity and stay zero when
                    ' it is zero; an exit cost of 90 over quantity -3 gives 30.
                    If Cants_abs > 0 Then Costo_Uni_Pedido = Total_PCostos / Cants_abs

                    xDbl2 += Convert.ToDouble(zproducto.NPrecioVenta)
                    xDbl3 += Existencia
                    xDbl5 += xDbl1
                    xDbl4 += Total_PCostos
                    Dim Precio_Uni_pro_mov As Double = 0
                    If Cants_abs > 0 Then Precio_Uni_pro_mov = Convert.ToDouble(zproducto.NPrecioVenta) / Cants_abs
                    ' Quantities use the precision DevFormatoUnidadINT returns for the product's
                    ' measure, while money uses DecTot.
                    .Dbh.Rows.Add(RelativeCode, zproducto.NDescripcion, vNmarc, My_Formati(Existencia, DevFormatoUnidadINT(zproducto.Nmedida), 1), My_Formati(Precio_Uni_pro_mov, DecTot, 1), My_Formati(Convert.ToDouble(zproducto.NPrecioVenta), DecTot, 1), My_Formati(xDbl1, DevFormatoUnidadINT(zproducto.Nmedida), 1), My_Formati(xDbl7, DecTot, 1), zproducto.NtipoProducto, zproducto.Nmedida, My_Formati(Costo_Uni_Pedido, DecTot, 1), My_Formati(Total_PCostos, DecTot, 1))

                    TotEnt += zproducto.NTotalSalidas
                    TotSal += Convert.ToDouble(zproducto.NPrecioVenta)
                    Tot_ExisActual += xDbl1
                    Totinv += xDbl7
                    TotCosto += Total_PCostos
                    ' The item count skips products with an empty code.
                    If RelativeCode <> "" Then Totcants += 1

                    ' The last product writes the final group's subtotal, since no later group
                    ' change will do it.
                    If ik = Ikcants - 1 Then
                        .Dbh.Rows.Add("", "Totales " & MarcaActual, Nmoneda & " " & My_Formati(xDbl2, DecTot, 1), FormatearTotalesenCantidades(My_Formati(xDbl3, 3, 0)), "", My_Formati(xDbl2, DecTot, 1), FormatearTotalesenCantidades(My_Formati(xDbl5, 3, 0)), "", "", "", "", My_Formati(xDbl4, DecTot, 1))
                        ModMain.ColorearUnaLinea(.Dbh, .Dbh.RowCount - 1, Color.LightGray)
                        .Dbh.Item(1, .Dbh.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                        .Dbh.Item(2, .Dbh.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                        .Dbh.Item(3, .Dbh.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                        .Dbh.Item(5, .Dbh.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                        .Dbh.Item(6, .Dbh.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                    End If
                    ReportPreparing.ProgresoBar(ik)
                    ik += 1
                Next
                .BorrarAqui()
                .lbl1.Text = "Total Items"
                .lbl2.Text = "Total Salidas"
                .lbl3.Text = "Total Ventas " & Nmoneda
                .lbl4.Text = "Total Exist. Actuales"
                .lbl5.Text = "Total Costo Actual " & Nmoneda
                .lbl6.Text = "Total Costos Salida " & Nmoneda
                ' Grand totals cover every product across all groups, using the sums gathered in
                ' the loop.
                .lblp1.Text = Totcants
                .lblp2.Text = FormatearTotalesenCantidades(My_Formati(TotEnt, 3, 0))
                .lblp3.Text = My_Formati(TotSal, DecTot, 1)
                .lblp4.Text = FormatearTotalesenCantidades(My_Formati(Tot_ExisActual, 3, 0))
                .lblp5.Text = My_Formati(Totinv, DecTot, 1)
                .lblp6.Text = My_Formati(TotCosto, DecTot, 1)
            End With

            ReportPreparing.Terminar()
            ' ReportPreparing is closed on both the normal path and the exception path.
            If Lreports.Dbh.Rows.Count > 0 Then Return True
            Return False
        Catch ex As Exception
            ReportPreparing.Terminar()
        End Try
    End Function

End Class
