' Loads the unpaid customer documents from the deudacustomerlist table into the Db1 grid of the
' Cuenta form, totals them, and can regroup them by month into DbTemp. CuentasxCobrar_Clientes
' builds the columns and turns the criterion label and the period combo into an SQL where clause.
' For each document it converts the amounts into the requested currency, applies row filters and
' adds a grid row. SumarClientesCtasporCobrar then fills in client names, colors overdue rows and
' writes the totals to labels. Group filtering passes member IDs through LblDetallado.Text as a
' pipe-separated list. Every database method shares the form's CoN, MyCommand, MyAdapter and
' MyData, opening with ConectaLe and closing with CN_Close, so these methods must run one after
' another.
Imports MySql.Data.MySqlClient
Partial Public Class Cuenta
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the grid and reloads it. fecha1 and fecha2 must parse as dates because they are
    ''' assigned to Date variables, and Nmoneda is the currency the amounts are shown in. Columns 1
    ''' and 2 start as placeholders, and column 14 holds the client ID used to fill them later.
    ''' </summary>
    Private Sub CuentasxCobrar_Clientes(fecha1 As String, fecha2 As String, Nmoneda As String)
        Db1.Columns.Clear()
        Db1.Columns.Add(0, "Fecha")
        Db1.Columns.Add(1, "Cliente")
        Db1.Columns.Add(2, IDpais.ToString)
        Db1.Columns.Add(3, "Tipo Documento")
        Db1.Columns.Add(4, "Nro. Documento")
        Db1.Columns.Add(5, "Fecha Vence")
        Db1.Columns.Add(6, "Total Documento " + Nmoneda)
        Db1.Columns.Add(7, "Total Pagado " + Nmoneda)
        Db1.Columns.Add(8, "Total Saldo Actual " + Nmoneda)
        Db1.Columns.Add(9, "Pedido Interno")
        Db1.Columns.Add(10, "Vendedor")
        Db1.Columns.Add(11, "Caducidad")
        Db1.Columns.Add(12, "Identifica")
        Db1.Columns.Add(13, "Detalles")
        Db1.Columns.Add(14, "ID")
        Db1.Columns.Add(15, "Tasa Cambio " + Mone.ToString)
        Db1.Columns.Add(16, "Moneda Doc")
        Db1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(1).Width = 250

        ' Column 0 gets month-first or day-first display depending on what EF_fechas returns for a
        ' fixed day-first sample date.
        If EF_fechas("28/01/2013") = True Then
            Db1.Columns(0).DefaultCellStyle.Format = "MM/dd/yyyy"
        Else
            Db1.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        End If
        ' Called on the freshly rebuilt grid so the total labels are reset before the query runs.
        SumarClientesCtasporCobrar()
        '------------------------------------------------------------------------------------
        Dim Inicio_con_Fecha As String = "lfecha"
        ' tipofiltro selects a filter applied row by row after the query: 1 keeps only overdue
        ' documents, 2 only current ones, 3 only clients of a group, and 0 keeps everything.
        Dim tipofiltro As Int16 = 0
        ' SQL condition for a client or seller, which enters the query only when
        ' nidProveeOrCustomer is above zero.
        Dim consultaviged As String = ""
        If lblcriterio.Text <> "No filtrar" Then
            Select Case lblcriterio.Text
                Case "Documentos Vencidos" : tipofiltro = 1
                Case "Documentos Vigentes" : tipofiltro = 2
                Case "Fecha Vencimiento"
                    Inicio_con_Fecha = "lfechavence"
                Case "Por Cliente"
                    consultaviged = "lidcliente=" & nidProveeOrCustomer
                Case "Por Vendedor"
                    consultaviged = "lidvendedor=" & nidProveeOrCustomer
                Case "Por Grupo"
                    tipofiltro = 3
                    ' Runs before the main connection opens, because the lookup opens and closes
                    ' CoN itself and reuses MyData. The returned list, such as "5|12|", is kept in
                    ' LblDetallado for BuscarClienteEnGrupoAqui.
                    LblDetallado.Text = BuscarTodosClientesEnGrupo(nidProveeOrCustomer)
            End Select
        End If

        ' Stops without querying if the connection cannot be opened.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN

        Dim Criterofinal As String = ""
        Dim FechaInicio As Date = fecha1
        Dim FechaCierre As Date = fecha2
        ' Month choices span from the 1st of fecha1's month to the month end of fecha2, so 15/03
        ' to 10/04 becomes 01/03 to the end of April through Fin_del_Mes. Year choices span from 1
        ' January of fecha1's year to the end of December of fecha2's year. Any other combo text
        ' adds no date limit.
        Select Case CmbMoving.Text
            Case "MES ACTUAL", "MES ANTERIOR", "MES"
                Dim fechuno As String = "01" + "/" + Format(FechaInicio.Month, "00") + "/" & FechaInicio.Year
                Dim fechDos As String = Fin_del_Mes(Format(FechaCierre.Day, "00") + "/" + Format(FechaCierre.Month, "00") + "/" & FechaCierre.Year)
                Criterofinal = " where " + Inicio_con_Fecha + " BETWEEN '" & FechaFormatedYMD(fechuno) & "' and '" & FechaFormatedYMD(fechDos) & "'"
            Case "AÑO ACTUAL", "AÑO ANTERIOR"
                Dim fechuno As String = "01/01/" & FechaInicio.Year
                Dim fechDos As String = Fin_del_Mes("01/12/" + FechaCierre.Year.ToString)
                Criterofinal = " where " + Inicio_con_Fecha + " BETWEEN '" & FechaFormatedYMD(fechuno) & "' and '" & FechaFormatedYMD(fechDos) & "'"
            Case "POR RANGO" : Criterofinal = " where " & Inicio_con_Fecha & " BETWEEN '" & FechaFormatedYMD(fecha1) & "' and '" & FechaFormatedYMD(fecha2) & "'"
            Case "HOY" : Criterofinal = " where " & Inicio_con_Fecha & "='" & FechaFormatedYMD(fecha1) & "'"
        End Select

        ' The client or seller condition is joined with And when a period clause exists, or starts
        ' the where clause otherwise.
        If nidProveeOrCustomer > 0 And consultaviged <> "" Then
            If Criterofinal = "" Then
                Criterofinal = " where " + consultaviged
            Else
                Criterofinal = Criterofinal & " And " + consultaviged
            End If
        End If

        ' This condition is always appended last because it carries the order by, so nothing may
        ' follow it. It keeps documents whose rounded paid total is below the rounded debt and
        ' whose lidtipodeuda is 0. For example, a debt of 100.004 and a payment of 100.001 both
        ' round to 100.00, so that document is excluded.
        consultaviged = "ROUND(ltotalpagado,2) < ROUND(ltotaldeuda,2) And lidtipodeuda = 0 order by lfecha Desc"
        ' consultaviged is never empty here, so the branch depends only on whether a where clause
        ' already exists.
        If Criterofinal = "" And consultaviged <> "" Then
            Criterofinal = " where " & consultaviged
        Else
            Criterofinal = Criterofinal & " And " + consultaviged
        End If
        Dim consulta As String = "Select * from deudacustomerlist" + Criterofinal
        Try
            MyCommand.CommandText = consulta
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Db1.Rows.Clear()

            If MyData.Rows.Count > 0 Then
                Dim I As Integer
                For I = 0 To MyData.Rows.Count - 1
                    Dim Estado As String = "A Tiempo"
                    ' Dates arrive as year-month-day and are reformatted. A missing or invalid due
                    ' date falls back to the document date.
                    Dim fecha As String = FechaFormatedCustomFromYMD(MyData.Rows(I)!lfecha.ToString)
                    Dim FechaVeces As String = FechaFormatedCustomFromYMD(MyData.Rows(I)!lfechavence.ToString)
                    If IsDate(FechaVeces) = False Then FechaVeces = fecha
                    Dim Fefecha As Date = FechaFormatedFixStrToDate(EformatTime(fecha))
                    Dim FeFechaVeces As Date = FechaFormatedFixStrToDate(EformatTime(FechaVeces))
                    ' Status compares the date in Main.LblFecaja with the due date, not the system
                    ' clock. A document due on that same date is still "A Tiempo".
                    If CDate(EformatTime(Main.LblFecaja.Text)) > FeFechaVeces Then
                        Estado = "Vencida"
                    End If
                    ' Val yields 0 for an empty or non-numeric order number.
                    Dim Npedido As Integer = Val(MyData.Rows(I)!lpedidodoc.ToString)
                    If IsNumeric(Npedido) = False Then Npedido = 0
                    Dim validar As Boolean = True
                    ' Amounts are read as text and converted to Double, so an empty value fails
                    ' the conversion and ends the load in the Catch.
                    Dim TotalDeuda As Double = MyData.Rows(I)!ltotaldeuda.ToString
                    Dim TotalPagado As Double = MyData.Rows(I)!ltotalpagado.ToString
                    Dim MonedaDoc As Byte = Val(MyData.Rows(I)!lmonedeuda.ToString)
                    Dim TasaAlMomento As Double = MyData.Rows(I)!ltasacambio.ToString
                    ' Current collection rate of the document's own currency, used to bring debt
                    ' and payment up through PriceInDifMoneyUPS.
                    Dim ValorDeCambio As Double = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(MonedaDoc))
                    '------------------------------------------------------------------
                    TotalDeuda = PriceInDifMoneyUPS(TotalDeuda, ValorDeCambio)
                    TotalPagado = PriceInDifMoneyUPS(TotalPagado, ValorDeCambio)
                    ' Amounts are brought down again only when the display currency differs from
                    ' Mone. Documents in currency 0 use the rate saved on the document, and others
                    ' use the current rate of Nmoneda.
                    If Nmoneda <> Mone.ToString Then
                        If MonedaDoc = 0 Then
                            ValorDeCambio = TasaAlMomento
                        Else
                            ValorDeCambio = DevMonedaValorcambioDeCobroDBL(Nmoneda)
                        End If
                        TotalDeuda = PriceInDifMoneyDownS(TotalDeuda, ValorDeCambio)
                        TotalPagado = PriceInDifMoneyDownS(TotalPagado, ValorDeCambio)
                    End If
                    ' The balance is taken after conversion, so all three amount columns are in
                    ' the same currency.
                    Dim SaldoDif As Double = TotalDeuda - TotalPagado
                    ' The overdue and current filters use Estado from above. The group filter
                    ' checks the client ID against the list in LblDetallado.
                    If tipofiltro > 0 Then
                        Select Case tipofiltro
                            Case 1
                                validar = False
                                If Estado = "Vencida" Then validar = True
                            Case 2
                                If Estado = "Vencida" Then validar = False
                            Case 3
                                If BuscarClienteEnGrupoAqui(Val(MyData.Rows(I)!lidcliente.ToString)) = False Then
                                    validar = False
                                End If
                        End Select
                    End If
                    ' Columns 1 and 2 receive placeholder text that SumarClientesCtasporCobrar
                    ' replaces using the client ID in column 14. Amounts go in as strings
                    ' formatted with DecTot decimals, and the totals read them back through
                    ' IsNumeric.
                    If validar = True Then Db1.Rows.Add(CDate(FechaFormatedCustomFromYMD(Fefecha)), "ClienteVacio", "ClienteRifVacio",
                                                        DevTipoDocsOficialSTR(Val(MyData.Rows(I)!ltipodoc.ToString)), MyData.Rows(I)!ldocnumber.ToString, FechaFormatedCustomFromYMD(MyData.Rows(I)!lfechavence.ToString),
                                                        My_Formati(TotalDeuda, DecTot, 1), My_Formati(TotalPagado, DecTot, 1), My_Formati(SaldoDif, DecTot, 1), Npedido,
                                                        Val(MyData.Rows(I)!lidvendedor.ToString), Estado, Val(MyData.Rows(I)!lyo.ToString), MyData.Rows(I)!lobservaciones.ToString, Val(MyData.Rows(I)!lidcliente.ToString), My_Formati(TasaAlMomento, DecTot, 1), DevMonedaSTR(MonedaDoc))
                Next I
            End If
            ' Recomputing totals after the load also fills in the client names.
            CN_Close(CoN)
            SumarClientesCtasporCobrar()
        Catch ex As Exception
            CN_Close(CoN)
            Db1.Rows.Clear()
            SumarClientesCtasporCobrar()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the IDs of clients whose cigrupo equals bfind, each followed by "|"; clients 5 and
    ''' 12 give "5|12|". It returns empty text when no connection opens, when bfind is 0, or when
    ''' the query fails. It also clears LblDetallado, which the caller then overwrites with the
    ''' result.
    ''' </summary>
    Private Function BuscarTodosClientesEnGrupo(bfind As Integer) As String
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return ""
        If bfind = 0 Then Return ""
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select cid FROM clientes where cigrupo=" & bfind & ";"
        LblDetallado.Text = ""
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim Cadena As String = ""
            If MyData.Rows.Count > 0 Then
                Dim I As Integer
                For I = 0 To MyData.Rows.Count - 1
                    Cadena = Cadena & Val(MyData.Rows(I)!cid.ToString) & "|"
                Next
            End If
            CN_Close(CoN)
            Return Cadena
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Reports whether bfind appears in the pipe list in LblDetallado; a bfind of 0 or an empty
    ''' list gives False. Splitting "5|12|" yields "5", "12" and a trailing empty piece that is
    ''' skipped, so 12 returns True and 7 returns False.
    ''' </summary>
    Private Function BuscarClienteEnGrupoAqui(bfind As Integer) As Boolean
        If bfind = 0 Then Exit Function
        If LblDetallado.Text = "" Then Return False
        Dim Busc() As String = Split(LblDetallado.Text, "|")
        Dim I As Integer
        Dim Encontro As Boolean = False
        For I = 0 To UBound(Busc)
            If Busc(I) <> "" Then
                If bfind = Val(Busc(I)) Then
                    Encontro = True
                    Exit For
                End If
            End If
        Next
        If Encontro = True Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Walks every grid row once. It counts rows whose status column says "Vencida" and colors them
    ''' pink. It sums columns 6 to 8, skipping cells that are not numeric, and replaces the client
    ''' placeholders with fields 1 and 2 of the pipe-separated record from ObtenerDatosdeClientes.
    ''' </summary>
    Private Sub SumarClientesCtasporCobrar()
        Dim Ttotal As Double
        Dim Tpagado As Double
        Dim SaldoDeU As Double
        Dim I As Integer
        Dim MaximoV As Integer
        For I = 0 To Db1.Rows.Count - 1
            If Db1(11, I).Value = "Vencida" Then MaximoV += 1 : ColorearUnaLinea(Db1, I, Color.LightPink)
            If IsNumeric(Db1(6, I).Value) Then Ttotal += Db1(6, I).Value
            If IsNumeric(Db1(7, I).Value) Then Tpagado += Db1(7, I).Value
            If IsNumeric(Db1(8, I).Value) Then SaldoDeU += Db1(8, I).Value
            ' Rows without a client ID keep their placeholder text.
            If Val(Db1(14, I).Value) > 0 Then
                Dim Validado As String = ObtenerDatosdeClientes(Val(Db1(14, I).Value), 0)
                If Validado <> "" Then
                    Dim Buscar() As String = Split(Validado, "|")
                    Db1(1, I).Value = Buscar(1)
                    Db1(2, I).Value = Buscar(2)
                End If
            End If
        Next

        Label2.Text = "Total Pagado " + Lblmoneda.Text
        LblMainTot.Text = "Total Deuda Actual " + Lblmoneda.Text
        LblNroDocs.Text = "Documentos Totales " & Db1.RowCount
        LblNroDocsVenc.Text = "Documentos Vencidos " & MaximoV
        lbltsubtotal.Text = My_Formati(Ttotal, DecTot, 1)
        lbltpagado.Text = My_Formati(Tpagado, DecTot, 1)
        lbltotalfull.Text = My_Formati(SaldoDeU, DecTot, 1)
        ' Secondary totals in the other currency, both using Monex1's current collection rate.
        ' When the grid is shown in Monex1, the totals are converted up to Mone; otherwise they
        ' are converted down to Monex1. A conversion error is swallowed and leaves these labels
        ' unchanged.
        Try
            Dim TotalD As Double = Ttotal
            Dim TpagadoD As Double = Tpagado
            Dim Moneditabla As String = Mone.ToString
            Dim ValDeCambio As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
            If Lblmoneda.Text = Monex1.ToString Then
                TotalD = PriceInDifMoneyUPS(TotalD, ValDeCambio)
                TpagadoD = PriceInDifMoneyUPS(TpagadoD, ValDeCambio)
                Moneditabla = Mone.ToString
            Else
                TotalD = PriceInDifMoneyDownS(TotalD, ValDeCambio)
                TpagadoD = PriceInDifMoneyDownS(TpagadoD, ValDeCambio)
                Moneditabla = Monex1.ToString
            End If
            lbldocstotalClon.Text = Moneditabla + " " + My_Formati(TotalD, DecTot, 1)
            lblpagadoinfClon.Text = Moneditabla + " " + My_Formati(TpagadoD, DecTot, 1)
            lblsaldoinfClon.Text = Moneditabla + " " + My_Formati(TotalD - TpagadoD, DecTot, 1)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Totals for a layout where columns 3, 4 and 5 are added directly without a numeric check, so
    ''' every one of those cells must convert to a number. With 100, 20 and 5, the subtotal is 100,
    ''' the paid label shows 25, and the full total is 125. The secondary-currency labels use only
    ''' columns 3 and 4, so the balance there is 100 - 20 = 80 before conversion.
    ''' </summary>
    Private Sub SumarClientesCtasporPagar()
        Dim Ttotal As Double
        Dim Tpagado As Double
        Dim SaldoDeU As Double
        Dim I As Integer
        For I = 0 To Db1.Rows.Count - 1
            Ttotal += Db1(3, I).Value
            Tpagado += Db1(4, I).Value
            SaldoDeU += Db1(5, I).Value
        Next
        Label3.Text = "Saldo a Favor (" & Mone.ToString & ") " + Lblmoneda.Text
        Label2.Text = "Saldo a Favor (Otras Monedas) " + Lblmoneda.Text
        LblMainTot.Text = "Total Suma Saldos " + Lblmoneda.Text
        LblNroDocs.Text = "Cuentas encontradas " + Db1.RowCount.ToString
        LblNroDocsVenc.Text = ""
        lbltsubtotal.Text = My_Formati(Ttotal, DecTot, 1)
        lbltpagado.Text = My_Formati(Tpagado + SaldoDeU, DecTot, 1)
        lbltotalfull.Text = My_Formati(Ttotal + Tpagado + SaldoDeU, DecTot, 1)
        Try
            Dim TotalD As Double = Ttotal
            Dim TpagadoD As Double = Tpagado
            Dim Moneditabla As String = Mone.ToString
            Dim ValDeCambio As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
            If Lblmoneda.Text = Monex1.ToString Then
                TotalD = PriceInDifMoneyUPS(TotalD, ValDeCambio)
                TpagadoD = PriceInDifMoneyUPS(TpagadoD, ValDeCambio)
                Moneditabla = Mone.ToString
            Else
                TotalD = PriceInDifMoneyDownS(TotalD, ValDeCambio)
                TpagadoD = PriceInDifMoneyDownS(TpagadoD, ValDeCambio)
                Moneditabla = Monex1.ToString
            End If
            lbldocstotalClon.Text = Moneditabla + " " + My_Formati(TotalD, DecTot, 1)
            lblpagadoinfClon.Text = Moneditabla + " " + My_Formati(TpagadoD, DecTot, 1)
            lblsaldoinfClon.Text = Moneditabla + " " + My_Formati(TotalD - TpagadoD, DecTot, 1)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds the DbTemp report from Db1, grouped by the month of the document date. It returns
    ''' False for an empty grid, and otherwise True when the report has more than one row. The first
    ''' cell marks the row kind: "*" month header, "=" month total, "/" grand total, and "!1" to
    ''' "!4" the classification summary.
    ''' </summary>
    Private Function PreparaCategorizacionCustomers() As Boolean
        If Db1.RowCount = 0 Then Return False
        ' Sorting by date keeps each month's rows together; unsorted, a month could get several
        ' headers and totals.
        Db1.Sort(Db1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        DbTemp.Columns.Clear()
        DbTemp.Columns.Add(0, "Fecha")
        DbTemp.Columns.Add(1, "Cliente")
        DbTemp.Columns.Add(2, "Tipo Doc.")
        DbTemp.Columns.Add(3, "Nro. Documento")
        DbTemp.Columns.Add(4, "Vendedor")
        DbTemp.Columns.Add(5, "Categoría")
        DbTemp.Columns.Add(6, "Total Deuda " + Lblmoneda.Text)
        Dim I As Integer
        Dim refMes As String = ""
        Dim TMes As Double
        Dim UnMeS As String
        Dim ClaseT As String
        Dim DeudaT As Double
        Dim DeudaMnt As Double
        Dim SumaA, SumaB, SumaC, SumaD As Double
        Dim UltimaFila As Integer = Db1.Rows.Count - 1

        ' With rows dated 10 Jan, 20 Jan and 5 Feb, the output is: Jan header, two rows, "=" Jan
        ' total, Feb header, one row, then the final "=" Feb total from the last-row check.
        For I = 0 To UltimaFila
            Dim FechaDocumento As DateTime = Db1(0, I).Value
            UnMeS = Dev_Mes(FechaDocumento.Month) & " " & FechaDocumento.Year
            ' The class comes from the client ID. Anything other than "Tipo A", "Tipo B" or "Tipo
            ' C", including empty text, is summed as unclassified.
            ClaseT = ClasificaCustomerSTR(Val(Db1(14, I).Value))
            ' Column 8 holds the formatted balance string, converted back to Double here.
            DeudaMnt = Db1(8, I).Value
            Dim Aviso As Boolean = False
            Dim MayorMes As Boolean = False
            If refMes = "" Then
                refMes = UnMeS
                Aviso = True
            End If
            Dim elmismoMes As Boolean = False
            If refMes = UnMeS Then
                elmismoMes = True
            Else
                elmismoMes = False
                refMes = UnMeS
                MayorMes = True
                Aviso = True
            End If
            ' The previous month's total is written before the new month's header, then the
            ' running month sum restarts.
            If MayorMes = True Then
                DbTemp.Rows.Add("=", "", "", "", "", "Total Mes " + Lblmoneda.Text, My_Formati(TMes, DecTot, 1))
                TMes = 0
            End If
            If Aviso = True Then DbTemp.Rows.Add("*", refMes)
            TMes += DeudaMnt
            DeudaT += DeudaMnt
            If ClaseT = "Tipo A" Then
                SumaA += DeudaMnt
            ElseIf ClaseT = "Tipo B" Then
                SumaB += DeudaMnt
            ElseIf ClaseT = "Tipo C" Then
                SumaC += DeudaMnt
            Else
                SumaD += DeudaMnt
            End If
            DbTemp.Rows.Add(Db1(0, I).Value, Db1(1, I).Value, Db1(3, I).Value, Db1(4, I).Value,
                                RellenarVendedorSTR(Val(Db1(10, I).Value)), ClaseT, Db1(8, I).Value)
            ' The last month has no later change to trigger its total, so its total is written
            ' after the final row.
            If UltimaFila = I Then
                DbTemp.Rows.Add("=", "", "", "", "", "Total Mes " + Lblmoneda.Text, My_Formati(TMes, DecTot, 1))
                TMes = 0
            End If
        Next

        DbTemp.Rows.Add("/", "", "", "", "", "Total deuda " + Lblmoneda.Text, My_Formati(DeudaT, DecTot, 1))
        DbTemp.Rows.Add("!1", "Total Deuda por Clasificación de Clientes")
        DbTemp.Rows.Add("!2", "Total Tipo A " + Lblmoneda.Text, "Total Tipo B " + Lblmoneda.Text, "Total Tipo C " + Lblmoneda.Text, "Total Sin Clasificar " + Lblmoneda.Text)
        DbTemp.Rows.Add("!3", My_Formati(SumaA, DecTot, 1), My_Formati(SumaB, DecTot, 1), My_Formati(SumaC, DecTot, 1), My_Formati(SumaD, DecTot, 1))
        DbTemp.Rows.Add("!4", "Total Clasificaciones A,B,C", My_Formati(SumaA + SumaB + SumaC, DecTot, 1))
        ' Maximototal receives the index of the last report row and is kept in a form field.
        Maximototal = DbTemp.RowCount - 1
        If Maximototal > 0 Then Return True
        Return False
    End Function
End Class
