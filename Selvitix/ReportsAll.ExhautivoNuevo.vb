' Builds a per-product sales report from docventas rows, finds a row in VirtualGrid by matching
' column values, and loads one order's line items into a caller's grid. The report reads rows in a
' date range and folds them into an in-memory DataTable keyed by product code and dv_cce. It then
' sorts that table by department and copies it into Lreports.Dbh, showing two progress phases
' through ReportPreparing. Both database methods share the MyData, MyCommand, MyAdapter and CoN
' fields, so each opens CoN with ConectaLe before querying and closes it with CN_Close before
' returning a result.
Partial Public Class ReportsAll

    ''' <summary>
    ''' Returns True only when the grid ends up with at least one row. A failed connection, an empty
    ''' query result or any exception inside the Try gives False. fecha1 and fecha2 bound the date
    ''' range, TipodeBusqueda filters on dv_cce and TipoDocumentol filters on dv_ndocstyle.
    ''' </summary>
    Friend Function Inf_RepExhautivoNuevo(ByVal fecha1 As String, ByVal fecha2 As String, ByVal TipodeBusqueda As Short,
                           ByVal TipoDocumentol As Short) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Inf_RepExhautivoNuevo = False : Exit Function

        Dim MonedaQ As String = Mone.ToString
        ' BETWEEN includes both end dates, and both dates pass through FechaFormatedYMD first.
        Dim Cadenafecha As String = "dv_dateseals BETWEEN '" & FechaFormatedYMD(fecha1) & "' and '" & FechaFormatedYMD(fecha2) & "'"
        Dim ExtraQry As String = ""
        ' Mode 1 drops rows whose dv_cce is 1 or 5, mode 2 keeps only dv_cce 1 and mode 3 keeps
        ' only dv_cce 5. Any other value adds no filter.
        If TipodeBusqueda = 1 Then
            ExtraQry = " and dv_cce<>" & 1 & " and dv_cce<>" & 5
        ElseIf TipodeBusqueda = 2 Then
            ExtraQry = " and dv_cce=1"
        ElseIf TipodeBusqueda = 3 Then
            ExtraQry = " and dv_cce=" & 5
        Else
        End If

        Dim solohaciendovta As Short = 0
        Dim ExtraQryD As String = ""
        ' TipoDocumentol 1 keeps only dv_ndocstyle 0 and 2 keeps only dv_ndocstyle 3. Other values
        ' leave the document style unfiltered.
        If TipoDocumentol = 1 Then
            ExtraQryD = " and dv_ndocstyle=" & 0
        ElseIf TipoDocumentol = 2 Then
            ExtraQryD = " and dv_ndocstyle=" & 3
        Else
        End If

        ' MyData is replaced so rows from an earlier query on the shared field are not mixed in.
        ' The command text is built by concatenating the date, cce and style clauses.
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select dv_qty,dv_code,dv_details,dv_priceunit,dv_taxid,dv_taxvalue,dv_medida,
dv_iddeparta,dv_costo,dv_dctos,dv_cce,dv_globaldesc,dv_tasac1,dv_tasac2,dv_ndocstyle from docventas where " _
                                & Cadenafecha & ExtraQry & ExtraQryD

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)

            Dim acodeact As String = ""
            Dim userefesh As Integer = 0
            ' Columns are added with names only, so every cell holds text. The accumulation below
            ' reads cells 5 to 8 by position and converts them back to Double, and the copy to the
            ' grid reads positions 0 to 10, so the column order here must not change.
            Dim virtualdts As New DataSet("TestOne")
            Dim Virtualtable As DataTable = virtualdts.Tables.Add("Temp")
            With Virtualtable
                .Columns.Add("ncode")
                .Columns.Add("ndetails")
                .Columns.Add("ndepartamento")
                .Columns.Add("nprecioventaprome")
                .Columns.Add("ntax")
                .Columns.Add("ncanti")
                .Columns.Add("ntotalalsalir")
                .Columns.Add("ncostototal")
                .Columns.Add("ntotaliva")
                .Columns.Add("nmedida")
                .Columns.Add("ntipoproducto")
            End With
            Dim psearchfila() As DataRow

            Dim quehuboinf As Boolean = False
            If MyData.Rows.Count > 0 Then
                Dim cantiid As Double
                Dim iddepa As Integer
                Dim PriceUnit As Double
                Dim cantiId_String As String
                Dim priceLastSale As Double
                Dim cantitotalsale As Double
                Dim TaxId_Int As Integer
                Dim TaxNameString As String
                Dim TaxValueDbl As Double
                Dim valoriva As Double
                Dim idUnimedidad_Int As Integer
                Dim globaldscto As Double
                Dim dsctoUno As Double
                Dim precioconDscto As Double
                Dim totalcostoProd As Double
                Dim Medidaunix As String
                Dim ntipoprod As Integer
                Dim tasaQuebranto1 As Double
                Dim tasaQuebranto2 As Double
                Dim VSoloHacead As Integer
                ' The phase 1 progress bar is sized to the fetched row count and advances once per
                ' row, using the row index.
                ReportPreparing.PreparaEntornoBar(MyData.Rows.Count, "Fase 1 de 2 - Recopilando los datos")
                ReportPreparing.Show()

                For Roi As Integer = 0 To MyData.Rows.Count - 1
                    Dim acode As String = MyData.Rows(Roi)("dv_code").ToString
                    Dim anomprod As String = MyData.Rows(Roi)("dv_details").ToString
                    iddepa = Val(MyData.Rows(Roi)("dv_iddeparta").ToString)
                    PriceUnit = Reemplazardecimales(MyData.Rows(Roi)("dv_priceunit").ToString)
                    TaxId_Int = Val(MyData.Rows(Roi)("dv_taxid").ToString)
                    cantiid = Reemplazardecimales(MyData.Rows(Roi)("dv_qty").ToString)
                    TaxNameString = DevTaxNameSTR(TaxId_Int)
                    TaxValueDbl = DevTaxNowValorDbl(TaxNameString)
                    ' A numeric dv_taxvalue stored on the row replaces the rate looked up from the
                    ' tax name, so the looked-up rate is only the fallback.
                    If IsNumeric(MyData.Rows(Roi)("dv_taxvalue").ToString) = True Then TaxValueDbl = MyData.Rows(Roi)("dv_taxvalue").ToString
                    idUnimedidad_Int = Val(MyData.Rows(Roi)("dv_medida").ToString)
                    globaldscto = MyData.Rows(Roi)("dv_globaldesc").ToString
                    dsctoUno = MyData.Rows(Roi)("dv_dctos").ToString
                    ' The line discount is applied first, then the quantity. With PriceUnit 100,
                    ' dv_dctos 10 and dv_qty 2, the discounted price is 100 - 10 = 90 and the line
                    ' total is 180 before My_Formati with DecTot.
                    precioconDscto = PriceUnit * dsctoUno / 100
                    precioconDscto = PriceUnit - precioconDscto
                    cantitotalsale = My_Formati(precioconDscto * cantiid, DecTot, 0)
                    ' A positive dv_globaldesc is taken off the already discounted line total, so
                    ' 180 with a 5 percent global discount becomes 171. Tax is then computed on
                    ' that net amount, so a 16 percent rate gives 27.36.
                    If globaldscto > 0 Then
                        Dim mondesc = cantitotalsale * globaldscto / 100
                        cantitotalsale = cantitotalsale - mondesc
                        cantitotalsale = My_Formati(cantitotalsale, DecTot, 0)
                    End If

                    valoriva = My_Formati(cantitotalsale * TaxValueDbl / 100, DecTot, 0)
                    ' Cost is dv_costo times quantity, and neither discount reduces it.
                    totalcostoProd = CDbl(MyData.Rows(Roi)("dv_costo").ToString) * cantiid
                    Medidaunix = DevUniMedidaStr(idUnimedidad_Int)
                    ntipoprod = Val(MyData.Rows(Roi)("dv_cce").ToString)

                    tasaQuebranto1 = MyData.Rows(Roi)("dv_tasac1").ToString
                    tasaQuebranto2 = MyData.Rows(Roi)("dv_tasac2").ToString
                    VSoloHacead = Val(MyData.Rows(Roi)("dv_ndocstyle").ToString)

                    ' When MonedaQ differs from the current text of Mone, the sale total and cost
                    ' are converted with PriceInDifMoneyDownS. The rate is dv_tasac1, or dv_tasac2
                    ' when MonedaQ equals Monex2, and each result goes through My_Formati.
                    If MonedaQ <> Mone.ToString Then
                        Dim nuevatasa As Double = tasaQuebranto1
                        If MonedaQ = Monex2.ToString Then nuevatasa = tasaQuebranto2
                        Dim adder As Double
                        adder = PriceInDifMoneyDownS(cantitotalsale, nuevatasa)
                        cantitotalsale = My_Formati(adder, DecTot, 0)

                        adder = PriceInDifMoneyDownS(totalcostoProd, nuevatasa)
                        totalcostoProd = My_Formati(adder, DecTot, 0)
                    End If


                    Dim esta As Boolean = False
                    Dim indexOn As Integer = 0

                    ' Rows are grouped on product code plus dv_cce, so the same code sold under
                    ' two dv_cce values stays as two report lines. Single quotes in the code are
                    ' doubled so the Select filter expression stays valid.
                    psearchfila = Virtualtable.Select("ncode='" & acode.Replace("'", "''") & "' and ntipoproducto='" & ntipoprod & "'")
                    If psearchfila.Length > 0 Then
                        esta = True
                        indexOn = userefesh
                    End If

                    ' For an existing group, quantity, sale total, cost and tax are added to the
                    ' stored text values after converting them to Double. The unit price, tax name
                    ' and department keep whatever the first matching row set.
                    If esta = True Then
                        Dim lastcanti As Double = psearchfila(0)(5)
                        Dim lastprice As Double = psearchfila(0)(6)
                        Dim costodev As Double = psearchfila(0)(7)
                        Dim lastiva As Double = psearchfila(0)(8)

                        psearchfila(0)(5) = lastcanti + cantiid
                        psearchfila(0)(6) = lastprice + cantitotalsale
                        psearchfila(0)(7) = costodev + totalcostoProd
                        psearchfila(0)(8) = lastiva + valoriva
                    Else
                        ' The first row of a group seeds every column, including the unit price
                        ' that later rows never change.
                        Dim newFilaAgrega As DataRow
                        newFilaAgrega = virtualdts.Tables(0).NewRow()
                        newFilaAgrega("ncode") = acode
                        newFilaAgrega("ndetails") = anomprod
                        newFilaAgrega("ndepartamento") = iddepa
                        newFilaAgrega("nprecioventaprome") = PriceUnit
                        newFilaAgrega("ntax") = TaxNameString
                        newFilaAgrega("ncanti") = cantiid
                        newFilaAgrega("ntotalalsalir") = cantitotalsale
                        newFilaAgrega("ncostototal") = totalcostoProd
                        newFilaAgrega("ntotaliva") = valoriva
                        newFilaAgrega("nmedida") = Medidaunix
                        newFilaAgrega("ntipoproducto") = ntipoprod
                        virtualdts.Tables(0).Rows.Add(newFilaAgrega)
                    End If
                    ReportPreparing.ProgresoBar(Roi)
                Next

                quehuboinf = True
            End If

            CN_Close(CoN)
            ' With no source rows, Lreports.Dbh is left as it was and False is returned. The
            ' connection has already been closed on the line above.
            If quehuboinf = False Then Inf_RepExhautivoNuevo = False : Exit Function

            ' Dbh is rebuilt from scratch, and clearing both columns and rows first keeps no
            ' column from an earlier report. Headers carry the currency text MonedaQ and IVApais,
            ' and column 10 holds dv_cce and is hidden.
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Codigo")
            Lreports.Dbh.Columns.Add(1, "Producto")
            Lreports.Dbh.Columns.Add(2, "Departamento")
            Lreports.Dbh.Columns.Add(3, "Precio Uni. " + MonedaQ)
            Lreports.Dbh.Columns.Add(4, IVApais.ToString)
            Lreports.Dbh.Columns.Add(5, "Salidas")
            Lreports.Dbh.Columns.Add(6, "Total Salidas S/" + IVApais.ToString + " " + MonedaQ)
            'Monex 3.2.21.- nunca conerti los totales de los costos
            Lreports.Dbh.Columns.Add(7, "Total Costo " + MonedaQ) 'Monex 3.2.21.-
            Lreports.Dbh.Columns.Add(8, "Total " + IVApais.ToString + " " + MonedaQ)
            Lreports.Dbh.Columns.Add(9, "Tipo Unidad")
            Lreports.Dbh.Columns.Add(10, "Tipo Producto")

            Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            'Monex 3.2.21.-
            Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            'Monex 3.2.21.-
            Lreports.Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(1).Width = 300
            Lreports.Dbh.Columns(10).Visible = False
            Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Dim psearchfila2() As DataRow
            Dim IdprodtoS As String
            Dim NomprodtoS As String
            Dim Nomunids As String
            Dim cantiids As String
            Dim iddeparta As String
            Dim PriceUnitData As String
            Dim ptaxnames As String
            Dim costoprod As String
            Dim totaliva As String
            Dim TotalSale As String
            Dim TipoProDs As String

            Dim lastcant As Integer
            lastcant = Virtualtable.Rows.Count
            ReportPreparing.PreparaEntornoBar(lastcant, "Fase 2 de 2 - Incluyendo los datos")
            ' Sorting by ndepartamento is textual because the column holds strings, so for example
            ' id 10 sorts before id 9.
            psearchfila2 = virtualdts.Tables(0).Select("", "ndepartamento" & " asc")
            lastcant = lastcant - 1
            ' lastcant was reduced by one so the loop covers each grouped row exactly once. The
            ' empty filter returns every row, so psearchfila2 has the same length as the table.
            For xsx = 0 To lastcant
                ' Department ids are replaced by the text from DevolverDepartayMarcaSTR before
                ' display. The IsNumeric check skips a cell that already holds non-numeric text.
                If IsNumeric(psearchfila2(xsx)(2)) = True Then psearchfila2(xsx)(2) = DevolverDepartayMarcaSTR(0, Val(psearchfila2(xsx)(2)))

                ' Positions 0 to 10 map one-to-one onto the grid columns 0 to 10 created above.
                Lreports.Dbh.Rows.Add(New Object() {psearchfila2(xsx)(0),
                    psearchfila2(xsx)(1),
                    psearchfila2(xsx)(2),
                    psearchfila2(xsx)(3),
                    psearchfila2(xsx)(4),
                    psearchfila2(xsx)(5),
                    psearchfila2(xsx)(6),
                    psearchfila2(xsx)(7),
                    psearchfila2(xsx)(8),
                    psearchfila2(xsx)(9),
                    psearchfila2(xsx)(10)
                                    })
                ReportPreparing.ProgresoBar(xsx)
            Next

            ' The grouping data is released after copying. Suma_Inf_ProdVendidosEnRango runs only
            ' once Dbh holds the final rows, and the progress window closes before the result is
            ' decided.
            virtualdts.Dispose()
            Virtualtable.Dispose()
            Suma_Inf_ProdVendidosEnRango()
            ReportPreparing.Terminar()
            ' True requires at least one grid row.
            If Lreports.Dbh.Rows.Count > 0 Then Inf_RepExhautivoNuevo = True : Exit Function

            Inf_RepExhautivoNuevo = False
            Exit Function
        Catch ex As Exception
            CN_Close(CoN)
            ReportPreparing.Terminar()
            Inf_RepExhautivoNuevo = False
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Returns the index, as text, of the first VirtualGrid row whose column ubicafieldcodigo
    ''' matches icodigocompara. With itipocomparacion 1, column ubicafieldcodigoB must also match
    ''' icodigocomparaB. "x" means no match, and UCase makes the comparison ignore case. For
    ''' example, a match on row 3 returns "3".
    ''' </summary>
    Public Function EncuentraResultadoNew(itipocomparacion As Short,
                                  icodigocompara As String, ubicafieldcodigo As Integer, icodigocomparaB As String, ubicafieldcodigoB As Integer) As String
        ' An empty grid returns "x" without scanning.
        If VirtualGrid.Rows.Count = 0 Then Return "x" : Exit Function
        Dim sigue As String = "x"
        Dim us As Integer
        For us = 0 To VirtualGrid.RowCount - 1
            If itipocomparacion = 1 Then
                ' Exit For stops at the first match, so later duplicates in the grid are never
                ' reported.
                If UCase(icodigocompara) = UCase(VirtualGrid.Item(ubicafieldcodigo, us).Value) And UCase(icodigocomparaB) = UCase(VirtualGrid.Item(ubicafieldcodigoB, us).Value) Then sigue = us : Exit For
            Else
                If UCase(icodigocompara) = UCase(VirtualGrid.Item(ubicafieldcodigo, us).Value) Then sigue = us : Exit For
            End If
        Next

        Return sigue
    End Function

    ''' <summary>
    ''' Fills the caller's DataGridView, passed as obju, with the line items of order Npedido dated
    ''' ndate. It returns True when at least one item was added. ante is the document type code and
    ''' tipoDocSearch decides which codes are accepted, and a rejected combination returns False
    ''' before any connection is opened.
    ''' </summary>
    Private Function CargarLosItemsHereNew(ByVal Npedido As Integer, ByVal ante As String, ByVal ndate As String, ByVal obju As Object,
                                      ByVal tipoDocSearch As Short) As Boolean

        Dim Virtual As DataGridView = obju
        Dim Sig As String = ""
        ' esDev goes into the query as dv_freenow, so only rows whose flag matches this document
        ' type are loaded.
        Dim esDev As Byte = DevTipoDocumentoSoloPagosByte(ante)

        ' Mode 1 accepts only FCT and mode 2 only NTE. Mode 3 accepts FCT, NTE and NDB unsigned
        ' and NCD with a minus sign. Any other mode accepts FCT, NTE and NDB.
        If tipoDocSearch = 1 Then
            If ante = "FCT" Then
                Sig = ""
            Else
                CargarLosItemsHereNew = False
                Exit Function
            End If
        ElseIf tipoDocSearch = 2 Then
            If ante = "NTE" Then
                Sig = ""
            Else
                CargarLosItemsHereNew = False
                Exit Function
            End If
        ElseIf tipoDocSearch = 3 Then
            If ante = "FCT" Or ante = "NTE" Or ante = "NDB" Then
                Sig = ""
            ElseIf ante = "NCD" Then
                Sig = "-"
            Else
                CargarLosItemsHereNew = False
                Exit Function
            End If
        Else
            If ante = "FCT" Or ante = "NTE" Or ante = "NDB" Then
                Sig = ""
            Else
                CargarLosItemsHereNew = False
                Exit Function
            End If

        End If

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then CargarLosItemsHereNew = False : Exit Function

        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The order number, flag and formatted date are concatenated straight into the SQL text.
        MyCommand.CommandText = "select * from docventas where dv_idpedido=" & Npedido & " and dv_freenow=" & esDev & " and dv_dateseals='" & FechaFormatedYMD(ndate) & "'"
        MyAdapter.SelectCommand = MyCommand
        Try
            ' The target grid is cleared before the fill, so a failed or empty query leaves it
            ' empty instead of showing a previous order.
            Virtual.Rows.Clear()

            MyAdapter.Fill(MyData)
            Dim Fprc As String = ""

            Dim quehuboinf = False
            If MyData.Rows.Count > 0 Then

                For Roi As Integer = 0 To MyData.Rows.Count - 1
                    ' strfi has 37 slots, but only 0 to 33 are filled. Each slot becomes one cell
                    ' in column order, so the grid's columns must follow this layout.
                    Dim strfi(36) As String
                    Dim strCanti As Double = Reemplazardecimales(MyData.Rows(Roi)("dv_qty").ToString)
                    ' For an NCD under mode 3 the quantity text carries the leading minus, so
                    ' quantity 2 becomes "-2".
                    strfi(0) = Sig & strCanti
                    strfi(1) = MyData.Rows(Roi)("dv_code").ToString
                    strfi(2) = MyData.Rows(Roi)("dv_details").ToString
                    Dim ValorUnidad As Double = Sig + Reemplazardecimales(MyData.Rows(Roi)("dv_priceunit").ToString)
                    ' The subtotal is unit value times quantity through My_Formati with DecTot.
                    ' Indexes 3 and 4 are produced with My_Formati's third argument set to 1,
                    ' unlike the 0 used for the computed values.
                    Dim SubT As Double = My_Formati(ValorUnidad * strCanti, DecTot, 0)
                    strfi(3) = My_Formati(ValorUnidad, DecTot, 1)
                    strfi(4) = My_Formati(SubT, DecTot, 1)

                    Dim IvalD As Integer = Val(MyData.Rows(Roi)("dv_taxid").ToString)
                    Dim ImedidaD As Integer = Val(MyData.Rows(Roi)("dv_medida").ToString)
                    Dim iddp As Integer = Val(MyData.Rows(Roi)("dv_iddeparta").ToString)

                    strfi(5) = DevTaxNameSTR(IvalD)
                    strfi(6) = DevUniMedidaStr(ImedidaD)

                    strfi(7) = MyData.Rows(Roi)("dv_garantia").ToString
                    strfi(8) = iddp
                    strfi(9) = MyData.Rows(Roi)("dv_extras").ToString
                    strfi(10) = MyData.Rows(Roi)("dv_seriales").ToString

                    Dim aprec As Double = Reemplazardecimales(MyData.Rows(Roi)("dv_costo").ToString)
                    ' The cost text gets the same sign prefix as the quantity.
                    strfi(11) = Sig + My_Formati(aprec, DecTot, 1)

                    strfi(12) = Val(MyData.Rows(Roi)("dv_obliga").ToString)
                    strfi(13) = Val(MyData.Rows(Roi)("dv_cce").ToString)
                    strfi(14) = FechaFormatedCustomFromYMD(MyData.Rows(Roi)("dv_vencelote").ToString)
                    strfi(15) = Val(MyData.Rows(Roi)("dv_ubica").ToString)
                    strfi(16) = Reemplazardecimales(MyData.Rows(Roi)("dv_dctos").ToString)
                    strfi(17) = Reemplazardecimales(MyData.Rows(Roi)("dv_comision").ToString)
                    strfi(18) = MyData.Rows(Roi)("dv_lotes").ToString
                    strfi(19) = FechaFormatedCustomFromYMD(MyData.Rows(Roi)("dv_fechalote").ToString)
                    strfi(20) = Val(MyData.Rows(Roi)("dv_talla").ToString)
                    strfi(21) = Val(MyData.Rows(Roi)("dv_color").ToString)
                    strfi(22) = MyData.Rows(Roi)("dv_empaque").ToString
                    strfi(23) = Reemplazardecimales(MyData.Rows(Roi)("dv_qtyemp").ToString)
                    strfi(24) = MyData.Rows(Roi)("dv_utcode").ToString
                    strfi(25) = Reemplazardecimales(MyData.Rows(Roi)("dv_taxvalue").ToString)
                    strfi(26) = Val(MyData.Rows(Roi)("dv_msellers").ToString)
                    strfi(27) = Val(MyData.Rows(Roi)("dv_thirds").ToString)
                    strfi(28) = MyData.Rows(Roi)("dv_ref").ToString
                    ' Column 29 takes dv_idsupdep, a different field from the dv_iddeparta stored
                    ' at index 8.
                    Dim iddepa As Integer = Val(MyData.Rows(Roi)("dv_idsupdep").ToString)
                    strfi(29) = iddepa
                    strfi(30) = Reemplazardecimales(MyData.Rows(Roi)("dv_devueltos").ToString)
                    strfi(31) = Reemplazardecimales(MyData.Rows(Roi)("dv_litros").ToString)
                    strfi(32) = Val(MyData.Rows(Roi)("dv_grados").ToString)
                    strfi(33) = MyData.Rows(Roi)("dv_especie").ToString
                    Virtual.Rows.Add(strfi)
                    quehuboinf = True
                Next

            End If

            CN_Close(CoN)
            ' True only if the loop added a row.
            Return quehuboinf

        Catch ex As Exception
            ' An exception closes the connection and returns False. Rows already added stay in the
            ' grid.
            CN_Close(CoN)

            Return False
        End Try


    End Function


End Class
