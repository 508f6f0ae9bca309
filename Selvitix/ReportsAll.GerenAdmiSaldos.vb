' Builds two report views in the shared Lreports grid. The first function fills a three-column
' management summary for one day or one month. It has a sales section split into cash and credit,
' an inventory cost section, and an expenses section, and each amount is shown in Mone and
' converted to Monex1. Each section opens its own connection through ConectaLe, reuses the shared
' MyCommand, MyAdapter and MyData, and calls CN_Close before the next section starts. The second
' function loads a tab-separated file into a 17-column grid, optionally keeping only one date, and
' then calls SumaConsPropios.
Imports System.IO
Imports System.Text
Imports MySql.Data.MySqlClient

Partial Public Class ReportsAll
    ''' <summary>
    ''' ntipo 0 selects month mode, and any other value reports only the given day. The function
    ''' returns True once the grid is built, even when sections only show error rows.
    ''' </summary>
    Public Function Inf_PreparaGerenAdmiSaldos(ntipo As Int16, idate As String) As Boolean
        ' Exit Function leaves the default Boolean False, so the caller can tell a bad date apart
        ' from a built report.
        If Not IsDate(idate) Then Exit Function
        Dim ndat_Des As Date = CDate(idate), ndat_Has As Date = ndat_Des
        ' In month mode the range is widened with Inicio_del_Mes and Fin_del_Mes, then capped at
        ' the cashier date in Main.LblFecaja. If the month end falls after that date, the range
        ' stops at it. Outside month mode both bounds equal the parsed date, so each BETWEEN
        ' matches a single day.
        If ntipo = 0 Then
            ndat_Des = Inicio_del_Mes(ndat_Des)
            ndat_Has = Fin_del_Mes(ndat_Des)
            If ndat_Has > CDate(Main.LblFecaja.Text) Then ndat_Has = CDate(Main.LblFecaja.Text)
        End If
        ' The columns are rebuilt from scratch, so a previous report's layout, such as the 17
        ' columns of Rep_ConsumosPropios, never carries over.
        Lreports.BorrarAqui()
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        Lreports.Dbh.Columns.Add(0, "Descripción")
        Lreports.Dbh.Columns.Add(1, "Total en " + Mone.ToString)
        Lreports.Dbh.Columns.Add(2, "Total en " + Monex1.ToString)
        Lreports.Dbh.Columns(0).Width = 300
        Lreports.Dbh.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Rows.Clear()
        Lreports.Dbh.Rows.Add("VENTAS", "", "")
        ' RowCount - 1 is the index of the header row just added, so only that row is shaded as a
        ' section title.
        ColorearUnaLinea(Lreports.Dbh, Lreports.Dbh.RowCount - 1, Color.LightGray)
        ' If the connection fails, the VENTAS header stays with nothing under it and no message is
        ' added.
        If (ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal)) Then
            Try
                Dim ndates1 As String = "fdate BETWEEN @fdesde and @fhasta"
                MyData = New DataTable
                MyCommand.Connection = CoN
                MyCommand.CommandText = "select ftipo,fcondicion,fexento,fbase1,fbase2,fbase3,fbase4,fcobros,fameri from ventas where " & ndates1 & " Order By fdate asc;"
                MyCommand.Parameters.Clear()
                MyCommand.Parameters.AddWithValue("@fdesde", FechaFormatedYMD(ndat_Des))
                MyCommand.Parameters.AddWithValue("@fhasta", FechaFormatedYMD(ndat_Has))
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                If MyData.Rows.Count > 0 Then
                    Dim x As Integer
                    Dim itempoB As Double = 0, itempoD As Double = 0, itempoB_dif As Double = 0, iTempoD_Dif As Double = 0
                    For x = 0 To MyData.Rows.Count - 1
                        ' Only rows typed FCT, NCD or NDB are summed, and every other ftipo is
                        ' skipped silently.
                        Select Case MyData.Rows(x).Item("ftipo").ToString
                            Case "FCT", "NCD", "NDB"
                                ' These implicit string-to-Double conversions throw on an empty or
                                ' non-numeric field. The catch below then shows the error instead
                                ' of the sales summary. An empty fameri counts as rate 0.
                                Dim dExento As Double = MyData.Rows(x).Item("fexento").ToString,
                                    dBase1 As Double = MyData.Rows(x).Item("fbase1").ToString,
                                    dBase2 As Double = MyData.Rows(x).Item("fbase2").ToString,
                                    dBase3 As Double = MyData.Rows(x).Item("fbase3").ToString,
                                    dBase4 As Double = MyData.Rows(x).Item("fbase4").ToString,
                                    dref As Double = 0,
                                    dReferen As Double = 0,
                                    ndevt As Double = (dExento + dBase1 + dBase2 + dBase3 + dBase4 + dref)
                                ' A non-numeric fameri leaves dReferen at 0, and that 0 is the
                                ' rate passed to PriceInDifMoneyDownS for this row.
                                If IsNumeric(MyData.Rows(x).Item("fameri").ToString) Then dReferen = MyData.Rows(x).Item("fameri").ToString
                                ' Only the exact text CONTADO counts as cash. Any other condition,
                                ' including an empty one, is added to the credit totals.
                                If MyData.Rows(x).Item("fcondicion").ToString = "CONTADO" Then
                                    itempoB += ndevt
                                    itempoB_dif += PriceInDifMoneyDownS(ndevt, dReferen)
                                Else
                                    itempoD += ndevt
                                    iTempoD_Dif += PriceInDifMoneyDownS(ndevt, dReferen)
                                End If
                        End Select
                    Next
                    ' Each row is converted with its own fameri rate before summing, so the Monex1
                    ' column is not simply the Mone total converted once.
                    Lreports.Dbh.Rows.Add("Ventas de Contado", My_Formati(itempoB, DecTot, 1), My_Formati(itempoB_dif, DecTot, 1))
                    Lreports.Dbh.Rows.Add("Ventas a Crédito", My_Formati(itempoD, DecTot, 1), My_Formati(iTempoD_Dif, DecTot, 1))
                    ' The gross line adds the two buckets, so 100 in cash and 50 on credit show as
                    ' 150.
                    Lreports.Dbh.Rows.Add("Total Ventas Brutas", My_Formati(itempoD + itempoB, DecTot, 1), My_Formati(iTempoD_Dif + itempoB_dif, DecTot, 1))
                Else
                    Lreports.Dbh.Rows.Add("No hay ventas registradas en la fecha", "", "")
                End If
                ' CN_Close is called on both the success and the error path, so the next section
                ' can reconnect through the same shared CoN.
                CN_Close(CoN)
            Catch ex As Exception
                CN_Close(CoN)
                Lreports.Dbh.Rows.Add("Error al leer las ventas: " & ex.Message, "", "")
            End Try
        End If
        ' ifindsauto records whether inventory figures were obtained. inverror stops the "not
        ' found" line from following an error row that already explains the gap.
        Dim ifindsauto As Boolean = False
        Dim inverror As Boolean = False
        Lreports.Dbh.Rows.Add("INVENTARIOS", "", "")
        ColorearUnaLinea(Lreports.Dbh, Lreports.Dbh.RowCount - 1, Color.LightGray)
        Dim istartautoM As Double = 0, istartautoQ As Double = 0, ifinalautoM As Double = 0, ifinalautoQ As Double = 0,
            ininventM As Double = 0, ininventQ As Double = 0, outvenM As Double = 0, outvenQ As Double = 0, ajustesM As Double = 0, ajustesQ As Double = 0,
            iinprodM As Double = 0, iinprodQ As Double = 0, ioutprodM As Double = 0, ioutprodQ As Double = 0, isendsucM As Double = 0, isendsucQ As Double = 0
        ' The default conversion rate comes from DevMonedaValorcambioDeCobroDBL. It is replaced by
        ' the stored itasacambio when snapshot rows exist, and it is later the fallback rate for
        ' expenses.
        Dim ntasacomp As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        ifindsauto = False
        If (ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal)) Then
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim ndates As String = " idate BETWEEN @fdesde and @fhasta"
            ' Rows come newest first. The starting inventory and the rate end up taken from the
            ' earliest-dated row. Each row holds the month's movements so far, so the final
            ' inventory and the movements are taken from the newest row.
            MyCommand.CommandText = "select * from iestainvent where" & ndates & " Order By idate Desc;"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@fdesde", FechaFormatedYMD(ndat_Des))
            MyCommand.Parameters.AddWithValue("@fhasta", FechaFormatedYMD(ndat_Has))
            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                If MyData.Rows.Count > 0 Then
                    Dim i As Integer = 0
                    For i = 0 To MyData.Rows.Count - 1
                        ' Any non-numeric value here throws and goes to the catch. The loop may
                        ' already have overwritten ntasacomp by then, which is why the catch
                        ' recomputes it.
                        ntasacomp = MyData.Rows(i).Item("itasacambio").ToString()
                        istartautoM = MyData.Rows(i).Item("istarinv").ToString()
                        istartautoQ = MyData.Rows(i).Item("istarinv_qty").ToString()
                        If i = 0 Then
                            ifinalautoM = MyData.Rows(i).Item("ifinalinv").ToString()
                            ifinalautoQ = MyData.Rows(i).Item("ifinalinv_qty").ToString()
                            ininventM = MyData.Rows(i).Item("iininv").ToString()
                            ininventQ = MyData.Rows(i).Item("iininv_qty").ToString()
                            outvenM = MyData.Rows(i).Item("ioutvinv").ToString()
                            outvenQ = MyData.Rows(i).Item("ioutvinv_qty").ToString()
                            ajustesM = MyData.Rows(i).Item("ioutajinv").ToString()
                            ajustesQ = MyData.Rows(i).Item("ioutajinv_qty").ToString()
                            iinprodM = MyData.Rows(i).Item("iinprodinv").ToString()
                            iinprodQ = MyData.Rows(i).Item("iinprodinv_qty").ToString()
                            ioutprodM = MyData.Rows(i).Item("ioutprodinv").ToString()
                            ioutprodQ = MyData.Rows(i).Item("ioutprodinv_qty").ToString()
                            isendsucM = MyData.Rows(i).Item("isendsuc").ToString()
                            isendsucQ = MyData.Rows(i).Item("isendsuc_qty").ToString()
                        End If
                    Next
                    ifindsauto = True
                End If
                CN_Close(CoN)
            Catch ex As Exception
                CN_Close(CoN)
                ' The default rate is restored so the expense conversion below does not use a
                ' half-read stored rate.
                ntasacomp = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
                Lreports.Dbh.Rows.Add("Error al leer el reporte de inventarios: " & ex.Message, "", "")
                inverror = True
            End Try
        End If
        ' The on-the-fly fallback only runs when the range start equals the cashier date. In day
        ' mode that means today is being reported, and in month mode it needs the month start to
        ' be the cashier date.
        If Not ifindsauto Then 'no existe el reporte automatico y se busca y crea ahora
            If CDate(ndat_Des) = CDate(Main.LblFecaja.Text) Then
                ' ReportedeInventarios hands back its figures through the shared DFactureAnswerSTR
                ' as pipe-separated values, which are read right after the call.
                Call ReportedeInventarios("Itempo", True)
                If DFactureAnswerSTR.ToString <> "" Then
                    Dim anws() As String = Split(DFactureAnswerSTR.ToString, "|")
                    ' UBound > 15 needs at least 17 fields, although only indexes 0 to 15 are
                    ' read. An answer of exactly 16 fields has UBound 15 and is ignored.
                    If UBound(anws) > 15 Then
                        istartautoM = anws(0)
                        istartautoQ = anws(1)
                        ifinalautoM = anws(2)
                        ifinalautoQ = anws(3)
                        ininventM = anws(4)
                        ininventQ = anws(5)
                        outvenM = anws(6)
                        outvenQ = anws(7)
                        ajustesM = anws(8)
                        ajustesQ = anws(9)
                        iinprodM = anws(10)
                        iinprodQ = anws(11)
                        ioutprodM = anws(12)
                        ioutprodQ = anws(13)
                        isendsucM = anws(14)
                        isendsucQ = anws(15)
                        ifindsauto = True
                    End If
                    ' The shared buffer is emptied after parsing, so a later reader does not reuse
                    ' this answer.
                    DFactureAnswerSTR.Length = 0
                End If
            End If
        End If
        ' Every inventory amount is converted with the single rate ntasacomp. In day mode, where
        ' ntipo is not 0, only the final inventory line is printed.
        If ifindsauto Then 'Se imprime el reporte
            Dim ni As Double = istartautoM
            Dim ni2 As Double = PriceInDifMoneyDownS(ni, ntasacomp)
            If ntipo = 0 Then Lreports.Dbh.Rows.Add("Costo de Inventario Inicial", My_Formati(ni, DecTot, 1), My_Formati(ni2, DecTot, 1))
            ni = ininventM
            ' Movement lines appear only for positive amounts, so zero or negative movements are
            ' hidden rather than shown as 0.
            If ni > 0 Then
                ni2 = PriceInDifMoneyDownS(ni, ntasacomp)
                If ntipo = 0 Then Lreports.Dbh.Rows.Add("Costo de Ingresos por Compras y Ajustes", My_Formati(ni, DecTot, 1), My_Formati(ni2, DecTot, 1))
            End If
            ni = outvenM
            If ni > 0 Then
                ni2 = PriceInDifMoneyDownS(ni, ntasacomp)
                If ntipo = 0 Then Lreports.Dbh.Rows.Add("Costo de Salidas por Ventas", My_Formati(ni, DecTot, 1), My_Formati(ni2, DecTot, 1))
            End If
            ni = ajustesM
            If ni > 0 Then
                ni2 = PriceInDifMoneyDownS(ni, ntasacomp)
                If ntipo = 0 Then Lreports.Dbh.Rows.Add("Costo de Salidas por Ajustes", My_Formati(ni, DecTot, 1), My_Formati(ni2, DecTot, 1))
            End If
            ni = ioutprodM
            If ni > 0 Then
                ni2 = PriceInDifMoneyDownS(ni, ntasacomp)
                If ntipo = 0 Then Lreports.Dbh.Rows.Add("Costo de Salidas por Producción", My_Formati(ni, DecTot, 1), My_Formati(ni2, DecTot, 1))
            End If
            ni = isendsucM
            If ni > 0 Then
                ni2 = PriceInDifMoneyDownS(ni, ntasacomp)
                If ntipo = 0 Then Lreports.Dbh.Rows.Add("Costo de Salidas por Envíos a Sucursales", My_Formati(ni, DecTot, 1), My_Formati(ni2, DecTot, 1))
            End If
            ' Final inventory is printed whenever figures were found, whatever ntipo is.
            ni = ifinalautoM
            ni2 = PriceInDifMoneyDownS(ni, ntasacomp)
            Lreports.Dbh.Rows.Add("Costo de Inventario Final", My_Formati(ni, DecTot, 1), My_Formati(ni2, DecTot, 1))
        ElseIf Not inverror Then
            Lreports.Dbh.Rows.Add("No encontrado el reporte de inventarios", "", "")
        End If
        Lreports.Dbh.Rows.Add("GASTOS", "", "")
        ColorearUnaLinea(Lreports.Dbh, Lreports.Dbh.RowCount - 1, Color.LightGray)
        ' ifindsauto is reused for expenses. It becomes True once either a total row or an error
        ' row is written, which suppresses the "no expenses" line.
        ifindsauto = False
        If (ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal)) Then
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim ndates As String = " gfecha BETWEEN @fdesde and @fhasta"
            MyCommand.CommandText = "select * from lista_gastos where" & ndates
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@fdesde", FechaFormatedYMD(ndat_Des))
            MyCommand.Parameters.AddWithValue("@fhasta", FechaFormatedYMD(ndat_Has))
            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                If MyData.Rows.Count > 0 Then
                    Dim i As Integer = 0, ngastos As Double = 0, ngastosBs As Double = 0, ntasa As Double = 0, nmonto As Double = 0
                    For i = 0 To MyData.Rows.Count - 1
                        ' Each expense uses its own gtasacambio. A zero rate falls back to
                        ' ntasacomp, so gbtotal 200 with rate 0 and ntasacomp 40 adds
                        ' PriceInDifMoneyDownS(200, 40) to the converted total.
                        ntasa = MyData.Rows(i).Item("gtasacambio").ToString
                        nmonto = MyData.Rows(i).Item("gbtotal").ToString
                        ' ngastos sums the raw gbtotal values, so the Mone column is unaffected by
                        ' the rate fallback.
                        ngastos += nmonto
                        If ntasa = 0 Then ntasa = ntasacomp
                        ngastosBs += PriceInDifMoneyDownS(nmonto, ntasa)
                    Next
                    Lreports.Dbh.Rows.Add("Total de gastos registrados", My_Formati(ngastos, DecTot, 1), My_Formati(ngastosBs, DecTot, 1))
                    ifindsauto = True
                End If
                CN_Close(CoN)
            Catch ex As Exception
                CN_Close(CoN)
                Lreports.Dbh.Rows.Add("Error al leer los gastos: " & ex.Message, "", "")
                ' Setting the flag after an error keeps the "no expenses" line from contradicting
                ' the error row.
                ifindsauto = True
            End Try
        End If
        If Not ifindsauto Then
            Lreports.Dbh.Rows.Add("No hay gastos registrados en la fecha", "", "")
        End If
        ' True is returned even when a section failed to connect or read, because failures are
        ' only reported as grid rows.
        Return True
    End Function

    ''' <summary>
    ''' Returns False when the file is missing, when any exception occurs, or when the grid ends
    ''' empty. An empty fechaexacta keeps every line.
    ''' </summary>
    Friend Function Rep_ConsumosPropios(nfile As String, fechaexacta As String) As Boolean
        Dim archi As String = RutaMain.ToString + EmpFolder + "Data\RCPi-CPP" + nfile + ".Res"
        If Not My.Computer.FileSystem.FileExists(archi) Then
            Return False
        End If

        'Formato de file linea a linea
        'Fecha|HoraCargo|Cantidad|Codigo|Descripcion|Precio|Montototal|Iva|tipo|depto|denomina|beneficiario|motivo|#M1|Cta|usuario|Equipo 
        Dim lienea As New System.Text.StringBuilder
        Try
            Lreports.lblmor.Text = ""
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Fecha")
            Lreports.Dbh.Columns.Add(1, "Hora")
            Lreports.Dbh.Columns.Add(2, "Cantidad")
            Lreports.Dbh.Columns.Add(3, "Código")
            Lreports.Dbh.Columns.Add(4, "Descripción")
            Lreports.Dbh.Columns.Add(5, "Precio " + Mone.ToString)
            Lreports.Dbh.Columns.Add(6, "Sub Total " + Mone.ToString)
            Lreports.Dbh.Columns.Add(7, IVApais.ToString)
            Lreports.Dbh.Columns.Add(8, "Tipo")
            Lreports.Dbh.Columns.Add(9, "Departemento")
            Lreports.Dbh.Columns.Add(10, "Denomina")
            Lreports.Dbh.Columns.Add(11, "Beneficiario")
            Lreports.Dbh.Columns.Add(12, "Motivo-Detalle")
            Lreports.Dbh.Columns.Add(13, "Lugar")
            Lreports.Dbh.Columns.Add(14, "Cuenta")
            Lreports.Dbh.Columns.Add(15, "Usuario")
            Lreports.Dbh.Columns.Add(16, "Equipo")

            ' File number 1 is fixed, and the catch closes that same number so the handle is
            ' released after a failed read.
            FileOpen(1, archi, OpenMode.Input)
            While Not EOF(1)
                Dim itms(20) As String
                lienea.Length = 0
                lienea.Append(LineInput(1))
                ' Splitting on tab with an extra tab appended gives one trailing empty element. A
                ' line with fewer than 17 fields makes itms(16) out of range, and the whole call
                ' then returns False.
                itms = Split(lienea.ToString & vbTab, vbTab)
                Dim agrega As Boolean = True
                If fechaexacta <> "" Then
                    ' The date filter is a plain string comparison with field 0, so fechaexacta
                    ' must be written exactly as in the file.
                    If fechaexacta <> itms(0) Then
                        agrega = False
                    End If
                End If
                If agrega Then
                    ' Only fields 5 and 6 are parsed with CDbl and formatted to DecTot decimals,
                    ' and every other field is shown as text. A non-numeric price there also ends
                    ' in the catch.
                    Lreports.Dbh.Rows.Add(itms(0), itms(1), itms(2), itms(3), itms(4), My_Formati(CDbl(itms(5)), DecTot, 1), My_Formati(CDbl(itms(6)), DecTot, 1), itms(7), itms(8), itms(9), itms(10), itms(11), itms(12), itms(13), itms(14), itms(15), itms(16))
                End If
            End While
            FileClose(1)
            ' SumaConsPropios runs only after every matching line is in the grid and the file is
            ' closed.
            SumaConsPropios()
            ' The row count is checked after SumaConsPropios returns, so a date filter that
            ' matches nothing yields False.
            If Lreports.Dbh.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

End Class
