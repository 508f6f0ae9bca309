' Builds two sales reports into the shared grid Lreports.Dbh from the ventas and docventas tables,
' converting prices into the requested currency. Rep_ReportedeProductosAndServicesVendidosInDoc
' lays out 23 columns and reads the matching sales documents into a scratch grid. It then calls
' Inf_ProductosAndServiciosVendidosInDoc once per document, which appends one row per sold line
' with its product discount, global discount and tax amounts. Inf_ProductosMasVendidosInDoc
' instead groups every line in a date range by product code, totals quantity and net subtotal, and
' lists the result ranked by quantity with an average price. Each method opens the connection
' itself and closes CoN again, and all of them reuse MyCommand, MyAdapter and MyData.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports DPFP
Imports DPFP.Verification
Imports System.Net.Mail

Partial Public Class ReportsAll

    ''' <summary>
    ''' Returns True only when at least one docventas line was added to the grid. It returns False
    ''' on a failed connection, a query error or an empty range.
    ''' </summary>
    Friend Function Rep_ReportedeProductosAndServicesVendidosInDoc(Fecha1 As String, Fecha2 As String, ByVal NIDCliente As String, ByVal Nmoneda As String) As Boolean
        ' Exit Function leaves the Boolean result at its default, so a failed connection reports
        ' False.
        If Not (ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal)) Then Exit Function
        'Borramos Lo que hay en la tabla
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        ' The column indexes 0 to 22 must match the positions of the Data array filled in
        ' Inf_ProductosAndServiciosVendidosInDoc, because rows are added there as a plain string
        ' array.
        Lreports.Dbh.Columns.Add(0, "Codigo")
        Lreports.Dbh.Columns.Add(1, "Producto")
        Lreports.Dbh.Columns.Add(2, "Departamento")
        Lreports.Dbh.Columns.Add(3, "Cantidad")
        Lreports.Dbh.Columns.Add(4, "Precio Uni. " & Nmoneda)

        Lreports.Dbh.Columns.Add(5, "% Dcto x Producto")
        Lreports.Dbh.Columns.Add(6, "Total Dcto x Producto " & Nmoneda)
        Lreports.Dbh.Columns.Add(7, "Total Precio Uni Ajustado " & Nmoneda)
        Lreports.Dbh.Columns.Add(8, "Sub-Total " & Nmoneda)
        Lreports.Dbh.Columns.Add(9, "% Dcto Global")
        Lreports.Dbh.Columns.Add(10, "Total Dcto Global " & Nmoneda)
        Lreports.Dbh.Columns.Add(11, "Total - Dcto Global " & Nmoneda)

        ' Column 12 holds the tax name for each line, and its header comes from IVApais.
        Lreports.Dbh.Columns.Add(12, IVApais.ToString)
        Lreports.Dbh.Columns.Add(13, "Total " & IVApais.ToString & " " & Nmoneda)
        Lreports.Dbh.Columns.Add(14, "Total + " & IVApais.ToString & " " & Nmoneda)

        Lreports.Dbh.Columns.Add(15, "Tipo Unidad")
        Lreports.Dbh.Columns.Add(16, "Tipo Producto")

        Lreports.Dbh.Columns.Add(17, "Pedido Nro.")
        Lreports.Dbh.Columns.Add(18, "Fecha Documento")
        Lreports.Dbh.Columns.Add(19, "Cliente")
        Lreports.Dbh.Columns.Add(20, IDpais.ToString)
        Lreports.Dbh.Columns.Add(21, "Vendedor")
        ' The cost header uses Mone rather than Nmoneda, because dv_cost is written without any
        ' currency conversion.
        Lreports.Dbh.Columns.Add(22, "Precio Costo " & Mone.ToString)

        ' Column 12 is left out here because it holds text (the tax name), not an amount.
        Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' The documents are copied into this scratch grid before any lines are read. Each
        ' Inf_ProductosAndServiciosVendidosInDoc call replaces MyData and closes CoN, so the loop
        ' cannot iterate MyData directly.
        Dim DbH As DataGridView
        DbH = New DataGridView
        DbH.Columns.Clear()
        For i = 0 To 8
            DbH.Columns.Add(i, "list" & CStr(i))
        Next
        DbH.Rows.Clear()
        ' Without this, the grid would count its new-row placeholder, and the Rows.Count check
        ' below would never see zero.
        DbH.AllowUserToAddRows = False

        ' BETWEEN on the year-month-day strings includes both end dates.
        Dim sqD As String
        'Agrupados en Documento de Venta
        sqD = "fdate BETWEEN '" & FechaFormatedYMD(Fecha1) & "' and '" & FechaFormatedYMD(Fecha2) & "'"

        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim tieneData As Boolean = False
        Dim Fcliente As String = ""
        ' MyCommand is shared with the other reports, so parameters left over from a previous call
        ' are cleared first.
        MyCommand.Parameters.Clear()
        If Not NIDCliente = "" Then
            ' Dashes and dots are stripped on both sides, so an input of "J-123.4" matches a
            ' stored "J1234" or "J-1234".
            Fcliente = " and replace(replace(fclienterif,'-',''),'.','') = @rifcliente"
            MyCommand.Parameters.AddWithValue("@rifcliente", Trim(Replace(Replace(NIDCliente, "-", ""), ".", "")))
        End If
        ' Annulled documents are skipped by their client name, and the newest documents come
        ' first.
        MyCommand.CommandText = "select fpedid, fdate, ftipo, fpdesc,fche,fameri,fclienterif,fvende,fclienten from ventas where " & sqD & Fcliente & " and fclienten<>'Anulado' Order By fdate Desc;"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For i = 0 To MyData.Rows.Count - 1
                    ' The scratch columns are 0 date, 1 ftipo, 2 order number, 3 global discount,
                    ' 4 and 5 rates, 6 seller, 7 client tax id, 8 client name.
                    Dim NtasaAmeri As Double = 0
                    ' A non-numeric fameri leaves this rate at 0 instead of throwing.
                    If IsNumeric(MyData.Rows(i).Item("fameri").ToString) Then NtasaAmeri = CDbl(Reemplazardecimales(MyData.Rows(i).Item("fameri").ToString))
                    DbH.Rows.Add(CDate(FechaFormatedCustomFromYMD(MyData.Rows(i).Item("fdate").ToString)), MyData.Rows(i).Item("ftipo").ToString, MyData.Rows(i).Item("fpedid").ToString, CDbl(Reemplazardecimales(MyData.Rows(i).Item("fpdesc").ToString)), CDbl(Reemplazardecimales(MyData.Rows(i).Item("fche").ToString)), NtasaAmeri, MyData.Rows(i).Item("fvende").ToString, MyData.Rows(i).Item("fclienterif").ToString, MyData.Rows(i).Item("fclienten").ToString)
                Next
            End If
            CN_Close(CoN)
            ' tieneData is set only after a successful fill that produced at least one document.
            If DbH.Rows.Count > 0 Then tieneData = True
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
        If Not tieneData Then Return False
        Dim nRepet As Integer = 0
        For i = 0 To DbH.Rows.Count - 1
            ' Val turns a non-numeric order number into 0 instead of throwing.
            Dim NPedido As Integer = Val(DbH.Item(2, i).Value)
            Dim Ndate As String = DbH.Item(0, i).Value
            Dim nCliente As String = DbH.Item(8, i).Value
            Dim GlobalDescuento As Double = DbH.Item(3, i).Value
            Dim NtasaA As Double = DbH.Item(4, i).Value
            Dim NtasaB As Double = DbH.Item(5, i).Value
            Dim Nrepresentate As String = DbH.Item(6, i).Value
            Dim nRifcliente As String = DbH.Item(7, i).Value
            ' Each call returns how many lines it added (0 on failure), so nRepet ends up as the
            ' total number of report rows.
            nRepet = nRepet + Inf_ProductosAndServiciosVendidosInDoc(NPedido, GlobalDescuento, NtasaA, NtasaB, Nmoneda, Ndate, nCliente, Nrepresentate, nRifcliente)
        Next i
        ' The totals routine runs even when no lines were found.
        Call Suma_Inf_ProdVendidosEnRangoX2(Nmoneda)
        If nRepet > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Appends one 23-cell row to Lreports.Dbh for each docventas line of order NPedido on date
    ''' Ndate. It returns the number of lines read, or 0 on a connection or query failure.
    ''' </summary>
    Friend Function Inf_ProductosAndServiciosVendidosInDoc(NPedido As Integer, GlobalDescuento As Double, NtasaA As Double, NtasaB As Double, Nmoneda As String, Ndate As String, nCliente As String, nVendedorx As String, nRifcliente As String) As Integer
        If Not (ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal)) Then Return 0

        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim sig As String = ""
        ' The order number and the sale date must both match, so the same order id on another day
        ' is not mixed in.
        MyCommand.CommandText = "select * from docventas where dv_idpedido=" & NPedido & " and dv_dateseals='" & FechaFormatedYMD(Ndate) & "'"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim NamecurrencyMain As String = ""
            Dim Nreg As Integer
            If MyData.Rows.Count > 0 Then
                For k = 0 To MyData.Rows.Count - 1
                    Dim Data As String() = New String(22) {}
                    ' dv_freenow = 1 marks a line whose price and quantity are shown negative.
                    Dim aux As Short = Val(MyData.Rows(k).Item("dv_freenow").ToString)
                    If aux = 1 Then
                        sig = "-"
                    Else
                        sig = ""
                    End If

                    ' NCantidad stays unsigned for the arithmetic. The sign reaches the subtotals
                    ' through DevXPpago instead, so the quantity is not negated twice.
                    Dim NCantidad As Double = Reemplazardecimales(MyData.Rows(k).Item("dv_qty").ToString)
                    Data(0) = MyData.Rows(k).Item("dv_code").ToString
                    Data(1) = MyData.Rows(k).Item("dv_details").ToString
                    Dim NDepart As Integer = Val(MyData.Rows(k).Item("dv_iddeparta").ToString)
                    Data(2) = NDepart
                    Data(3) = sig & NCantidad
                    Dim NPriceUnix As Double = Reemplazardecimales(MyData.Rows(k).Item("dv_priceunit").ToString)
                    ' No conversion happens for the main currency. Monex1 uses the document's fche
                    ' rate, and any other currency uses DevMonedaValorcambioInternaDBL, falling
                    ' back to the fche rate when that gives 0.
                    If Not Nmoneda = Mone.ToString Then
                        Dim nTasaUso As Double = NtasaA
                        If Nmoneda = Monex1.ToString Then
                            nTasaUso = NtasaA
                        Else
                            nTasaUso = DevMonedaValorcambioInternaDBL(Nmoneda)
                        End If
                        If nTasaUso = 0.0 Then nTasaUso = NtasaA
                        ' The line price is divided by the rate chosen for the currency, e.g. 400
                        ' at a rate of 40 gives 10. A zero rate gives Infinity in Double division,
                        ' not an error.
                        NPriceUnix = NPriceUnix / nTasaUso
                    End If
                    ' The sign is applied by string concatenation and then converted back to a
                    ' number, e.g. "-" & 10 becomes -10.
                    Dim DevXPpago As Double = sig & NPriceUnix
                    Data(4) = My_Formati(DevXPpago, DecTot, 1)
                    '-------------------------------------------DESCUENTO DEL PRODUCTO NETO
                    Dim Dct As Double = Reemplazardecimales(MyData.Rows(k).Item("dv_dctos").ToString())
                    Data(5) = My_Formati(Dct, DecTot, 1)
                    ' For example, price 100 with a 10% product discount gives 10 off and 90
                    ' adjusted. Quantity 2 gives a subtotal of 180, and a 5% global discount then
                    ' takes 9, leaving 171.
                    Dim PorDct As Double = DevXPpago * Dct / 100
                    Data(6) = My_Formati(PorDct, DecTot, 1)
                    '---------------------------Global2 CONTADO y CREDITO ( DESCUENTO APLICADO ) Precio Menos DESCUENTO
                    Dim PrecioBS As Double = DevXPpago - PorDct
                    Data(7) = My_Formati(PrecioBS, DecTot, 1)
                    Dim XPagoBS As Double = PrecioBS * NCantidad
                    Data(8) = My_Formati(XPagoBS, DecTot, 1)
                    Data(9) = My_Formati(GlobalDescuento, DecTot, 1)
                    Dim PorDctGlobal As Double = XPagoBS * GlobalDescuento / 100
                    Data(10) = My_Formati(PorDctGlobal, DecTot, 1)
                    Dim Precio_Desc_GLOBAL As Double = XPagoBS - PorDctGlobal
                    Data(11) = My_Formati(Precio_Desc_GLOBAL, DecTot, 1)
                    Dim NTaxID As Integer = Val(MyData.Rows(k).Item("dv_taxid").ToString)
                    Data(12) = DevTaxNameSTR(NTaxID)

                    ' The tax rate is looked up by the tax name stored in Data(12). With a rate of
                    ' 16, the 171 above gets 27.36 of tax, for 198.36 in total.
                    Dim XImpuestos As Double = Precio_Desc_GLOBAL * DevTaxNowValorDbl(Data(12)) / 100
                    Data(13) = My_Formati(XImpuestos, DecTot, 1)
                    Dim PrecioMasImp As Double = Precio_Desc_GLOBAL + XImpuestos
                    Data(14) = My_Formati(PrecioMasImp, DecTot, 1)
                    Dim NMedida As Integer = Val(MyData.Rows(k).Item("dv_medida").ToString)
                    Data(15) = DevUniMedidaStr(NMedida)
                    Data(16) = Val(MyData.Rows(k).Item("dv_cce").ToString)

                    Data(17) = Val(MyData.Rows(k).Item("dv_idpedido").ToString)
                    Data(18) = FechaFormatedCustomFromYMD(MyData.Rows(k).Item("dv_dateseals").ToString)

                    Data(19) = nCliente
                    Data(20) = nRifcliente
                    Data(21) = nVendedorx
                    ' CDbl is applied directly to dv_costo, without Reemplazardecimales and
                    ' without the currency division used for the price.
                    Data(22) = My_Formati(CDbl(MyData.Rows(k).Item("dv_costo").ToString), DecTot, 1) 'Precio Costo a la fecha de la Venta

                    ' The row is added as strings, in the same column order set up by the caller.
                    Lreports.Dbh.Rows.Add(Data)
                Next
            End If
            ' When the order has no lines this returns 0, and the caller counts it as no data.
            Nreg = MyData.Rows.Count
            CN_Close(CoN)
            Return Nreg
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Groups the sold lines between fechaA and fechaB by product code. It returns True when the
    ''' rebuilt grid has rows, and False on a failed connection, an empty range or an error.
    ''' </summary>
    Friend Function Inf_ProductosMasVendidosInDoc(ByVal fechaA As String, ByVal fechaB As String, ByVal srervOprod As Byte, ByVal Nmoneda As String) As Boolean
        If Not (ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal)) Then Return False
        Dim tieneData As Boolean = False
        ' The columns are added without a type, so they hold strings, and the running totals below
        ' are converted back and forth on each update.
        Dim dSet As DataSet = New DataSet("TestOne")
        Dim dTabla As DataTable = dSet.Tables.Add("Temp")
        dTabla.Columns.Add("ncode")
        dTabla.Columns.Add("ndetails")
        dTabla.Columns.Add("ndepart")
        dTabla.Columns.Add("nsubdepart")
        dTabla.Columns.Add("nmedida")
        dTabla.Columns.Add("ncanti")
        dTabla.Columns.Add("nsubtot")

        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim dr1() As DataRow
        ' srervOprod = 1 selects dv_cce = 1 lines, and any other value selects dv_cce = 0.
        Dim Pservice As String = " and dv_cce=0"
        If srervOprod = 1 Then
            Pservice = " and dv_cce=1"
        End If
        MyCommand.CommandText = "select * from docventas where dv_dateseals BETWEEN '" & FechaFormatedYMD(fechaA) & "' and '" & FechaFormatedYMD(fechaB) & "'" & Pservice & " order by dv_code asc"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim NamecurrencyMain As String = ""
            Dim TotReg As Integer
            If MyData.Rows.Count > 0 Then
                ' The progress window is shown only when there are rows to process, and it counts
                ' up by row index.
                ReportPreparing.PreparaEntornoBar(MyData.Rows.Count, "Fase 1 de 2 - Recopilando datos")
                ReportPreparing.Show()

                For i = 0 To MyData.Rows.Count - 1
                    Dim sig As String = ""
                    Dim Data As String() = New String(8) {}
                    Dim aux As Short = Val(MyData.Rows(i).Item("dv_freenow").ToString)
                    If aux = 1 Then
                        sig = "-"
                    End If

                    Dim ncode As String = MyData.Rows(i).Item("dv_code").ToString
                    Dim nCanti As Double = MyData.Rows(i).Item("dv_qty").ToString
                    Dim Ndetails As String = MyData.Rows(i).Item("dv_details").ToString
                    Dim nDepart As Integer = Val(MyData.Rows(i).Item("dv_iddeparta").ToString)
                    Dim nSubDepart As Integer = Val(MyData.Rows(i).Item("dv_idsupdep").ToString)
                    Dim nmedida As Integer = Val(MyData.Rows(i).Item("dv_medida").ToString)

                    Dim nPriceUnit As Double = MyData.Rows(i).Item("dv_priceunit").ToString
                    Dim nmoneda1XX As Byte = Val(MyData.Rows(i).Item("dv_moneda").ToString)

                    ' The rates and global discount come from each line itself, unlike the first
                    ' report, which takes them from the ventas document.
                    Dim nTasac1 As Double = MyData.Rows(i).Item("dv_tasac1").ToString
                    Dim nTasac2 As Double = MyData.Rows(i).Item("dv_tasac2").ToString
                    Dim nGlobaldesc As Double = MyData.Rows(i).Item("dv_globaldesc").ToString
                    '-------------------------------------

                    If Not Nmoneda = Mone.ToString Then
                        Dim nTasaA As Double = nTasac1
                        If Nmoneda = Monex1.ToString Then
                            nTasaA = nTasac1
                        Else
                            nTasaA = DevMonedaValorcambioInternaDBL(Nmoneda)
                        End If
                        If nTasaA = 0.0 Then nTasaA = nTasac1
                        ' The first alternate currency uses the rate stored on the line itself
                        ' (dv_tasac1), not one taken from the sales document.
                        nPriceUnit = nPriceUnit / nTasaA
                    End If

                    ' The same concatenation trick as the other report negates the price of
                    ' dv_freenow lines before the discounts are applied.
                    Dim DevXPpago As Double = sig & nPriceUnit
                    Dim Dct As Double = Reemplazardecimales(MyData.Rows(i).Item("dv_dctos").ToString)
                    Dim pPcioDct As Double = DevXPpago * Dct / 100
                    Dim pPrecioNeto As Double = DevXPpago - pPcioDct
                    Dim pTotDct As Double = pPrecioNeto * nCanti
                    Dim pGlobalDctDoc As Double = pTotDct * nGlobaldesc / 100
                    ' For example, price 50 with 10% off gives 45, quantity 3 gives 135, and a 2%
                    ' document discount gives a final amount of 132.3.
                    Dim pTotFinalDctCalc As Double = pTotDct - pGlobalDctDoc
                    '-------------

                    Dim regEncontrado As Boolean = False
                    ' Single quotes are doubled for the Select filter, so a code like O'R becomes
                    ' 'O''R' and does not break the expression.
                    dr1 = dTabla.Select("ncode='" & ncode.Replace("'", "''") & "'")
                    If dr1.Length > 0 Then regEncontrado = True
                    If regEncontrado Then
                        ' An existing code gets the signed quantity and the net amount added. For
                        ' example, 2 units for 180 plus 1 unit for 90 becomes 3 units for 270.
                        Dim NcantiX As Double = dr1(0).Item(5)
                        Dim NsubTotX As Double = dr1(0).Item(6)

                        Dim cantix As Double = sig & nCanti
                        Dim SubtotXAD As Double = pTotFinalDctCalc
                        dr1(0).Item(5) = NcantiX + cantix
                        dr1(0).Item(6) = NsubTotX + SubtotXAD
                    Else
                        ' The first line seen for a code stores the unit name returned by
                        ' DevUniMedidaStr and keeps the department and subdepartment ids for phase
                        ' 2.
                        Dim datarow As DataRow = dSet.Tables(0).NewRow
                        datarow("ncode") = ncode
                        datarow("ndetails") = Ndetails
                        datarow("ndepart") = nDepart
                        datarow("nsubdepart") = nSubDepart
                        datarow("nmedida") = DevUniMedidaStr(nmedida)
                        datarow("ncanti") = sig & nCanti
                        datarow("nsubtot") = pTotFinalDctCalc
                        dSet.Tables(0).Rows.Add(datarow)
                    End If
                    '---------------------------------
                    ReportPreparing.ProgresoBar(i)
                Next
                ' tieneData is set only when the query returned rows, so the progress window is
                ' only shown in that case.
                tieneData = True
            End If
            CN_Close(CoN)
            'EN ESTE PUNTO SE INCLUYE LOS DEMAS DATOS AL DATATABLE
            If Not tieneData Then Return False
            ' The grid is cleared only after data was found, so an empty range returns False and
            ' leaves the previous report's grid untouched.
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Codigo")
            Lreports.Dbh.Columns.Add(1, "Producto")
            Lreports.Dbh.Columns.Add(2, "Departamento")
            Lreports.Dbh.Columns.Add(3, "Sub Departamento")
            Lreports.Dbh.Columns.Add(4, "Tipo Unidad")
            Lreports.Dbh.Columns.Add(5, "Cantidad")
            Lreports.Dbh.Columns.Add(6, "Sub-Total " & Nmoneda)
            Lreports.Dbh.Columns.Add(7, "Precio Promedio " & Nmoneda)
            Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            '---------------------------------------
            TotReg = dTabla.Rows.Count
            Dim kcon As Integer
            Dim costox As Short
            ReportPreparing.PreparaEntornoBar(TotReg, "Fase 2 de 2 - Incluyendo los datos")
            ' An empty filter returns every grouped row, and kcon walks this array from index 0 up
            ' to TotReg.
            dr1 = dTabla.Select("", "ncanti desc")
            While Not kcon = TotReg
                ' The ids are replaced by names in place; type 0 is used for the department and
                ' type 1 for the subdepartment. The IsNumeric check skips cells that already hold
                ' text.
                If IsNumeric(dr1(kcon).Item(2)) Then
                    dr1(kcon).Item(2) = DevolverDepartayMarcaSTR(0, Val(dr1(kcon).Item(2)))
                End If
                If IsNumeric(dr1(kcon).Item(3)) Then
                    dr1(kcon).Item(3) = DevolverDepartayMarcaSTR(1, Val(dr1(kcon).Item(3)))
                End If
                Dim nCantiX As String
                Dim NsubTotX As String
                Dim nPcPromedioX As String
                ' The number of decimals for the quantity comes from DevFormatoUnidadINT, based on
                ' the stored unit name.
                nCantiX = My_Formati(CDbl(dr1(kcon).Item(5)), DevFormatoUnidadINT(CStr(dr1(kcon).Item(4))), 1)
                ' The average price is the net subtotal divided by the quantity, e.g. 270 / 3 =
                ' 90.
                nPcPromedioX = My_Formati(CDbl(dr1(kcon).Item(6)) / CDbl(dr1(kcon).Item(5)), DecTot, 1)
                NsubTotX = My_Formati(CDbl(dr1(kcon).Item(6)), DecTot, 1)

                Lreports.Dbh.Rows.Add(dr1(kcon).Item(0), dr1(kcon).Item(1), dr1(kcon).Item(2), dr1(kcon).Item(3), dr1(kcon).Item(4), nCantiX, NsubTotX, nPcPromedioX)
                costox += 1
                kcon += 1
                ReportPreparing.ProgresoBar(kcon)
            End While
            'Ordena el DataGridView
            If Lreports.Dbh.RowCount > 0 Then
                ' The grid is re-sorted through OrdenarColumnaNumerica on column index 5
                ' (Cantidad), in descending order. By this point the cells hold formatted text.
                Lreports.Dbh.Sort(New OrdenarColumnaNumerica(SortOrder.Descending, 5))
            End If

            ' Libera el DataSet y el DataTable
            dSet.Dispose()
            dTabla.Dispose()
            '---------------------------------------
            Suma_Inf_Prod20Vendidos(Nmoneda)
            ' The progress window is closed before returning on both the success path and the
            ' error path.
            ReportPreparing.Terminar()

            If Not Lreports.Dbh.Rows.Count > 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            ' On an error, the connection is closed again and the progress window is ended.
            CN_Close(CoN)
            ReportPreparing.Terminar()
            Return False
        End Try
    End Function

End Class
