' Writes four tab-separated daily report files under RutaMain and EmpFolder: products and services
' sold today, and products and services returned today. It also runs the daily and monthly resets
' of the counters those reports read. Each report function connects with ConectaLe, fills the
' shared MyData table through the shared MyCommand and MyAdapter, writes one line per qualifying
' row to file number 1, and closes the file and CoN. Service lines put zeros or empty fields where
' product-only columns go, so every line in all four files has the same 19 fields. The reports
' select rows whose today counters are above zero, so they must run before
' IniciarProductosyServiciosHoy zeroes those counters; the other functions build SQL text and pass
' on or count the Boolean result of CrearVarios.
Imports System.Text
Imports System.Data.SqlClient
Partial Module ModMain

    ''' <summary>
    ''' Writes one line per product sold today to fP-IN&lt;nfile&gt;.Res and returns True only when
    ''' at least one line was written. It returns False when no product qualifies or an exception is
    ''' caught. When ConectaLe fails, Exit Function returns the Boolean default of False.
    ''' </summary>
    Friend Function ReportedeProductosVendidosDiario(ByVal nfile As String) As Boolean
        Dim i As Integer
        Dim ImprimeRe As Boolean


        '**************************

        Dim archivo  As String = RutaMain.ToString & EmpFolder & "Data\" & "fP-IN" & nfile & ".Res"
        Dim strline As New StringBuilder

        ImprimeRe = 0
        ' On a failed connection the function exits before FileOpen, so any file left from an
        ' earlier run with the same name stays as it was.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Function
        End If

        'llenamos la tabla de detalle
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Only products with a positive phoy qualify, ordered by description so the file lists
        ' them alphabetically.
        MyCommand.CommandText = "select pcode, preferencia, pdescribe, pdepaid, pdepartamento, plinid, psublinea, pmarid, pmarca, pproid, pproveedor, pcosto, pexiste, pdeposito1, pdeposito2, pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10, phoy, piva, ptotalhoy, pden, pcomision,pmedida,pmoneydif,ptasac FROM productos where phoy > 0 order by pdescribe ASC"
        Try
            MyAdapter.SelectCommand = MyCommand
            ' Fill runs inside Try, so a query error goes to the Catch, which closes the
            ' connection and file number 1 and reports through Errores_locales.
            MyAdapter.Fill(MyData)
            ImprimeRe = False
            Dim iva As Double
            Dim cant As Double
            Dim calciva As Double
            Dim Costo As Double
            Dim _moneyDolar As Short
            Dim _tasaDolar As Double
            Dim _tasaprod As Double
            ' ver tasa de cambio
            ' All four report functions use file number 1, so they must run one after another.
            ' Output mode truncates an existing file. When no rows qualify, an empty file
            ' replaces one left from an earlier run with the same nfile.
            FileOpen(1, archivo, OpenMode.Output, OpenAccess.Write)
            If MyData.Rows.Count > 0 Then

                For i = 0 To MyData.Rows.Count - 1
                    ' Setting Length to 0 empties the builder, so each row starts fresh while the
                    ' same buffer is reused.
                    strline.Length = 0

                    ' The first seven fields are code, description, department id and name,
                    ' supplier id and name, and the tax name looked up from the piva code.
                    strline.Append(MyData.Rows(i)("pcode").ToString & vbTab &
                            MyData.Rows(i)("pdescribe").ToString & vbTab &
                            MyData.Rows(i)("pdepaid").ToString & vbTab &
                            MyData.Rows(i)("pdepartamento").ToString & vbTab)

                    strline.Append(MyData.Rows(i)("pproid").ToString & vbTab &
                            MyData.Rows(i)("pproveedor").ToString & vbTab &
                            DevTaxNameSTR(CInt(Val(MyData.Rows(i)("piva").ToString))) & vbTab)
                    iva = DevTaxNowValorDbl(DevTaxNameSTR(CInt(Val(MyData.Rows(i)("piva").ToString))))
                    ' The tax is the day's total, formatted to DecTot decimals, times the rate
                    ' from DevTaxNowValorDbl, divided by 100 and formatted again. A total of 250
                    ' at a rate of 12 gives 250 * 12 / 100 = 30. Format returns text, which VB
                    ' converts back to a number for the multiplication.
                    calciva = My_Formati(My_Formati(Reemplazardecimales(MyData.Rows(i)("ptotalhoy").ToString), DecTot, 0) * Format(iva, "00.00") / 100, DecTot, 0)
                    Costo = Reemplazardecimales(MyData.Rows(i)("pcosto").ToString)
                    ' A positive pmoneydif is a currency code. Costo is then passed through
                    ' PriceInDifMoneyUPS with that currency's rate from
                    ' DevMonedaValorcambioInternaDBL, or with ptasac instead when
                    ' SiTasaCambioxprod is on and ptasac is above zero.
                    _moneyDolar = Val(MyData.Rows(i)("pmoneydif").ToString)
                    If _moneyDolar > 0 Then
                        _tasaDolar = DevMonedaValorcambioInternaDBL(DevMonedaSTR(_moneyDolar))
                        _tasaprod = 0
                        ' IsNumeric guards the conversion, so an empty or non-numeric ptasac
                        ' leaves the product rate at 0 and the currency rate is kept.
                        If IsNumeric(MyData.Rows(i)("ptasac").ToString) Then _tasaprod = MyData.Rows(i)("ptasac").ToString
                        If SiTasaCambioxprod And _tasaprod > 0 Then
                            _tasaDolar = _tasaprod
                        End If
                        Costo = PriceInDifMoneyUPS(Costo, _tasaDolar)
                    End If
                    ' When pden is 1 the cost is taken as zero, so the cost column for that
                    ' product prints 0 while pden itself is still written.
                    If Val(MyData.Rows(i)("pden").ToString) = 1 Then Costo = 0
                    ' Stock adds pexiste and all ten deposit columns. With pexiste 10, pdeposito1
                    ' 2.5 and the rest 0, the field is 12.5, shown with the decimals
                    ' DevFormatoUnidadINT gives for the product's pmedida.
                    cant = CDbl(Reemplazardecimales(MyData.Rows(i)("pexiste").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito1").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito2").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito3").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito4").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito5").ToString)) +
                          CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito6").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito7").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito8").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito9").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito10").ToString))


                    ' Quantity sold is written with 3 decimals and money with DecTot. The cost
                    ' field is quantity times the adjusted Costo, so 3 units at a cost of 5 give
                    ' 15.
                    strline.Append(My_Formati(Reemplazardecimales(MyData.Rows(i)("phoy").ToString), 3, 0) & vbTab &
                            My_Formati(Reemplazardecimales(MyData.Rows(i)("ptotalhoy").ToString), DecTot, 0) & vbTab &
                            My_Formati(Reemplazardecimales(MyData.Rows(i)("phoy").ToString) * Costo, DecTot, 0) & vbTab &
                            MyData.Rows(i)("pden").ToString & vbTab &
                            My_Formati(cant, DevFormatoUnidadINT(MyData.Rows(i)("pmedida").ToString), 0) & vbTab &
                            MyData.Rows(i)("plinid").ToString & vbTab &
                            MyData.Rows(i)("psublinea").ToString & vbTab &
                            MyData.Rows(i)("pmarid").ToString & vbTab &
                            MyData.Rows(i)("pmarca").ToString & vbTab &
                            MyData.Rows(i)("preferencia").ToString & vbTab &
                            My_Formati(Reemplazardecimales(MyData.Rows(i)("pcomision").ToString), DecTot, 0) & vbTab &
                            My_Formati(calciva, DecTot, 0))
                    ' PrintLine ends each record with a line break, giving one product per line.
                    PrintLine(1, strline.ToString)
                Next
                ' ImprimeRe turns True only after the loop has finished, so an exception part way
                ' through still returns False from the Catch.
                ImprimeRe = True
            End If
            FileClose(1)

            CN_Close(CoN)
            ReportedeProductosVendidosDiario = ImprimeRe


        Catch ex As Exception
            CN_Close(CoN)
            FileClose(1)
            Errores_locales(Err.Number, ex.Message, "Generando reporte de inventario de vendido hoy")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the same report for services sold today (shoy &gt; 0) to fSP-IN&lt;nfile&gt;.Res,
    ''' with the same return rules as the product version.
    ''' </summary>
    Friend Function ReportedeServiciosVendidosDiario(ByVal nfile As String) As Boolean
        Dim i As Integer
        Dim ImprimeRe As Boolean
        Dim archivo  As String = RutaMain.ToString & EmpFolder & "Data\" & "fSP-IN" & nfile & ".Res"

        Dim strline As New StringBuilder
        Dim iva As Double
        Dim calciva As Double
        ImprimeRe = 0

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Function
        End If
        'llenamos la tabla de detalle
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select scode, sdescribe, sdepartamento, sextras, scosto, stotalhoy, shoy, stotalsalidas, scomision, siva FROM servicios where shoy > 0 order by sdescribe ASC"

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ImprimeRe = False
            FileOpen(1, archivo, OpenMode.Output, OpenAccess.Write)
            If MyData.Rows.Count > 0 Then

                For i = 0 To MyData.Rows.Count - 1
                    strline.Length = 0

                    ' The third field is written as 0, and the supplier id and name as 0 and an
                    ' empty field, so the tax name still lands in the seventh position.
                    strline.Append(MyData.Rows(i)("scode").ToString & vbTab &
                                    MyData.Rows(i)("sdescribe").ToString & vbTab &
                                    0 & vbTab &
                                    MyData.Rows(i)("sdepartamento").ToString & vbTab)

                    strline.Append(0 & vbTab & vbTab & DevTaxNameSTR(CInt(Val(MyData.Rows(i)("siva").ToString))) & vbTab)
                    iva = DevTaxNowValorDbl(DevTaxNameSTR(CInt(Val(MyData.Rows(i)("siva").ToString))))
                    calciva = My_Formati(My_Formati(Reemplazardecimales(MyData.Rows(i)("stotalhoy").ToString), DecTot, 0) * Format(iva, "00.00") / 100, DecTot, 0)

                    ' The cost field is shoy times scosto, with no currency or pden adjustment.
                    ' After it come two zeros in the pden and stock positions and five empty
                    ' fields where products carry line, sub-line, brand id, brand and reference.
                    ' This keeps commission and tax in the last two columns.
                    strline.Append(My_Formati(Reemplazardecimales(MyData.Rows(i)("shoy").ToString), 3, 0) & vbTab &
                            My_Formati(Reemplazardecimales(MyData.Rows(i)("stotalhoy").ToString), DecTot, 0) & vbTab &
                            My_Formati(Reemplazardecimales(MyData.Rows(i)("shoy").ToString) * Reemplazardecimales(MyData.Rows(i)("scosto").ToString), DecTot, 0) & vbTab &
                            0 & vbTab &
                            0 & vbTab &
                            vbTab & vbTab & vbTab & vbTab & vbTab &
                            My_Formati(Reemplazardecimales(MyData.Rows(i)("scomision").ToString), DecTot, 0) & vbTab &
                            My_Formati(calciva, DecTot, 0))

                    PrintLine(1, strline.ToString)
                Next
                ImprimeRe = True
            End If
            CN_Close(CoN)
            FileClose(1)
            ReportedeServiciosVendidosDiario = ImprimeRe


        Catch ex As Exception
            CN_Close(CoN)
            FileClose(1)
            Errores_locales(Err.Number, ex.Message, "Generando reporte de servicios de vendido hoy")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes one line per product returned today (pehoy &gt; 0) to fP-EN&lt;nfile&gt;.Res from the
    ''' pehoy and petotalhoy counters, and returns True only when rows were written.
    ''' </summary>
    Friend Function ReporteDevueltos_ProductosVendidosDiario(ByVal nfile As String) As Boolean
        Dim i As Integer


        '**************************

        Dim archivo  As String = RutaMain.ToString & EmpFolder & "Data\" & "fP-EN" & nfile & ".Res"
        Dim strline As New StringBuilder
        Dim iva As Double
        Dim calciva As Double
        Dim Costo As Double
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Function
        End If

        'llenamos la tabla de detalle
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' This query fetches only pexiste and the first three deposits, so the stock field below
        ' sums those four columns rather than the ten used by the sales report.
        MyCommand.CommandText = "select pcode, preferencia, pdescribe, pdepaid, pdepartamento, plinid, psublinea, pmarid, pmarca, pproid, pproveedor, pcosto, pexiste, pdeposito1, pdeposito2, pdeposito3, pcomprometido, papartado, pehoy, piva, petotalhoy, pden, pcomision FROM productos where pehoy > 0 order by pdescribe ASC"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            ' OpenShare.Shared lets other processes open the file while it is being written.
            FileOpen(1, archivo, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            If MyData.Rows.Count > 0 Then

                For i = 0 To MyData.Rows.Count - 1
                    strline.Length = 0

                    strline.Append(MyData.Rows(i)("pcode").ToString & vbTab &
                            MyData.Rows(i)("pdescribe").ToString & vbTab &
                            MyData.Rows(i)("pdepaid").ToString & vbTab &
                            MyData.Rows(i)("pdepartamento").ToString & vbTab)

                    strline.Append(MyData.Rows(i)("pproid").ToString & vbTab &
                            MyData.Rows(i)("pproveedor").ToString & vbTab &
                            DevTaxNameSTR(CInt(Val(MyData.Rows(i)("piva").ToString))) & vbTab)
                    iva = DevTaxNowValorDbl(DevTaxNameSTR(CInt(Val(MyData.Rows(i)("piva").ToString))))
                    calciva = My_Formati(My_Formati(Reemplazardecimales(MyData.Rows(i)("petotalhoy").ToString), DecTot, 0) * Format(iva, "00.00") / 100, DecTot, 0)
                    Costo = Reemplazardecimales(MyData.Rows(i)("pcosto").ToString)

                    ' No currency conversion is applied here, only the pden rule that zeroes the
                    ' cost.
                    If Val(MyData.Rows(i)("pden").ToString) = 1 Then Costo = 0
                    ' The stock field sums the four fetched stock columns and is printed with a
                    ' fixed 3 decimals, not the unit-based format of the sales report.
                    strline.Append(My_Formati(Reemplazardecimales(MyData.Rows(i)("pehoy").ToString), 3, 0) & vbTab &
                            My_Formati(Reemplazardecimales(MyData.Rows(i)("petotalhoy").ToString), DecTot, 0) & vbTab &
                            My_Formati(Reemplazardecimales(MyData.Rows(i)("pehoy").ToString) * Costo, DecTot, 0) & vbTab &
                            MyData.Rows(i)("pden").ToString & vbTab &
                            My_Formati(CDbl(Reemplazardecimales(MyData.Rows(i)("pexiste").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito1").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito2").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(i)("pdeposito3").ToString)), 3, 0) & vbTab &
                            MyData.Rows(i)("plinid").ToString & vbTab &
                            MyData.Rows(i)("psublinea").ToString & vbTab &
                            MyData.Rows(i)("pmarid").ToString & vbTab &
                            MyData.Rows(i)("pmarca").ToString & vbTab &
                            MyData.Rows(i)("preferencia").ToString & vbTab &
                            My_Formati(Reemplazardecimales(MyData.Rows(i)("pcomision").ToString), DecTot, 0) & vbTab &
                             My_Formati(calciva, DecTot, 0))

                    PrintLine(1, strline.ToString)

                Next
                CN_Close(CoN)
                FileClose(1)
                ReporteDevueltos_ProductosVendidosDiario = True
            Else
                ' In this branch the file stays open until the Finally block closes it.
                CN_Close(CoN)
                ReporteDevueltos_ProductosVendidosDiario = False
            End If


        Catch ex As Exception
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Generando reporte de inventario de vendido hoy")
            Return False
        Finally
            ' Finally runs on every path, including after Return False in the Catch, so file
            ' number 1 and CoN are released even when no rows came back. As a result, CN_Close is
            ' called more than once on some paths.
            CN_Close(CoN)
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Writes services returned today (sehoy &gt; 0) to fSP-EN&lt;nfile&gt;.Res, with the same
    ''' placeholder columns as the service sales report and the same cleanup through Finally.
    ''' </summary>
    Friend Function ReporteDevueltos_ServiciosVendidosDiario(ByVal nfile As String) As Boolean
        Dim i As Integer
        Dim archivo  As String = RutaMain.ToString & EmpFolder & "Data\" & "fSP-EN" & nfile & ".Res"

        Dim strline As New StringBuilder
        Dim iva As Double
        Dim calciva As Double
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Function
        End If

        'llenamos la tabla de detalle
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select scode, sdescribe, sdepartamento, sextras, scosto, setotalhoy, sehoy, scomision, siva FROM servicios where sehoy > 0 order by sdescribe ASC"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            FileOpen(1, archivo, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            If MyData.Rows.Count > 0 Then

                For i = 0 To MyData.Rows.Count - 1
                    strline.Length = 0

                    strline.Append(MyData.Rows(i)("scode").ToString & vbTab &
                                MyData.Rows(i)("sdescribe").ToString & vbTab &
                                0 & vbTab &
                                MyData.Rows(i)("sdepartamento").ToString & vbTab)


                    strline.Append(0 & vbTab & vbTab & DevTaxNameSTR(CInt(Val(MyData.Rows(i)("siva").ToString))) & vbTab)
                    iva = DevTaxNowValorDbl(DevTaxNameSTR(CInt(Val(MyData.Rows(i)("siva").ToString))))
                    calciva = My_Formati(My_Formati(Reemplazardecimales(MyData.Rows(i)("setotalhoy").ToString), DecTot, 0) * Format(iva, "00.00") / 100, DecTot, 0)

                    ' The pden position gets 0, and the stock position gets 0 followed by five
                    ' empty fields, matching the service sales layout.
                    strline.Append(My_Formati(Reemplazardecimales(MyData.Rows(i)("sehoy").ToString), 3, 0) & vbTab &
                            My_Formati(Reemplazardecimales(MyData.Rows(i)("setotalhoy").ToString), DecTot, 0) & vbTab &
                            My_Formati(Reemplazardecimales(MyData.Rows(i)("sehoy").ToString) * Reemplazardecimales(MyData.Rows(i)("scosto").ToString), DecTot, 0) & vbTab &
                            0 & vbTab &
                            0 & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab &
                             My_Formati(Reemplazardecimales(MyData.Rows(i)("scomision").ToString), DecTot, 0) & vbTab &
                            My_Formati(calciva, DecTot, 0))

                    PrintLine(1, strline.ToString)
                Next
                CN_Close(CoN)
                FileClose(1)
                ReporteDevueltos_ServiciosVendidosDiario = True

            Else
                CN_Close(CoN)
                ReporteDevueltos_ServiciosVendidosDiario = False
            End If


        Catch ex As Exception
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Generando reporte de servicios de vendido hoy")
            Return False
        Finally
            CN_Close(CoN)
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Starts a new day: zeroes the sold and returned counters for products and services and clears
    ''' Moveproducts and checkinvoice. It returns True when at least one of the four statements
    ''' succeeds, so a partial failure still reports True.
    ''' </summary>
    Public Function IniciarProductosyServiciosHoy() As Boolean
        ' cuantos counts the successful statements, from 0 to 4.
        Dim cuantos As Byte = 0
        If CrearVarios("UPDATE productos SET phoy=0, ptotalhoy=0, pehoy=0, petotalhoy=0", 1) Then
            cuantos += 1
        End If

        If CrearVarios("UPDATE servicios SET shoy=0, stotalhoy=0, sehoy=0, setotalhoy=0", 1) Then
            cuantos += 1
        End If
        ' Moveproducts is deleted only after Hist_MoveSaves returns True. If it returns False, the
        ' table is left untouched and that statement is not counted.
        If Hist_MoveSaves() Then
            If CrearVarios("DELETE FROM Moveproducts", 1) Then
                cuantos += 1
            End If
        End If
        'limpiar la sincronizacion
        If CrearVarios("DELETE FROM checkinvoice", 1) Then cuantos += 1
        ' For example, if only the checkinvoice delete succeeds, cuantos is 1 and the result is
        ' True.
        If cuantos > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Inserts one row into iestainvent holding eight figures, each paired with its _qty
    ''' counterpart, plus itasacambio. It returns the result of CrearVarios.
    ''' </summary>
    Public Function CrearEstadisticaInventDiariaMade(ByVal idate As String,
         ByVal istarinv As Double, ByVal istarinv_qty As Double,
         ByVal ifinalinv As Double, ByVal ifinalinv_qty As Double,
         ByVal iininv As Double, ByVal iininv_qty As Double,
         ByVal ioutvinv As Double, ByVal ioutvinv_qty As Double,
         ByVal ioutajinv As Double, ByVal ioutajinv_qty As Double,
         ByVal iinprodinv As Double, ByVal iinprodinv_qty As Double,
         ByVal ioutprodinv As Double, ByVal ioutprodinv_qty As Double,
         ByVal isendsuc As Double, ByVal isendsuc_qty As Double,
         ByVal itasacambio As Double) As Boolean
        ' Any "Dai-imag" text is stripped from idate before FechaFormatedYMD formats it as the
        ' only quoted value.
        idate = Replace(idate, "Dai-imag", "")
        ' Values follow the column list in parameter order, 18 in total, so the two lists must
        ' change together. Amounts go through PrepararMontosDBLparaDB and are inserted unquoted.
        ' The line breaks inside the string literal reach the server as whitespace.
        Dim dSQL As String = "INSERT INTO iestainvent(idate,istarinv,istarinv_qty,
ifinalinv,ifinalinv_qty,
iininv,iininv_qty,
ioutvinv,ioutvinv_qty,
ioutajinv,ioutajinv_qty,
iinprodinv,iinprodinv_qty,
ioutprodinv,ioutprodinv_qty,
isendsuc,isendsuc_qty,itasacambio) values('" & FechaFormatedYMD(idate) & "'," & PrepararMontosDBLparaDB(istarinv) & "," & PrepararMontosDBLparaDB(istarinv_qty) & "," &
          PrepararMontosDBLparaDB(ifinalinv) & "," & PrepararMontosDBLparaDB(ifinalinv_qty) & "," &
          PrepararMontosDBLparaDB(iininv) & "," & PrepararMontosDBLparaDB(iininv_qty) & "," &
          PrepararMontosDBLparaDB(ioutvinv) & "," & PrepararMontosDBLparaDB(ioutvinv_qty) & "," &
          PrepararMontosDBLparaDB(ioutajinv) & "," & PrepararMontosDBLparaDB(ioutajinv_qty) & "," &
          PrepararMontosDBLparaDB(iinprodinv) & "," & PrepararMontosDBLparaDB(iinprodinv_qty) & "," &
          PrepararMontosDBLparaDB(ioutprodinv) & "," & PrepararMontosDBLparaDB(ioutprodinv_qty) & "," &
          PrepararMontosDBLparaDB(isendsuc) & "," & PrepararMontosDBLparaDB(isendsuc_qty) & "," &
          PrepararMontosDBLparaDB(itasacambio) & ")"
        If CrearVarios(dSQL, 1) Then Return True Else Return False

    End Function


    ''' <summary>
    ''' Copies current stock and cost into the opening columns and zeroes the pentradasx through
    ''' ptotinproduce movement counters, all in one UPDATE on productos.
    ''' </summary>
    Public Function IniciarInventarioyServiciosMensual() As Boolean

        ' This SQL expression adds pexiste, all ten deposits, pcomprometido, pproduce and
        ' papartado. It is used twice: pinventarioinicial gets the sum, and pcostoinventi gets the
        ' sum times pcostosalen, so 12 units at 4 give 48.
        Dim CodFactorSQL As String = "(pexiste+pdeposito1+pdeposito2+pdeposito3+pdeposito4+pdeposito5+pdeposito6+pdeposito7+pdeposito8+pdeposito9+pdeposito10+pcomprometido+pproduce+papartado)"


        ' pcostoxuniini takes pchistoric. None of the columns in CodFactorSQL is assigned in this
        ' statement, so both uses of the sum see the same stock.
        If CrearVarios("UPDATE productos SET pcostoxuniini=pchistoric,pinventarioinicial=" & CodFactorSQL & ",pcostoinventi=" & CodFactorSQL & "*pcostosalen,pentradasx=0,ptotalentradas=0,psalidasx=0,ptotalsalidas=0,pajustadox=0,ptotalajustado=0,ptrasladoenviado=0,ptrasladorecibido=0,pproducido=0,ptotalproducido=0,pinproduce=0,ptotinproduce=0", 1) Then

            ' Services are reset only after the product update succeeds, and their result does not
            ' affect the return value.
            CrearVarios("UPDATE servicios SET ssalidasx=0, stotalsalidas=0", 0)
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Deletes trasladomain rows with ts_tipotras = 1 and returns the result CrearVarios gives for
    ''' that delete.
    ''' </summary>
    Public Function IniciarTrasladosRecibidosMensual() As Boolean
        If CrearVarios("delete from trasladomain where ts_tipotras=1", 1) Then
            Return True
        Else
            Return False
        End If
    End Function



End Module
