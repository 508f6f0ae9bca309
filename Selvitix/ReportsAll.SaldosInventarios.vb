' ReportsAll builds inventory and sales reports by querying the database through the shared
' MyCommand, MyAdapter and MyData objects and filling the Lreports.Dbh grid for display. Each
' report opens the connection with ConectaLe, loads its rows, and closes CoN before returning or
' when an exception is caught. Rep_ProdCompuestos_ListVinculTo lists the combo links for one
' product code, adding names, departments and costs in two currencies.
' Rep_SaldosInventariosDiariosContinued shows daily inventory snapshots for a date range,
' optionally converted to another currency. Inf_EPrepareRangoFullEditado collects sales documents
' in a range, sorts them by date and feeds each one to EPrepareRangoFullEditadoComplemente, with a
' progress window across two phases.
Partial Public Class ReportsAll

    ''' <summary>
    ''' Returns True only when the query put at least one row in the grid. A failed connection or
    ''' any exception returns False.
    ''' </summary>
    Friend Function Rep_ProdCompuestos_ListVinculTo(ByVal Ncodel As String) As Boolean
        Dim myLineas As String
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If
        ' The grid is cleared before the query runs, so the final row count at the end of the
        ' method reflects only this call.
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        Lreports.Dbh.Columns.Add(0, "Codigo/Compuesto")
        Lreports.Dbh.Columns.Add(1, "Producto/Compuesto")
        Lreports.Dbh.Columns.Add(2, "Departamento/Compuesto")
        Lreports.Dbh.Columns.Add(3, "Codigo/Componente")
        Lreports.Dbh.Columns.Add(4, "Producto/Componente")
        Lreports.Dbh.Columns.Add(5, "Departamento/Componente")
        Lreports.Dbh.Columns.Add(6, "Tipo/Unidad")
        Lreports.Dbh.Columns.Add(7, "Cantidad")
        ' Columns 8 to 11 carry the cost in the base currency Mone and in the second currency
        ' Monex1. Their headers take the currency name so the report shows which is which.
        Lreports.Dbh.Columns.Add(8, "Costo Unitario " & Mone.ToString)
        Lreports.Dbh.Columns.Add("9", "Total Costo " & Mone.ToString)
        Lreports.Dbh.Columns.Add("10", "Costo Unitario " & Monex1.ToString)
        Lreports.Dbh.Columns.Add("11", "Total Costo " & Monex1.ToString)
        Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@pCodel", Ncodel)
        ' The parameter keeps Ncodel out of the SQL text. Every combosS row whose ccode2 equals it
        ' becomes one grid row.
        myLineas = "Select * FROM combosS where ccode2=@pCodel"
        MyCommand.CommandText = myLineas & ";"
        Dim r As Integer
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim Middle1 As Stock = New Stock
            If MyData.Rows.Count > 0 Then
                Lreports.BorrarAqui()
                For r = 0 To MyData.Rows.Count - 1
                    ' Only columns 0, 3, 4, 6 and 7 are filled from the database here. Columns 1,
                    ' 2 and 5 start empty and the four cost columns start at zero until the
                    ' enrichment loop below. cporc1 is turned into a Double and goes into the
                    ' Cantidad column.
                    Dim Mydb() As String = {MyData.Rows(r).Item("ccode1").ToString, "", "", MyData.Rows(r).Item("ccode2").ToString, MyData.Rows(r).Item("cdescribe").ToString, "", MyData.Rows(r).Item("cdepartamento").ToString, CDbl(Reemplazardecimales(MyData.Rows(r).Item("cporc1").ToString)), 0, 0, 0, 0}
                    Lreports.Dbh.Rows.Add(Mydb)
                Next
            End If
            ' The connection is closed once the rows are loaded. The loop below works only on grid
            ' cells and the lookup helpers.
            CN_Close(CoN)
            'pasar los datos
            For r = 0 To Lreports.Dbh.Rows.Count - 1
                ' Rows with an empty code in column 0 are skipped whole, so neither the combo nor
                ' the component is enriched and their costs stay at zero.
                If Lreports.Dbh.Item(0, r).Value <> "" Then
                    Dim DatosProd As String = RellenarDatosProducto(Lreports.Dbh.Item(0, r).Value)
                    Dim Mm() As String = Split(DatosProd, "|")
                    ' RellenarDatosProducto's result is split on "|". At least two pieces are
                    ' needed, piece 0 going to the name column and piece 1 to the department
                    ' column. With fewer pieces the existing cells are left untouched.
                    If UBound(Mm) > 0 Then
                        Lreports.Dbh.Item(1, r).Value = Mm(0)
                        Lreports.Dbh.Item(2, r).Value = Mm(1)
                    End If
                    DatosProd = RellenarDatosProducto(Lreports.Dbh.Item(3, r).Value)
                    Mm = Split(DatosProd, "|")
                    ' Costs are computed only when the component lookup returns two or more
                    ' pieces. Otherwise that row keeps the zero placeholders.
                    If UBound(Mm) > 0 Then
                        Lreports.Dbh.Item(4, r).Value = Mm(0)
                        Lreports.Dbh.Item(5, r).Value = Mm(1)
                        Dim cant As Double = 0
                        Dim Costo As Double = DevPcostoProducto(Lreports.Dbh.Item(3, r).Value)
                        ' A non-numeric quantity leaves cant at 0, which makes both totals 0. For
                        ' example, a unit cost of 10 and a quantity of 2.5 give a total of 25.
                        If IsNumeric(Lreports.Dbh.Item(7, r).Value) = True Then cant = CDbl(Lreports.Dbh.Item(7, r).Value)
                        Dim TotalCosto As Double = Costo * cant
                        'ahora calculamos las otras monedas 
                        Dim Costo2 As Double = PriceInDifMoneyDownS(Costo, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                        Dim TotalCosto2 As Double = PriceInDifMoneyDownS(TotalCosto, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                        Lreports.Dbh.Item(8, r).Value = My_Formati(Costo, DecTot, 1)
                        Lreports.Dbh.Item(9, r).Value = My_Formati(TotalCosto, DecTot, 1)
                        Lreports.Dbh.Item(10, r).Value = My_Formati(Costo2, DecTot, 1)
                        Lreports.Dbh.Item(11, r).Value = My_Formati(TotalCosto2, DecTot, 1)
                    End If
                End If
            Next
            If Lreports.Dbh.Rows.Count > 0 Then '*** muestra el resultado del informe ************
                Rep_ProdCompuestos_ListVinculTo = True
            Else
                Rep_ProdCompuestos_ListVinculTo = False
            End If
            ' Exit Function keeps the result set just above.
            Exit Function
        Catch ex As Exception
            CN_Close(CoN)
            Rep_ProdCompuestos_ListVinculTo = False
        End Try
    End Function

    ''' <summary>
    ''' If the connection fails, Exit Function returns the Boolean default, False. If the query
    ''' finds no rows, the grid is left as it was and False is returned.
    ''' </summary>
    Public Function Rep_SaldosInventariosDiariosContinued(ByVal fecha1 As String, ByVal fecha2 As String, ByVal Nmoneda As String) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Function
        End If
        ' Dashes become slashes before FechaFormatedYMD reformats the dates for the query
        ' parameters.
        fecha1 = Replace(fecha1, "-", "/")
        fecha2 = Replace(fecha2, "-", "/")
        ' BETWEEN includes both end dates. Rows come newest first because of Order By idate Desc.
        Dim Px1 As String = " idate BETWEEN @pFecha1 and @pFecha2"
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@pFecha1", FechaFormatedYMD(fecha1))
        MyCommand.Parameters.AddWithValue("@pFecha2", FechaFormatedYMD(fecha2))
        MyCommand.CommandText = "select idate, istarinv, istarinv_qty," & vbCrLf &
                                "ifinalinv, ifinalinv_qty,iininv, iininv_qty,ioutvinv, ioutvinv_qty,ioutajinv, ioutajinv_qty," & vbCrLf &
                                "iinprodinv, iinprodinv_qty,ioutprodinv, ioutprodinv_qty,isendsuc, isendsuc_qty, itasacambio from iestainvent where" & Px1 & " Order By idate Desc;"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim Dat As Boolean = False
            ' The grid's columns are rebuilt only when there is data. Quantity and amount columns
            ' alternate for each movement type, in the same order as the Rows.Add call below.
            If MyData.Rows.Count > 0 Then
                Dim r As Integer
                Lreports.Dbh.Columns.Clear()
                Lreports.Dbh.Rows.Clear()
                Lreports.Dbh.Columns.Add(0, "Fecha")
                Lreports.Dbh.Columns.Add(1, "Inv. Inicial")
                Lreports.Dbh.Columns.Add(2, "Tot. Inv. Inicial " & Nmoneda)
                Lreports.Dbh.Columns.Add(3, "Inv. Ingresos")
                Lreports.Dbh.Columns.Add(4, "Tot. Ingresos " & Nmoneda)
                Lreports.Dbh.Columns.Add(5, "Inv. Ingres. produc")
                Lreports.Dbh.Columns.Add(6, "Tot. Ingres. produc " & Nmoneda)
                Lreports.Dbh.Columns.Add(7, "Inv. Salidas Ventas")
                Lreports.Dbh.Columns.Add(8, "Tot. Salidas ventas " & Nmoneda)
                Lreports.Dbh.Columns.Add(9, "Inv. Salidas produc")
                Lreports.Dbh.Columns.Add(10, "Tot. Salidas produc " & Nmoneda)
                Lreports.Dbh.Columns.Add(11, "Inv. Ajustes")
                Lreports.Dbh.Columns.Add(12, "Tot. Ajustes " & Nmoneda)
                Lreports.Dbh.Columns.Add(13, "Inv. Enviado a Suc")
                Lreports.Dbh.Columns.Add(14, "Tot. Enviado a Suc " & Nmoneda)
                Lreports.Dbh.Columns.Add(15, "Inv. Final")
                Lreports.Dbh.Columns.Add(16, "Tot. Inv. Final " & Nmoneda)
                Lreports.Dbh.Columns.Add(17, "Tasa cambio del día " & Mone.ToString)
                Lreports.Dbh.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                For r = 0 To MyData.Rows.Count - 1
                    ' A NULL in any of these columns becomes an empty string, which CDbl cannot
                    ' convert. The exception then sends control to the Catch, and the whole report
                    ' returns False.
                    Dim Myistarinv As Double = CDbl(MyData.Rows(r).Item("istarinv").ToString) 'inventatio inicial
                    Dim Myistarinv_qty As Double = CDbl(MyData.Rows(r).Item("istarinv_qty").ToString)
                    Dim Myfinalinv As Double = CDbl(MyData.Rows(r).Item("ifinalinv").ToString) 'inventario final
                    Dim Myfinalinvty As Double = CDbl(MyData.Rows(r).Item("ifinalinv_qty").ToString)
                    Dim Myiininv As Double = CDbl(MyData.Rows(r).Item("iininv").ToString) ' ingreso de inventario  -------------------
                    Dim Myiininv_qty As Double = CDbl(MyData.Rows(r).Item("iininv_qty").ToString)
                    Dim MyoutVinv As Double = CDbl(MyData.Rows(r).Item("ioutvinv").ToString) ' salida de inventario salidavendes
                    Dim MyoutVinvty As Double = CDbl(MyData.Rows(r).Item("ioutvinv_qty").ToString)
                    Dim MyoutAjinv As Double = CDbl(MyData.Rows(r).Item("ioutajinv").ToString)
                    Dim MyoutAjinv_qty As Double = CDbl(MyData.Rows(r).Item("ioutajinv_qty").ToString)
                    Dim MyinProdinv As Double = CDbl(MyData.Rows(r).Item("iinprodinv").ToString) ' ingresos de produccion salen de inventario
                    Dim MyinProdinv_qty As Double = CDbl(MyData.Rows(r).Item("iinprodinv_qty").ToString)
                    Dim MyoutProdinv As Double = CDbl(MyData.Rows(r).Item("ioutprodinv").ToString)
                    Dim MyoutProdinv_qty As Double = CDbl(MyData.Rows(r).Item("ioutprodinv_qty").ToString)
                    Dim Myisendsuc As Double = CDbl(MyData.Rows(r).Item("isendsuc").ToString)
                    Dim Myisendsuc_qty As Double = CDbl(MyData.Rows(r).Item("isendsuc_qty").ToString)
                    Dim MyitasaCambio As Double = CDbl(MyData.Rows(r).Item("itasacambio").ToString)
                    ' Only monetary amounts are converted, dividing each by the rate stored for
                    ' that day. For example, an opening value of 1500 with a rate of 30 shows as
                    ' 50. Quantities are never converted.
                    If Nmoneda <> Mone.ToString Then
                        Dim cvtipo As Double = MyitasaCambio

                        ' A stored rate of 0 falls back to the current rate for Nmoneda. The rate
                        ' column still shows the stored value, not this fallback.
                        If cvtipo = 0 Then cvtipo = DevMonedaValorcambioInternaDBL(Nmoneda)
                        ' Zero amounts skip the division and formatting and stay at 0.
                        If Myistarinv <> 0 Then Myistarinv = My_Formati(Myistarinv / cvtipo, DecTot, 0)
                        If Myfinalinv <> 0 Then Myfinalinv = My_Formati(Myfinalinv / cvtipo, DecTot, 0)
                        If Myiininv <> 0 Then Myiininv = My_Formati(Myiininv / cvtipo, DecTot, 0)
                        If MyoutVinv <> 0 Then MyoutVinv = My_Formati(MyoutVinv / cvtipo, DecTot, 0)
                        If MyoutAjinv <> 0 Then MyoutAjinv = My_Formati(MyoutAjinv / cvtipo, DecTot, 0)
                        If MyinProdinv <> 0 Then MyinProdinv = My_Formati(MyinProdinv / cvtipo, DecTot, 0)
                        If MyoutProdinv <> 0 Then MyoutProdinv = My_Formati(MyoutProdinv / cvtipo, DecTot, 0)
                        If Myisendsuc <> 0 Then Myisendsuc = My_Formati(Myisendsuc / cvtipo, DecTot, 0)
                    End If
                    ' Quantities are formatted with 3 decimals before
                    ' FormatearTotalesenCantidades, and amounts use DecTot decimals.
                    Lreports.Dbh.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(r).Item("idate").ToString), FormatearTotalesenCantidades(My_Formati(Myistarinv_qty, 3, 0)), My_Formati(Myistarinv, DecTot, 1),
                                          FormatearTotalesenCantidades(My_Formati(Myiininv_qty, 3, 0)), My_Formati(Myiininv, DecTot, 1),
                                          FormatearTotalesenCantidades(My_Formati(MyinProdinv_qty, 3, 0)), My_Formati(MyinProdinv, DecTot, 1),
                                          FormatearTotalesenCantidades(My_Formati(MyoutVinvty, 3, 0)), My_Formati(MyoutVinv, DecTot, 1),
                                          FormatearTotalesenCantidades(My_Formati(MyoutProdinv_qty, 3, 0)), My_Formati(MyoutProdinv, DecTot, 1),
                                          FormatearTotalesenCantidades(My_Formati(MyoutAjinv_qty, 3, 0)), My_Formati(MyoutAjinv, DecTot, 1),
                                          FormatearTotalesenCantidades(My_Formati(Myisendsuc_qty, 3, 0)), My_Formati(Myisendsuc, DecTot, 1),
                                          FormatearTotalesenCantidades(My_Formati(Myfinalinvty, 3, 0)), My_Formati(Myfinalinv, DecTot, 1), My_Formati(MyitasaCambio, DecTot, 1))
                Next
                Dat = True
            End If
            CN_Close(CoN)
            Lreports.BorrarAqui()
            Return Dat
        Catch ex As Exception
            CN_Close(CoN)
            Rep_SaldosInventariosDiariosContinued = False
        End Try

    End Function


    ''' <summary>
    ''' Returns True only when EPrepareRangoFullEditadoComplemente reports at least one record found
    ''' across all documents. A failed connection, no matching sales or an exception returns False.
    ''' </summary>
    Friend Function Inf_EPrepareRangoFullEditado(ByVal fecha1 As String, ByVal fecha2 As String, ByVal MyOpcion1 As String, ByVal MyCriterio1 As String, ByVal shinforme As Short, ByVal idBusCriterio As Short, ByVal idconsulta As String, ByVal EltipoDocaBuscar As Short) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Function
        End If
        Dim balanceCRC As New DataSet("TestOne") 'ahora hay que insertar para el balance
        Dim rowa As DataTable = balanceCRC.Tables.Add("Temp")
        ' These columns, except ndate which holds a Date, are added without a type, so each holds
        ' its value as a String, including the discount.
        rowa.Columns.Add("ndate", GetType(Date))
        rowa.Columns.Add("ntipo")
        rowa.Columns.Add("npedid")
        rowa.Columns.Add("npdesc")
        Dim Px1 As String = "fdate BETWEEN @pFecha1 and @pFecha2"
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@pFecha1", FechaFormatedYMD(fecha1))
        MyCommand.Parameters.AddWithValue("@pFecha2", FechaFormatedYMD(fecha2))
        Dim Okdat As Boolean = False 'confirma que contiene datos el resultado del la consulta sql
        Dim PXextra As String = ""
        ' With an empty idconsulta there is no extra filter and all sales in the range are
        ' included.
        If idconsulta <> "" Then
            If idBusCriterio = 1 Then 'vendedor
                ' Val turns idconsulta into a number before it is joined into the SQL, so only its
                ' leading numeric value reaches the seller filter.
                PXextra = " and fidvende='" & Val(idconsulta) & "'"
            Else
                ' Dashes and dots are stripped from both the stored and the given tax id before
                ' comparing, so "J-12.345.678-9" matches "J123456789".
                PXextra = " and replace(replace(fclienterif,'-',''),'.','') =@pRif"
                MyCommand.Parameters.AddWithValue("@pRif", Trim(Replace(Replace(idconsulta, "-", ""), ".", "")))
            End If
        End If
        ' Documents whose client name is 'Anulado' are left out.
        MyCommand.CommandText = "select fpedid, fdate, ftipo, fpdesc from ventas where " & Px1 & PXextra & " and fclienten<>'Anulado' Order By fdate Desc;"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim r1 As Integer
                ' Phase 1 progress counts the fetched rows, one step per row copied into rowa.
                ReportPreparing.PreparaEntornoBar(MyData.Rows.Count, "Fase 1 de 2 - Recopilando los datos")
                ReportPreparing.Show()
                For r1 = 0 To MyData.Rows.Count - 1
                    Dim newd As DataRow = balanceCRC.Tables(0).NewRow
                    newd("ndate") = CDate(FechaFormatedCustomFromYMD(MyData.Rows(r1).Item("fdate").ToString))
                    newd("ntipo") = MyData.Rows(r1).Item("ftipo").ToString
                    newd("npedid") = MyData.Rows(r1).Item("fpedid").ToString
                    newd("npdesc") = CDbl(MyData.Rows(r1).Item("fpdesc").ToString)
                    balanceCRC.Tables(0).Rows.Add(newd)
                    ReportPreparing.ProgresoBar(r1)
                Next
            End If
            ' MyData is emptied once its rows are copied. From here on, only rowa is used.
            MyData.Rows.Clear()
            CN_Close(CoN)

            ' Okdat stays False when no rows were copied, and the method then returns False below.
            If rowa.Rows.Count > 0 Then Okdat = True
        Catch ex As Exception
            CN_Close(CoN)
            ' The progress window opened in phase 1 is closed here, because the method leaves
            ' before the Terminar call at the end.
            ReportPreparing.Terminar()
            Inf_EPrepareRangoFullEditado = False
            Exit Function
        End Try

        If Okdat = False Then
            Return False
        End If
        Dim RegFound As Integer
        ' prepara el gridview para imprimir los datos
        PreparaVirtualGrid(16)
        Dim numberRows As Integer = rowa.Rows.Count
        Dim BdaF() As DataRow
        ' An empty filter keeps every row, and the sort processes documents oldest first, while
        ' the SQL returned them newest first.
        BdaF = rowa.Select("", "ndate asc")
        ReportPreparing.PreparaEntornoBar(numberRows, "Fase 2 de 2 - Incluyendo los datos")
        ' numberRows is lowered by one so the inclusive For loop covers indexes 0 to count - 1.
        numberRows = numberRows - 1
        Dim m1 As Integer
        For m1 = 0 To numberRows
            ' Positions follow the column order set when rowa was built: 0 ndate, 1 ntipo, 2
            ' npedid, 3 npdesc.
            Dim tipo As Integer = Val(BdaF(m1).Item(2))
            Dim Ndoc As String = BdaF(m1).Item(0)
            Dim Fdoc As String = BdaF(m1).Item(1)
            Dim Desc1 As Double = BdaF(m1).Item(3)
            Dim shOpV As Integer = 0
            Dim shextra As Integer = 0
            ' shinforme picks the pair passed on: 0 gives (0,0), 1 gives (1,0), 2 gives (0,1), 4
            ' gives (0,2) and 5 gives (5,0). Any other value, such as 3, keeps both at 0.
            If shinforme = 0 Then
                shOpV = 0
                shextra = 0
            ElseIf shinforme = 1 Then 'vendedor
                shOpV = 1
                shextra = 0
            ElseIf shinforme = 2 Then 'otrosgastos
                shOpV = 0
                shextra = 1
            ElseIf shinforme = 4 Then
                shOpV = 0
                shextra = 2
            ElseIf shinforme = 5 Then 'detasjustados
                shOpV = 5
                ' 0= formato2 es por defecto
                shextra = 0
            End If
            ' Each call adds its own count to RegFound, and the total decides whether the closing
            ' call runs.
            RegFound = RegFound + EPrepareRangoFullEditadoComplemente(tipo, Fdoc, Ndoc, shOpV, shextra, Desc1, False, EltipoDocaBuscar)
            ReportPreparing.ProgresoBar(m1)
        Next
        ' The progress window closes before the final call, whatever RegFound holds.
        ReportPreparing.Terminar()
        If RegFound > 0 Then
            Dim ShOpV2 As Integer = 0
            Dim shextra As Integer = 0
            If shinforme = 0 Then
                ShOpV2 = 0
                shextra = 0
            ElseIf shinforme = 1 Then 'vendedor
                ShOpV2 = 1
                shextra = 0
            ElseIf shinforme = 2 Then 'otrosgastos
                ShOpV2 = 0
                shextra = 1
            ElseIf shinforme = 4 Then
                ShOpV2 = 0
                shextra = 2
            ElseIf shinforme = 5 Then 'detasjustados
                ShOpV2 = 5
                ' 0= formato2 es por defecto
                shextra = 0
            End If
            ' The closing call passes empty document fields, a zero discount and True as the
            ' seventh argument. It uses the same shinforme mapping as the loop, so it runs with
            ' the same pair of options.
            EPrepareRangoFullEditadoComplemente("", "", "", ShOpV2, shextra, 0, True, EltipoDocaBuscar)
            Inf_EPrepareRangoFullEditado = True
        Else
            Inf_EPrepareRangoFullEditado = False
        End If

    End Function



End Class
