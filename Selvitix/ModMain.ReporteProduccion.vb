' Builds tab-separated report files under the company's Data folder. One report covers products
' involved in production, one covers services, and one gives today's sales per department, brand,
' supplier or line. Each function connects through ConectaLe. It then runs a query through the
' shared MyCommand and MyAdapter into the shared MyData table and writes one PrintLine per row or
' group to file number 1. Because the connection CoN, the command, the adapter, the table and file
' number 1 are all module-wide, these functions must not run concurrently or nest. Each returns
' True when its file was written and False on a connection or processing error.
Partial Module ModMain

    '*****************
    Friend Function ReportedeProduccionInventarios(ByVal nfile As String) As Boolean
        Dim FileRes As String = ""
        Dim Lineareporte As New System.Text.StringBuilder
        Dim Xs As Integer = 0
        Dim nReg As Integer = 0

        ' Without a connection nothing is written and no file is created or truncated.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If

        ' The output path is RutaMain, EmpFolder, "Data\", the prefix, nfile and ".Res". For
        ' example, nfile "5" gives ...Data\fPRDcc-IN5.Res.
        FileRes = RutaMain.ToString & EmpFolder & "Data\" & "fPRDcc-IN" & nfile & ".Res"

        ' A new DataTable is needed because Fill appends, and rows from a previous report would
        ' otherwise be repeated.
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Only products with a nonzero in-production, produced or production-input quantity are
        ' selected, sorted by description.
        MyCommand.CommandText = "select pcode,pmedida,preferencia, pdescribe, pdepaid, pdepartamento, plinid, psublinea, pmarid, pmarca, pproid, pproveedor, piva, pcosto, pexiste, pden, pdeposito1, pdeposito2, pdeposito3, pcomprometido, papartado, pproduce, pcostoxuniini, pinventarioinicial, pcostoinventi, pentradasx, ptotalentradas, psalidasx, ptotalsalidas, pajustadox, ptotalajustado, pproducido, ptotalproducido, pinproduce, ptotinproduce, pcomision FROM productos where pproduce >0 or pproducido >0 or pinproduce >0 order by pdescribe ASC"
        MyAdapter.SelectCommand = MyCommand

        Try
            MyAdapter.Fill(MyData)

            ' OpenMode.Output creates or truncates the file, so a query with no matching rows
            ' still leaves an empty report file.
            FileOpen(1, FileRes, OpenMode.Output)
            If MyData.Rows.Count > 0 Then
                nReg = MyData.Rows.Count - 1
                For Xs = 0 To nReg
                    ' The builder is reused, so it is emptied before each product's line.
                    Lineareporte.Length = 0

                    ' The line opens with code, description, department id and name, supplier id
                    ' and name, and the tax name looked up from the numeric tax code.
                    Lineareporte.Append(MyData.Rows(Xs).Item("pcode").ToString & vbTab & MyData.Rows(Xs).Item("pdescribe").ToString & vbTab & MyData.Rows(Xs).Item("pdepaid").ToString & vbTab & MyData.Rows(Xs).Item("pdepartamento").ToString & vbTab)
                    Lineareporte.Append(MyData.Rows(Xs).Item("pproid").ToString & vbTab & MyData.Rows(Xs).Item("pproveedor").ToString & vbTab & DevTaxNameSTR(Val(MyData.Rows(Xs).Item("piva").ToString)) & vbTab)

                    ' The unit type sets, through DevFormatoUnidadINT, how many decimals each
                    ' quantity below is rounded to.
                    Dim TipoUnidadF As String = MyData.Rows(Xs).Item("pmedida").ToString
                    Dim CantidaPUni As Double = 0
                    Dim CantidaPCto As Double = 0

                    '    *********************** INVENTARIO NICIAL
                    If Reemplazardecimales(MyData.Rows(Xs).Item("pinventarioinicial").ToString) > 0 Then
                        ' The unit cost of the initial inventory is total cost divided by
                        ' quantity, e.g. 200 / 8 = 25. The guard above makes a zero or negative
                        ' quantity report 0 instead of dividing.
                        CantidaPUni = My_Formati(Reemplazardecimales(MyData.Rows(Xs).Item("pcostoinventi").ToString) / Reemplazardecimales(MyData.Rows(Xs).Item("pinventarioinicial").ToString), DecTot)
                    Else
                        CantidaPUni = 0
                    End If
                    ' The initial-inventory block has three columns: quantity, total cost and unit
                    ' cost.
                    Lineareporte.Append(Reemplazardecimales(MyData.Rows(Xs).Item("pinventarioinicial").ToString) & vbTab & My_Formati(Reemplazardecimales(MyData.Rows(Xs).Item("pcostoinventi").ToString), DecTot) & vbTab & CantidaPUni & vbTab)

                    '    *********************** CANTIDAD MAS CARO
                    ' ************* EN PRODUCCION
                    CantidaPUni = My_Formati(Reemplazardecimales(MyData.Rows(Xs).Item("pproduce").ToString), DevFormatoUnidadINT(TipoUnidadF))
                    ' The in-production value is computed as current cost times the rounded
                    ' quantity, not read from a stored total.
                    CantidaPCto = Reemplazardecimales(MyData.Rows(Xs).Item("pcosto").ToString) * CantidaPUni

                    Lineareporte.Append(CantidaPUni & vbTab & My_Formati(CantidaPCto, DecTot) & vbTab)

                    ' ************* PRODUCIDO
                    CantidaPUni = My_Formati(Reemplazardecimales(MyData.Rows(Xs).Item("pproducido").ToString), DevFormatoUnidadINT(TipoUnidadF))
                    ' Unlike the in-production block, the produced block uses the stored total
                    ' ptotalproducido as its cost.
                    CantidaPCto = Reemplazardecimales(MyData.Rows(Xs).Item("ptotalproducido").ToString)
                    Lineareporte.Append(CantidaPUni & vbTab & My_Formati(CantidaPCto, DecTot) & vbTab)

                    ' ************* IN PRODUCCION
                    CantidaPUni = My_Formati(Reemplazardecimales(MyData.Rows(Xs).Item("pinproduce").ToString), DevFormatoUnidadINT(TipoUnidadF))
                    CantidaPCto = Reemplazardecimales(MyData.Rows(Xs).Item("ptotinproduce").ToString)
                    Lineareporte.Append(CantidaPUni & vbTab & My_Formati(CantidaPCto, DecTot) & vbTab)

                    ' ************* ENTRADAS - IN PRODUCCION
                    CantidaPUni = My_Formati(Reemplazardecimales(MyData.Rows(Xs).Item("pentradasx").ToString) - Reemplazardecimales(MyData.Rows(Xs).Item("pinproduce").ToString), DevFormatoUnidadINT(TipoUnidadF))
                    CantidaPCto = Reemplazardecimales(MyData.Rows(Xs).Item("ptotalentradas").ToString) - Reemplazardecimales(MyData.Rows(Xs).Item("ptotinproduce").ToString)
                    If CantidaPUni < 0 Then CantidaPUni = 0
                    If CantidaPCto < 0 Then CantidaPCto = 0

                    Lineareporte.Append(CantidaPUni & vbTab & My_Formati(CantidaPCto, DecTot) & vbTab)

                    ' *********************** SALIDAS
                    CantidaPUni = My_Formati(Reemplazardecimales(MyData.Rows(Xs).Item("psalidasx").ToString), DevFormatoUnidadINT(TipoUnidadF))
                    ' The outgoing cost multiplies the raw, unrounded quantity by cost while the
                    ' quantity column is rounded. The stored ptotalsalidas follows as a third
                    ' column in this block.
                    CantidaPCto = Reemplazardecimales(MyData.Rows(Xs).Item("psalidasx").ToString) * Reemplazardecimales(MyData.Rows(Xs).Item("pcosto").ToString)
                    Lineareporte.Append(CantidaPUni & vbTab & My_Formati(CantidaPCto, DecTot) & vbTab & CDbl(Reemplazardecimales(MyData.Rows(Xs).Item("ptotalsalidas").ToString)) & vbTab)

                    ' *********************** AJUSTADO
                    CantidaPUni = My_Formati(Reemplazardecimales(MyData.Rows(Xs).Item("pajustadox").ToString), DevFormatoUnidadINT(TipoUnidadF))
                    CantidaPCto = Reemplazardecimales(MyData.Rows(Xs).Item("ptotalajustado").ToString)
                    Lineareporte.Append(CantidaPUni & vbTab & My_Formati(CantidaPCto, DecTot) & vbTab)

                    ' *********************** EXISTENCIAS
                    CantidaPUni = CDbl(Reemplazardecimales(MyData.Rows(Xs).Item("pexiste").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(Xs).Item("pdeposito1").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(Xs).Item("pdeposito2").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(Xs).Item("pdeposito3").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(Xs).Item("pcomprometido").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(Xs).Item("papartado").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(Xs).Item("pproduce").ToString))
                    ' The existence value is that total times the current unit cost.
                    CantidaPCto = Reemplazardecimales(MyData.Rows(Xs).Item("pcosto").ToString) * CantidaPUni

                    ' The line ends with existence and its value, the pden flag, line id, subline,
                    ' brand id and name, reference and commission. That makes every product line a
                    ' fixed tab-separated layout.
                    Lineareporte.Append(CantidaPUni & vbTab & My_Formati(CantidaPCto, DecTot) & vbTab & Val(MyData.Rows(Xs).Item("pden").ToString) & vbTab & MyData.Rows(Xs).Item("plinid").ToString & vbTab & MyData.Rows(Xs).Item("psublinea").ToString & vbTab & MyData.Rows(Xs).Item("pmarid").ToString & vbTab & MyData.Rows(Xs).Item("pmarca").ToString & vbTab & MyData.Rows(Xs).Item("preferencia").ToString & vbTab & CDbl(Reemplazardecimales(MyData.Rows(Xs).Item("pcomision").ToString)))

                    PrintLine(1, Lineareporte.ToString)
                Next Xs
            End If
            ' The connection is closed as soon as the rows are read, before the file is closed.
            CN_Close(CoN)

            FileClose(1)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            FileClose(1)
            ' On any error the failure is logged with its message under a production-report
            ' caption and the function reports False.
            Errores_locales(Err.Number, ex.Message, "Generando reporte de inventario")
            Return False
        Finally
            ' Finally runs after both the success Return and the Catch, so on every path the
            ' connection and file cleanup run a second time.
            CN_Close(CoN)
            FileClose(1)
        End Try
    End Function

    '*****************
    Friend Function ReportedeServicios(ByVal nfile As String) As Boolean
        Dim FileRes As String = ""
        Dim Lineareporte As New System.Text.StringBuilder
        Dim Xs As Integer = 0
        Dim nReg As Integer = 0

        ' The services report uses the prefix "fS-IN" with the same folder and ".Res" layout as
        ' the production report.
        FileRes = RutaMain.ToString & EmpFolder & "Data\" & "fS-IN" & nfile & ".Res"


        ' Exit Function leaves the Boolean result at its default, so a failed connection returns
        ' False with no file written.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Function
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Every service is listed with no filter, sorted by description.
        MyCommand.CommandText = "select scode, sdescribe, sextras, scosto, ssalidasx, stotalsalidas, scomision, siva, smoneydif FROM servicios order by sdescribe ASC"
        MyAdapter.SelectCommand = MyCommand
        Dim Ventatotal As Double = 0
        Dim ValorIva As Double = 0
        Try
            MyAdapter.Fill(MyData)
            FileOpen(1, FileRes, OpenMode.Output)

            If MyData.Rows.Count > 0 Then
                nReg = MyData.Rows.Count - 1
                For Xs = 0 To nReg
                    Lineareporte.Length = 0

                    '  calculo
                    Ventatotal = My_Formati(Reemplazardecimales(MyData.Rows(Xs).Item("stotalsalidas").ToString), DecTot)
                    ' The tax rate is resolved in two steps: numeric tax code to tax name, then
                    ' tax name to its current percentage.
                    ValorIva = DevTaxNowValorDbl(DevTaxNameSTR(Val(MyData.Rows(Xs).Item("siva").ToString)))
                    ' The tax amount is sales times rate over 100, e.g. 250 × 16 / 100 = 40,
                    ' rounded to DecTot decimals.
                    Dim ValorIvamoney As Double = My_Formati(Ventatotal * Format(ValorIva, "00.00") / 100, DecTot)
                    ' Columns are code, description, extras, unit cost, quantity to 3 decimals,
                    ' and cost times quantity. They are followed by total sales, tax amount and
                    ' smoneydif read through Val.
                    Lineareporte.Append(MyData.Rows(Xs).Item("scode").ToString & vbTab & MyData.Rows(Xs).Item("sdescribe").ToString & vbTab & MyData.Rows(Xs).Item("sextras").ToString & vbTab & My_Formati(Reemplazardecimales(MyData.Rows(Xs).Item("scosto").ToString), DecTot) & vbTab & My_Formati(Reemplazardecimales(MyData.Rows(Xs).Item("ssalidasx").ToString), 3) & vbTab & My_Formati(Reemplazardecimales(MyData.Rows(Xs).Item("scosto").ToString) * Reemplazardecimales(MyData.Rows(Xs).Item("ssalidasx").ToString), DecTot) & vbTab & Ventatotal & vbTab & ValorIvamoney & vbTab & Val(MyData.Rows(Xs).Item("smoneydif").ToString))

                    PrintLine(1, Lineareporte.ToString)
                Next Xs
            End If
            CN_Close(CoN)

            FileClose(1)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            FileClose(1)
            Errores_locales(Err.Number, ex.Message, "Generando reporte de Servicios")
            Return False
        Finally
            CN_Close(CoN)
            FileClose(1)
        End Try
    End Function
    'punto fMMM-RCX punto Fppp-srx   fDDS-UBX fDDD-SAX
    '******************************************
    Friend Function ReportePorDepartDiario(ByVal nfile As String, ByVal hp1 As Short) As Boolean
        Dim FileRes As String = ""
        Dim Lineareporte As New System.Text.StringBuilder
        Dim nReg As Integer = 0
        Dim Xs As Integer = 0

        Dim Xsch As Integer = 0
        Dim TotalIhoy As Double = 0
        Dim CostoTotalhoy As Double = 0
        Dim TotalShoy As Double = 0
        Dim phoys As Double = 0
        Dim VentaTotalSHoy As Double = 0
        Dim CostoTotalSHoy As Double = 0
        Dim ValorIvaSHoy As Double = 0

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN

        ' TxtLinea stays 0 when hp1 is 0 or any value not handled below, so the mlinea query then
        ' asks for ltipolinea 0.
        Dim TxtLinea As Short = 0
        Dim NombreDAU As String
        Dim NombreDCX As String
        ' hp1 picks the grouping. 2 reads suppliers; 1, 3 and 4 read mlinea with line types 3, 1
        ' and 2. Other values read mlinea with type 0.
        If hp1 = 2 Then
            MyCommand.CommandText = "select sproid, snombre from proveedores order by snombre ASC"
            ' NombreDAU and NombreDCX hold the column names for the group code and name, so the
            ' fill loop below works for either source table.
            NombreDAU = "sproid"
            NombreDCX = "snombre"
        Else
            If hp1 = 1 Then
                TxtLinea = 3
            ElseIf hp1 = 3 Then
                TxtLinea = 1
            ElseIf hp1 = 4 Then
                TxtLinea = 2
            End If
            MyCommand.CommandText = "select lcodigo,llinea from mlinea where ltipolinea=" & TxtLinea & " order by llinea ASC"
            NombreDAU = "lcodigo"
            NombreDCX = "llinea"
        End If

        ' Each array row holds a group code and name. The third column is never filled.
        Dim VtAMxI(0, 2) As String
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                nReg = MyData.Rows.Count
                ' ReDim with upper bound nReg gives nReg + 1 rows, one spare slot past the last
                ' group.
                ReDim VtAMxI(nReg, 2)

                For Xs = 0 To nReg - 1
                    VtAMxI(Xs, 0) = MyData.Rows(Xs).Item(NombreDAU).ToString
                    VtAMxI(Xs, 1) = MyData.Rows(Xs).Item(NombreDCX).ToString
                Next Xs
                ' Xsch becomes the group count and serves as the inclusive upper bound of the
                ' product loop, so that loop also visits the spare slot.
                Xsch = nReg

                If hp1 = 0 Then
                    ' In the department report the spare slot gets code "0", so products with
                    ' department 0 are also reported. In other reports the slot stays Nothing.
                    VtAMxI(Xsch, 0) = "0"
                End If

            End If
            CN_Close(CoN)

            ' No groups means no report: False is returned before any file is opened.
            If Xsch = 0 Then Return False
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

        ' The "fDDD-SAX" prefix is the default, kept for hp1 0 and 4. hp1 values 1, 2 and 3
        ' replace it below.
        FileRes = RutaMain.ToString & EmpFolder & "Data\" & "fDDD-SAX" & nfile & ".Res"
        If hp1 = 1 Then
            ' 1   MarcasHoy
            FileRes = RutaMain.ToString & EmpFolder & "Data\" & "fMMM-RCX" & nfile & ".Res"
        ElseIf hp1 = 2 Then
            'revision 15/02/2016   PorproveedorHoy
            FileRes = RutaMain.ToString & EmpFolder & "Data\" & "fPPP-SRX" & nfile & ".Res"
        ElseIf hp1 = 3 Then
            ' 3   LineasHoy
            FileRes = RutaMain.ToString & EmpFolder & "Data\" & "fDDS-UBX" & nfile & ".Res"
        End If

        ' The output file is opened only after the group list is known to be non-empty.
        FileOpen(1, FileRes, OpenMode.Output)

        ' The group query closed the connection, so it is reopened for the per-group product
        ' queries. On failure the already truncated file is closed empty.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            FileClose(1)
            Return False
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN

        Try

            ' Xsch is inclusive, so the spare slot after the last group is processed too.
            For Xs = 0 To Xsch

                If hp1 = 1 Then
                    ' The product filter column follows hp1: brand for 1, supplier for 2, line for
                    ' 3, and department for every other value, 4 included. Only products with a
                    ' positive phoy are read.
                    MyCommand.CommandText = "select phoy, ptotalhoy, pcosto, piva, pden FROM productos where pmarid=@codigo and phoy > 0"
                ElseIf hp1 = 2 Then
                    MyCommand.CommandText = "select phoy, ptotalhoy, pcosto, piva, pden FROM productos where pproid=@codigo and phoy > 0"
                ElseIf hp1 = 3 Then
                    MyCommand.CommandText = "select phoy, ptotalhoy, pcosto, piva, pden FROM productos where plinid=@codigo and phoy > 0"
                Else
                    MyCommand.CommandText = "select phoy, ptotalhoy, pcosto, piva, pden FROM productos where pdepaid=@codigo and phoy > 0"
                End If
                ' The single @codigo parameter is cleared before being re-added, since the command
                ' object is reused for each group.
                MyCommand.Parameters.Clear()
                ' If() turns an unset code, such as the spare slot outside the department report,
                ' into an empty string.
                MyCommand.Parameters.AddWithValue("@codigo", If(VtAMxI(Xs, 0), ""))

                MyAdapter.SelectCommand = MyCommand
                Try
                    ' Fill appends to MyData, which is why the table is cleared after each group.
                    MyAdapter.Fill(MyData)
                    If MyData.Rows.Count > 0 Then
                        Lineareporte.Length = 0
                        Dim devoluc As String = ""
                        For y = 0 To MyData.Rows.Count - 1
                            ' Non-numeric today quantities are skipped rather than failing the
                            ' group.
                            If IsNumeric(MyData.Rows(y).Item("phoy").ToString) Then
                                phoys += My_Formati(Reemplazardecimales(MyData.Rows(y).Item("phoy").ToString), DecTot)
                            End If

                            If IsNumeric(MyData.Rows(y).Item("ptotalhoy").ToString) Then
                                ' Each product's sales total is taken on its own and added to the
                                ' group total below.
                                TotalIhoy = My_Formati(Reemplazardecimales(MyData.Rows(y).Item("ptotalhoy").ToString), DecTot)
                            Else
                                TotalIhoy = 0
                            End If

                            If IsNumeric(MyData.Rows(y).Item("pcosto").ToString) Then
                                ' Cost is today's quantity times unit cost, e.g. 3 × 12.5 = 37.5.
                                CostoTotalhoy = My_Formati(Reemplazardecimales(MyData.Rows(y).Item("phoy").ToString) * Reemplazardecimales(MyData.Rows(y).Item("pcosto").ToString), DecTot)
                            Else
                                CostoTotalhoy = 0
                            End If
                            ' Products flagged with pden = 1 contribute no cost.
                            If Val(MyData.Rows(y).Item("pden").ToString) = 1 Then
                                ' producto devoluvion
                                CostoTotalhoy = 0
                            End If
                            '  calculo
                            Dim ValorIva As Double = DevTaxNowValorDbl(DevTaxNameSTR(Val(MyData.Rows(y).Item("piva").ToString)))
                            VentaTotalSHoy += TotalIhoy
                            CostoTotalSHoy += CostoTotalhoy
                            ' Tax is computed per product from its own rate, e.g. 100 sold at 16
                            ' gives 16, and then summed.
                            ValorIvaSHoy += My_Formati((TotalIhoy * Format(ValorIva, "00.00") / 100), DecTot)
                        Next y
                        '    ******
                        ' One line per group that sold today: code, name, quantity to 3 decimals,
                        ' sales, cost, tax. Groups with no matching products print nothing.
                        PrintLine(1, VtAMxI(Xs, 0) & vbTab & VtAMxI(Xs, 1) & vbTab & My_Formati(phoys, 3) & vbTab & My_Formati(VentaTotalSHoy, DecTot) & vbTab & My_Formati(CostoTotalSHoy, DecTot) & vbTab & My_Formati(ValorIvaSHoy, DecTot))
                    End If
                Catch ex As Exception
                End Try
                ' *************
                ' The group's rows and totals are cleared after an error too.
                MyData.Rows.Clear()
                ' The group accumulators are zeroed so the next group starts fresh.
                phoys = 0
                VentaTotalSHoy = 0
                CostoTotalSHoy = 0
                ValorIvaSHoy = 0
            Next Xs
            ' The parameter is removed so the command is left without @codigo for later reuse.
            MyCommand.Parameters.Clear()

            CN_Close(CoN)
            ' Quantity, sales and cost are zeroed before the services pass. The tax sum is already
            ' zero from the last group's reset.
            phoys = 0
            VentaTotalSHoy = 0
            CostoTotalSHoy = 0

            ' The services total line is added only to the department report.
            If hp1 = 0 Then
                ' ********** SERVICIOS
                If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = True Then
                    MyData = New DataTable
                    MyCommand.Connection = CoN
                    ' Only services sold today, with shoy above zero, are read.
                    MyCommand.CommandText = "select shoy, stotalhoy, scosto, siva FROM servicios where shoy > 0"
                    MyAdapter.SelectCommand = MyCommand
                    Try
                        MyAdapter.Fill(MyData)
                        If MyData.Rows.Count > 0 Then

                            For y = 0 To MyData.Rows.Count - 1
                                If IsNumeric(MyData.Rows(y).Item("shoy").ToString) Then
                                    ' Service quantities, sales, cost and tax are summed into a
                                    ' single line rather than one per service.
                                    phoys += My_Formati(Reemplazardecimales(MyData.Rows(y).Item("shoy").ToString), DecTot)
                                End If

                                If IsNumeric(MyData.Rows(y).Item("stotalhoy").ToString) Then
                                    TotalShoy = My_Formati(Reemplazardecimales(MyData.Rows(y).Item("stotalhoy").ToString), DecTot)
                                Else
                                    TotalShoy = 0
                                End If
                                VentaTotalSHoy += TotalShoy

                                If IsNumeric(MyData.Rows(y).Item("scosto").ToString) Then
                                    ' Service cost is added only when scosto is numeric, computed
                                    ' as quantity times unit cost.
                                    CostoTotalSHoy += My_Formati(Reemplazardecimales(MyData.Rows(y).Item("shoy").ToString) * Reemplazardecimales(MyData.Rows(y).Item("scosto").ToString), DecTot)
                                End If
                                ' ******************************************
                                Dim ValorIva As Double = DevTaxNowValorDbl(DevTaxNameSTR(Val(MyData.Rows(y).Item("siva").ToString)))
                                ' Tax per service follows the same rate lookup and percentage rule
                                ' as for products.
                                ValorIvaSHoy += My_Formati(TotalShoy * Format(ValorIva, "00.00") / 100, DecTot)
                            Next y

                            ' The rows are cleared so the shared table is empty for later use.
                            MyData.Rows.Clear()

                            '    ******
                            PrintLine(1, 0 & vbTab & "Servicios" & vbTab & My_Formati(phoys, 3) & vbTab & My_Formati(VentaTotalSHoy, DecTot) & vbTab & My_Formati(CostoTotalSHoy, DecTot) & vbTab & My_Formati(ValorIvaSHoy, DecTot))

                            '*************************
                            phoys = 0
                            ' The service accumulators are reset after the line is written.
                            VentaTotalSHoy = 0
                            CostoTotalSHoy = 0

                        End If
                        ' The connection is closed whether or not any services were sold.
                        CN_Close(CoN)
                    Catch ex As Exception
                        ' Errors in the services pass are swallowed after closing the connection,
                        ' so the report is still returned as written.
                        CN_Close(CoN)
                    End Try

                End If
                ' ****************************** AGREGAR SERVICIOS

                Dim PcDF_res As String = ""
                ' nfile doubles as an optional date. The caption Main.LblFecaja supplies the
                ' default date.
                Dim PcInifin As String = nfile
                Dim cDx As Date = Main.LblFecaja.Text
                ' If nfile parses as a date, it replaces the caption's date.
                If IsDate(PcInifin) = True Then cDx = nfile

                ' Two keys are built from the chosen date: month and year as two-digit month,
                ' hyphen, year (e.g. month 3 gives "03-" and the year), and the full
                ' day/month/year string.
                PcDF_res = Format(cDx.Month, "00") & "-" & cDx.Year
                PcInifin = Format(cDx.Day, "00") & "/" & Format(cDx.Month, "00") & "/" & cDx.Year
                ' The line returned for these keys is appended to the department report only when
                ' it is not empty.
                Dim datosresult As String = ObtieneLineaCTRLSDeparta(PcDF_res, PcInifin, 0)

                If datosresult <> "" Then PrintLine(1, datosresult)

            End If

            ' The file is closed here on success. The connection was already closed after the
            ' group loop or the services pass.
            FileClose(1)
            Return True
        Catch ex As Exception
            ' An error outside the per-group handler closes the file and connection, logs the
            ' failure and returns False, leaving a partly written report.
            FileClose(1)
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Generando reporte por departamentos diarios")
            Return False
        End Try
    End Function

End Module
