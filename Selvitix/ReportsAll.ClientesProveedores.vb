' Builds four report grids in Lreports.Dbh: product sales over a date range, client receivables,
' clients with their credit and debt, and supplier payables. Each function opens the connection
' with ConectaLe, loads query results into the shared MyData table through the shared MyCommand,
' MyAdapter and CoN, rebuilds the grid's columns and rows, and closes the connection. Because
' these objects and the grid are shared, calls must not overlap, and each call replaces what the
' previous report left in the grid. Amounts pass through My_Formati with DecTot decimals.
' Foreign-currency values are converted with PriceInDifMoneyUPS or PriceInDifMoneyDownS at the
' rate from DevMonedaValorcambioDeCobroDBL.
Imports Selvitix.ModMain

Partial Public Class ReportsAll

    ''' <summary>
    ''' Summarises sales lines with dv_dateseals between fecha1 and fecha2 into one grid row per
    ''' product and department group, and writes the row count, quantity total and amount total into
    ''' the footer labels. Returns False if the connection fails or an exception occurs, and
    ''' otherwise True when the grid holds rows.
    ''' </summary>
    Friend Function Inf_ProductSealedEstruturated(ByVal fecha1 As String, ByVal fecha2 As String) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If
        ' The dates are reformatted to year-month-day and concatenated into the SQL text. BETWEEN
        ' includes both end dates.
        Dim CondicionFechas As String = "dv.dv_dateseals BETWEEN '" & FechaFormatedYMD(fecha1) & "' and '" & FechaFormatedYMD(fecha2) & "' and dv.dv_cce IN(0,2,3)" '(0,2,3) para venta normal a mostradores y al publico en general
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' A price with tax is the unit price raised by dv_taxvalue percent. The average is taken
        ' over sales lines, not weighted by quantity. For one product sold once at 100 with 16%
        ' tax (qty 1) and once at 100 untaxed (qty 3), PrecioVentamasiva is (116+100)/2 = 108 and
        ' TotalVentamasiva is 116+300 = 416. The LEFT JOINs keep sales lines that have no matching
        ' mlinea row, taking ltipolinea 0 as department and 1 as sub-department.
        MyCommand.CommandText = "SELECT dv.dv_code AS Codigo,dv.dv_details AS Descripcion,
    SUM(dv.dv_qty) AS SalidasQTY,
    AVG(CASE WHEN dv.dv_taxvalue > 0 THEN dv.dv_priceunit + (dv.dv_priceunit * dv.dv_taxvalue / 100) ELSE dv.dv_priceunit END) AS PrecioVentamasiva,
    SUM((CASE WHEN dv.dv_taxvalue > 0 THEN dv.dv_priceunit + (dv.dv_priceunit * dv.dv_taxvalue / 100) ELSE dv.dv_priceunit END) * dv.dv_qty) AS TotalVentamasiva,
    dpto.lcodigo AS IDDepartamento,
    dpto.llinea AS Departamento,
    subdpto.lcodigo AS IDSubDpto,
    subdpto.llinea AS SubDpto,
    dv.dv_utcode AS CodigoInterno From docventas AS dv
LEFT JOIN mlinea AS dpto ON dv.dv_iddeparta = dpto.lcodigo AND dpto.ltipolinea = 0
LEFT JOIN mlinea AS subdpto ON dv.dv_idsupdep = subdpto.lcodigo AND subdpto.ltipolinea = 1
WHERE " & CondicionFechas & " GROUP BY
    dv.dv_code,
    dv.dv_details,
    dpto.lcodigo,
    dpto.llinea,
    subdpto.lcodigo,
    subdpto.llinea,
    dv.dv_utcode"
        ' Running totals for the footer labels, accumulated from the formatted per-row values.
        Dim sumaqty As Double = 0
        Dim sumamonto As Double = 0

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                ' Column indexes 0 to 10 must match the order of the values passed to Rows.Add
                ' below.
                Lreports.Dbh.Columns.Clear()
                Lreports.Dbh.Columns.Add(0, "Codigo Empresa")
                Lreports.Dbh.Columns.Add(1, "Codigo")
                Lreports.Dbh.Columns.Add(2, "Descripción")
                Lreports.Dbh.Columns.Add(3, "Salidas QTY")
                Lreports.Dbh.Columns.Add(4, "Precio Venta con " & IVApais.ToString)
                Lreports.Dbh.Columns.Add(5, "Total Venta con " & IVApais.ToString)
                Lreports.Dbh.Columns.Add(6, "ID Dpto")
                Lreports.Dbh.Columns.Add(7, "Departamento")
                Lreports.Dbh.Columns.Add(8, "ID Sub-Dpto.")
                Lreports.Dbh.Columns.Add(9, "Sub-Dpto.")
                Lreports.Dbh.Columns.Add(10, "Código Interno")

                Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                Lreports.Dbh.Rows.Clear()
                Lreports.Dbh.Columns(2).Width = 250
                Dim z As Boolean = False
                For i = 0 To MyData.Rows.Count - 1
                    ' When a LEFT JOIN finds no department or sub-department, the value is NULL,
                    ' ToString gives an empty string and Val turns it into 0.
                    Dim IDDpto As Integer = Val(MyData.Rows(i).Item("IDDepartamento").ToString)
                    Dim DptoNom As String = MyData.Rows(i).Item("Departamento").ToString
                    Dim IDsubDpto As Integer = Val(MyData.Rows(i).Item("IDSubDpto").ToString)
                    Dim SubDptoNom As String = MyData.Rows(i).Item("SubDpto").ToString
                    Dim CodigoInterno As String = MyData.Rows(i).Item("CodigoInterno").ToString

                    Dim mCant As String = PrepararMontosDBLparaDB(My_Formati(MyData.Rows(i).Item("SalidasQTY").ToString, 3, 0))
                    Dim mPrecioMasIva As String = PrepararMontosDBLparaDB(My_Formati(MyData.Rows(i).Item("PrecioVentamasiva").ToString, DecTot, 0))
                    Dim mTotalMasIva As String = PrepararMontosDBLparaDB(My_Formati(MyData.Rows(i).Item("TotalVentamasiva").ToString, DecTot, 0))

                    Lreports.Dbh.Rows.Add(CodigoEmpresaX,
                                          MyData.Rows(i).Item("Codigo").ToString,
                                          MyData.Rows(i).Item("Descripcion").ToString.Replace(",", ""),
                                          mCant,
                                          mPrecioMasIva,
                                          mTotalMasIva,
                                          IDDpto,
                                          DptoNom,
                                          IDsubDpto,
                                          SubDptoNom,
                                          CodigoInterno)
                    sumaqty += mCant
                    sumamonto += mTotalMasIva
                Next

            End If
            ' The connection is closed before the labels are filled. The footer is written even
            ' when the query returned no rows, leaving zero totals.
            CN_Close(CoN)
            Lreports.BorrarAqui()
            Lreports.lbl1.Text = "Productos Encontrados"
            Lreports.lblp1.Text = Lreports.Dbh.Rows.Count
            Lreports.lbl3.Text = "Total Cantidades"
            Lreports.lblp3.Text = My_Formati(sumaqty, 3, 1)
            Lreports.lbl5.Text = "Total Vendido " & Mone.ToString
            Lreports.lblp5.Text = My_Formati(sumamonto, DecTot, 1)

            If Lreports.Dbh.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Any failure closes the connection and returns False. Rows already added stay in the
            ' grid.
            CN_Close(CoN)
            Return False
        End Try
    End Function

    Public Function Rep_ClientesCtasPorCobrar_List(ByVal todos As Integer) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            ' Exit Function returns the Boolean default, False.
            Exit Function
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN

        Dim consulta As String = "select * from deudacustomerlist"
        Dim agg As String = ""
        If todos = 0 Then
            agg = " where ltipodoc=0 or ltipodoc=2 order by lfechavence asc"
        ElseIf todos = 1 Then
            agg = " where ltipodoc=0 or ltipodoc=2 order by lfechavence asc"
        End If

        Try
            MyCommand.CommandText = consulta & agg
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            ' The grid is rebuilt even when the query returns nothing, so an empty result leaves
            ' an empty grid.
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Vencimiento")
            Lreports.Dbh.Columns.Add(1, "Emisión")
            Lreports.Dbh.Columns.Add(2, "Cliente")
            Lreports.Dbh.Columns.Add(3, "Deuda " & Mone.ToString)
            Lreports.Dbh.Columns.Add(4, "Documento")
            Lreports.Dbh.Columns.Add(5, "Total en " & Monex1.ToString)
            Lreports.Dbh.Columns.Add(6, "Tasa de Cambio " & Mone.ToString)
            Lreports.Dbh.Columns.Add(7, "Status")
            Lreports.Dbh.Columns.Add(8, "Moneda Or.")
            Lreports.Dbh.Columns.Add(9, "Id Cliente")

            Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Dim z As Boolean = False

            For i = 0 To MyData.Rows.Count - 1
                Dim okvencida As Boolean = True
                If todos = 1 Then
                    okvencida = False
                    ' Only rows whose due date parses as a date can be kept. An unparseable due
                    ' date excludes the row in this mode.
                    Dim fechvence As String = FechaFormatedCustomFromYMD(MyData.Rows(i).Item("lfechavence").ToString)

                    If IsDate(fechvence) Then
                        If CDate(fechvence) < CDate(EformatTime(Main.LblFecaja.Text)) Then 'factura vencida
                            okvencida = True
                        End If

                    End If

                End If
                Dim statfacxven As String = "A Tiempo"
                ' The status compares the raw lfechavence text with the label date through CDate.
                ' A value CDate cannot parse throws, which ends the whole report through the
                ' Catch.
                If CDate(Main.LblFecaja.Text) > CDate(MyData.Rows(i).Item("lfechavence").ToString) Then
                    statfacxven = "Vencida"
                End If

                Dim IdCliente As Integer = Val(MyData.Rows(i).Item("lidcliente").ToString)
                Dim monedeuda As Byte = Val(MyData.Rows(i).Item("lmonedeuda").ToString)
                Dim mdeuda As Double = MyData.Rows(i).Item("ltotaldeuda").ToString
                Dim mpago As Double = MyData.Rows(i).Item("ltotalpagado").ToString
                ' The current Monex1 rate is looked up for every row and is the default rate for
                ' the balance conversion.
                Dim trcdeuda As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)

                ' Debts in a non-local currency are raised to local currency, for both the total
                ' and the paid amount, with the current rate.
                If monedeuda > 0 Then 'no es en Bs se convierte en Bs
                    mdeuda = PriceInDifMoneyUPS(mdeuda, trcdeuda)
                    mpago = PriceInDifMoneyUPS(mpago, trcdeuda)
                Else
                    ' For local-currency debts, a stored rate of 0 sets trcdeuda to 0. The check
                    ' at 183 then skips the down-conversion, so the Monex1 column repeats the
                    ' local balance. A nonzero stored rate is not used, and the current Monex1
                    ' rate stays.
                    Dim trcdeudanobs As Double = MyData.Rows(i).Item("ltasacambio").ToString
                    If trcdeudanobs = 0 Then 'documento de deuda no tiene cambio guardado
                        trcdeuda = trcdeudanobs
                    End If
                End If

                ' Balance in local currency, for example 500 owed minus 200 paid gives 300, then
                ' divided down by the rate for the Monex1 column.
                Dim totresta As Double = mdeuda - mpago
                Dim msaldo As Double = totresta
                If trcdeuda > 0 Then
                    msaldo = PriceInDifMoneyDownS(msaldo, trcdeuda)
                End If

                If okvencida Then
                    ' "ClienteVacio" is a placeholder that the post-loop pass replaces with the
                    ' client name. The client id goes into column 9 for that lookup.
                    Lreports.Dbh.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(i).Item("lfechavence").ToString),
                                          FechaFormatedCustomFromYMD(MyData.Rows(i).Item("lfecha").ToString),
                                          "ClienteVacio",
                                          My_Formati(totresta, DecTot, 1),
                                          MyData.Rows(i).Item("ldocnumber").ToString,
                                          My_Formati(msaldo, DecTot, 1),
                                          trcdeuda, statfacxven, DevMonedaSTR(monedeuda), IdCliente)

                End If
            Next

            ' The connection is closed before the name lookup, so ObtenerDatosdeClientes runs
            ' without the shared connection being open.
            CN_Close(CoN)
            If Lreports.Dbh.Rows.Count > 0 Then
                For i = 0 To Lreports.Dbh.Rows.Count - 1
                    ' Rows with client id 0 keep the placeholder text.
                    If Val(Lreports.Dbh.Item(9, i).Value) > 0 Then
                        Dim infoCliente As String = ObtenerDatosdeClientes(Val(Lreports.Dbh.Item(9, i).Value), 0)
                        If infoCliente <> "" Then
                            ' The client data comes back as one pipe-separated string, and field 1
                            ' is copied into the Cliente column.
                            Dim CustomerData() As String = Split(infoCliente, "|")
                            Lreports.Dbh.Item(2, i).Value = CustomerData(1) 'nombre
                        End If
                    End If

                Next
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    Public Function Rep_ClientesAll_List(ByVal todos As Integer) As Boolean

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Function
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim CondicionWhere As String = ""
        If todos = 1 Then
            ' Filtering on columns of d turns the LEFT JOIN into a match-only join, so clients
            ' without a qualifying debt row disappear in modes 1 and 3.
            CondicionWhere = "WHERE round(d.ltotaldeuda,2) > round(d.ltotalpagado,2)  AND d.lidtipodeuda = 0 AND d.lstatus = 0"
        ElseIf todos = 2 Then
            CondicionWhere = "WHERE (c.ciafavor + c.ciafavor1 + c.ciafavor2) > 0"
        ElseIf todos = 3 Then
            CondicionWhere = "WHERE round(d.ltotaldeuda,2) > round(d.ltotalpagado,2)  AND d.lidtipodeuda = 0 AND d.lstatus = 0 and (c.ciafavor + c.ciafavor1 + c.ciafavor2) > 0"
        End If
        ' Only debts whose rounded total exceeds the rounded paid amount add to totaldeuda. For
        ' example, 100.004 against 100.00 paid rounds equal and adds 0. Grouping on the client
        ' columns gives one row per client.
        Dim fosearch As String = "SELECT c.cid,c.crif,c.cnombre,c.cdireccion,c.ctelefono,SUM(CASE WHEN round(d.ltotaldeuda,2) > round(d.ltotalpagado,2) THEN d.ltotaldeuda - d.ltotalpagado ELSE 0 END) AS totaldeuda,
    c.ciafavor,c.ciafavor1,c.ciafavor2,c.cigrupo FROM clientes AS c LEFT JOIN deudacustomerlist AS d ON c.cid = d.lidcliente " & CondicionWhere & " GROUP BY c.cid,c.crif,c.cnombre,c.cdireccion,c.ctelefono,c.ciafavor,c.ciafavor1,c.ciafavor2,c.cigrupo"

        Dim resp As Boolean = False
        Try
            MyCommand.CommandText = fosearch
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            If MyData.Rows.Count > 0 Then
                Lreports.Dbh.Columns.Clear()
                Lreports.Dbh.Rows.Clear()
                Lreports.Dbh.Columns.Add(0, "Código")
                Lreports.Dbh.Columns.Add(1, "Nombre de Cliente")
                Lreports.Dbh.Columns.Add(2, IDpais.ToString)
                Lreports.Dbh.Columns.Add(3, "Teléfono")
                Lreports.Dbh.Columns.Add(4, "Dirección")
                Lreports.Dbh.Columns.Add(5, "Saldo a Favor " & DevMonedaSTR(CuentasEnDivisasShort))
                Lreports.Dbh.Columns.Add(6, "Deuda " & DevMonedaSTR(CuentasEnDivisasShort))
                Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Dim z As Boolean = False
                For i = 0 To MyData.Rows.Count - 1
                    Dim favor As Double = MyData.Rows(i).Item("ciafavor").ToString
                    Dim favorD As Double = MyData.Rows(i).Item("ciafavor1").ToString
                    Dim favorW As Double = MyData.Rows(i).Item("ciafavor2").ToString
                    ' The three credit fields are combined into local currency: ciafavor as is,
                    ' ciafavor1 converted at the Monex1 rate, and ciafavor2 at the Monex2 rate.
                    Dim Miafavor As Double = favor + PriceInDifMoneyUPS(favorD, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)) + PriceInDifMoneyUPS(favorW, DevMonedaValorcambioDeCobroDBL(Monex2.ToString))
                    Dim miDeuda As Double = MyData.Rows(i).Item("totaldeuda").ToString
                    ' When accounts are kept in foreign currency, only the credit is converted
                    ' down at the Monex1 rate. The debt column shows totaldeuda as queried.
                    If CuentasEnDivisasShort > 0 And Miafavor > 0 Then
                        Miafavor = PriceInDifMoneyDownS(Miafavor, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                    End If
                    ' leer clientes 
                    Lreports.Dbh.Rows.Add(MyData.Rows(i).Item("cid").ToString,
                                          MyData.Rows(i).Item("cnombre").ToString,
                                          MyData.Rows(i).Item("crif").ToString,
                                          MyData.Rows(i).Item("ctelefono").ToString,
                                          MyData.Rows(i).Item("cdireccion").ToString,
                                          My_Formati(Miafavor, DecTot, 1), My_Formati(miDeuda, DecTot, 1))
                Next
                If Lreports.Dbh.Rows.Count > 0 Then
                    resp = True
                End If
                ' Footer totals are computed only when the query returned rows. An empty result
                ' leaves the grid and footer from the previous report.
                SumaRepClientesAll()
            End If
            CN_Close(CoN)
            Return resp
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    Public Function Rep_ProveedoresCtasPorPagar_list(ByVal todos As Integer) As Boolean

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Function
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim consulta As String = "select buy_numerof, buy_fecha, buy_fechavence, buy_provnombre, buy_otrsaldoajustado, buy_pagado from lista_compras"
        Dim filtro As String = ""

        'todos es:
        '0 = incluye facturas no vencidas
        '1 = solo facturas vencidas
        If todos = 0 Then
            filtro = "  where buy_pagado < buy_otrsaldoajustado and Buy_conforma=1 and buy_doc<>1 order by buy_fecha Desc;"
        ElseIf todos = 1 Then
            filtro = "  where buy_pagado < buy_otrsaldoajustado and Buy_conforma=1 and buy_doc<>1 order by buy_fecha Desc;"
        End If
        Try
            MyCommand.CommandText = consulta & filtro
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Vencimiento")
            Lreports.Dbh.Columns.Add(1, "Emisión")
            ' Despite its header, this column receives the supplier name from buy_provnombre.
            Lreports.Dbh.Columns.Add(2, "Cliente")
            Lreports.Dbh.Columns.Add(3, "Deuda " & Mone.ToString)
            Lreports.Dbh.Columns.Add(4, "Documento")

            Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Dim z As Boolean = False

            For i As Integer = 0 To MyData.Rows.Count - 1
                Dim okvencida As Boolean = True
                If todos = 1 Then
                    okvencida = False
                    Dim fechvence As String = FechaFormatedCustomFromYMD(MyData.Rows(i).Item("buy_fechavence").ToString)
                    If IsDate(fechvence) Then
                        If CDate(fechvence) < CDate(EformatTime(Main.LblFecaja.Text)) Then 'factura vencida
                            okvencida = True
                        End If
                    End If
                End If
                ' Decimal separators are normalised by Reemplazardecimales before formatting, and
                ' the result is converted implicitly to Double.
                Dim mDeuda As Double = My_Formati(Reemplazardecimales(MyData.Rows(i).Item("buy_otrsaldoajustado").ToString), DecTot, 0)
                Dim mpagado As Double
                If IsNumeric(Reemplazardecimales(MyData.Rows(i).Item("Buy_pagado").ToString)) Then
                    mpagado = My_Formati(Reemplazardecimales(MyData.Rows(i).Item("Buy_pagado").ToString), DecTot, 0)
                Else
                    ' A paid value that is not numeric is treated as fully paid, so the row still
                    ' appears, with a balance of 0.
                    mpagado = mDeuda
                End If

                ' For example, an adjusted total of 1000 with 250 paid gives a balance of 750.
                Dim saldo As Double = My_Formati((mDeuda - mpagado), DecTot, 0)
                If okvencida = True Then
                    Lreports.Dbh.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(i).Item("buy_fechavence").ToString),
                                          FechaFormatedCustomFromYMD(MyData.Rows(i).Item("buy_fecha").ToString),
                                          MyData.Rows(i).Item("buy_provnombre").ToString,
                                          My_Formati(saldo, DecTot, 1),
                                          MyData.Rows(i).Item("buy_numerof").ToString)
                End If
            Next

            ' The result is True when at least one row passed the filters.
            CN_Close(CoN)

            If Lreports.Dbh.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

End Class
