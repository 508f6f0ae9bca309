' Loads purchase records from the lista_compras view into the Dbcompra grid for a chosen period,
' application state and text filter. CargarCompras first rebuilds the grid's 23 columns. It then
' turns the period option, the criterion and the filter labels into three SQL fragments that are
' joined into one WHERE clause. It opens the shared connection CoN through ConectaLe and fills the
' shared MyData table through MyAdapter and MyCommand. Each record becomes a grid row with derived
' amounts and a colour set by Buy_conforma, and the connection is closed and SumarHistoricos is
' run whether the load succeeds or fails.
Imports MySql.Data.MySqlClient

Partial Public Class compraspro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' fecha1 and fecha2 must be strings that CDate accepts, because they are parsed before the Try
    ''' block and a bad value throws to the caller. Grid rows are cleared only after Fill succeeds,
    ''' or in the Catch.
    ''' </summary>
    Private Function CargarCompras(ByVal fecha1 As String,
                                   ByVal fecha2 As String,
                                   ByVal MyOpcion1 As String,
                                   ByVal MyCriterio1 As String,
                                   Optional ClearRows As Boolean = False) As Boolean

        ' The columns are rebuilt on every call, so the headers built from IDpais and Mone use
        ' their current values. The order added here is the positional order that Rows.Add fills
        ' further down.
        Dbcompra.Columns.Clear()
        Dbcompra.Columns.Add(0, "Fecha")
        Dbcompra.Columns.Add(1, "Proveedor")
        ' Only the header comes from IDpais; the cells in this column hold buy_provrif.
        Dbcompra.Columns.Add(2, IDpais.ToString)
        Dbcompra.Columns.Add(3, "Documento")
        Dbcompra.Columns.Add(4, "Control")
        Dbcompra.Columns.Add(5, "Referencia")
        Dbcompra.Columns.Add(6, "ID Pro")
        Dbcompra.Columns.Add(7, "Vencimiento")
        Dbcompra.Columns.Add(8, "Moneda")
        Dbcompra.Columns.Add(9, "Estado")
        Dbcompra.Columns.Add(10, "Aplicada")
        Dbcompra.Columns.Add(11, "Total " + Mone.ToString)
        Dbcompra.Columns.Add(12, "Usuario")
        Dbcompra.Columns.Add(13, "Equipo")
        Dbcompra.Columns.Add(14, "Tipo Doc")
        Dbcompra.Columns.Add(15, "Ambito")

        Dbcompra.Columns.Add(16, "T. Pagado " + Mone.ToString)
        Dbcompra.Columns.Add(17, "Tasa Cambio " + Mone.ToString)
        Dbcompra.Columns.Add(18, "T. Otra Moneda")
        Dbcompra.Columns.Add(19, "T. Indiretos")
        Dbcompra.Columns.Add(20, "T. Directos")
        Dbcompra.Columns.Add(21, "Fecha Aplicada")
        Dbcompra.Columns.Add(22, "ID Pagos")

        ' Hidden columns still receive values: 16 the paid total, 19 indirects, 20 the
        ' DevPorcentDos result, 21 the applied date and 22 the payments code.
        Dbcompra.Columns(16).Visible = False
        Dbcompra.Columns(19).Visible = False
        Dbcompra.Columns(20).Visible = False
        Dbcompra.Columns(21).Visible = False
        Dbcompra.Columns(22).Visible = False


        Dbcompra.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Dbcompra.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcompra.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcompra.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcompra.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcompra.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Only the first three columns get a fixed width; the rest keep the grid's default.
        Dbcompra.Columns(0).Width = 80
        Dbcompra.Columns(1).Width = 200
        Dbcompra.Columns(2).Width = 100


        'Filtro de Status
        If lbl26.Text = "" Then lbl26.Text = "2"


        ' CDate follows the current culture, and the strings built below use a day/month/year
        ' layout.
        Dim myFecha_1 As Date = CDate(fecha1)
        Dim myFecha_2 As Date = CDate(fecha2)
        Dim MyFechaIn1 As String
        Dim MesFinal As String
        Dim AñoInicial As String
        Dim AñoFinal As String
        Dim CriProv As String
        Dim CriFechas As String
        Dim CriConforma As String



        ' For the month options, a fecha1 on day 15 of month 3 gives a start of 01/03 of that
        ' year.
        If MyOpcion1 = "MES ACTUAL" Or MyOpcion1 = "MES ANTERIOR" Or MyOpcion1 = "MES" Then

            MyFechaIn1 = "01/" & Format(myFecha_1.Month, "00") & "/" & myFecha_1.Year
            ' fecha2 is rebuilt as dd/MM/yyyy for Fin_del_Mes, so the range can cover several
            ' months when fecha1 and fecha2 fall in different months.
            MesFinal = Fin_del_Mes(Format(myFecha_2.Day, "00") & "/" & Format(myFecha_2.Month, "00") & "/" & CStr(myFecha_2.Year))
            CriFechas = "buy_fechaa BETWEEN '" & FechaFormatedYMD(MyFechaIn1) & "' and '" & FechaFormatedYMD(MesFinal) & "'"

        ElseIf MyOpcion1 = "AÑO ACTUAL" Or MyOpcion1 = "AÑO ANTERIOR" Then

            ' The year range starts on 1 January of fecha1's year and ends at the value
            ' Fin_del_Mes returns for 1 December of fecha2's year.
            AñoInicial = "01/01/" & myFecha_1.Year
            AñoFinal = Fin_del_Mes("01/12/" & myFecha_2.Year)

            CriFechas = "buy_fechaa BETWEEN '" & FechaFormatedYMD(AñoInicial) & "' and '" & FechaFormatedYMD(AñoFinal) & "'"

        ElseIf MyOpcion1 = "POR RANGO" Then
            ' The raw strings are used here, not the parsed dates, and BETWEEN includes both ends.
            CriFechas = " buy_fechaa BETWEEN '" & FechaFormatedYMD(fecha1) & "' and '" & FechaFormatedYMD(fecha2) & "'"
        Else
            ' Any other option, including "HOY", matches the single day fecha1. cmbmoving is set
            ' to "HOY" when it is blank.
            If cmbmoving.Text = "" Then cmbmoving.Text = "HOY"
            CriFechas = "buy_fechaa='" & FechaFormatedYMD(fecha1) & "'"


        End If

        tl1.Text = ""

        ' MyCriterio1 is a string compared against numeric cases, so VB converts it to a number:
        ' "1" matches Case 1. Any other number selects every state and leaves CriConforma empty.
        Select Case MyCriterio1

            Case 0
                CriConforma = "and Buy_conforma=0"
                tl1.Text = "Todas las compras sin Aplicar"
            Case 1
                CriConforma = "and Buy_conforma=1"
                tl1.Text = "Todas las compras Aplicadas"
            Case 2
                CriConforma = "and Buy_conforma=2"
                tl1.Text = "Todas las compras por Aplicar Luego"
            Case Else
                CriConforma = ""
                tl1.Text = "Todas las compras"
        End Select

        ' The escaped text is placed inside quoted SQL literals in each branch below.
        Dim FiltroSeguro As String = MySqlHelper.EscapeString(TxtFiltro.Text)

        ' "Por proveedor" and "Por Duplicidad" match a substring with LIKE, while the other labels
        ' need an exact match. With an empty filter, LIKE '%%' matches every row, but the equality
        ' cases match only empty values. An unknown label adds no filter.
        Select Case LbFiltro.Text



            Case "Por proveedor"
                CriProv = " and buy_provnombre like'%" & FiltroSeguro & "%'"
            Case "Por Documento"
                CriProv = " and buy_numerof ='" & FiltroSeguro & "'"
            Case "Por Control"
                CriProv = " and buy_ncontrol ='" & FiltroSeguro & "'"
            Case "Por Referencia"
                CriProv = " and buy_codigo ='" & FiltroSeguro & "'"
            Case "Por Duplicidad"
                CriProv = " and buy_numerof like'%" & FiltroSeguro & "%'"

            Case Else
                CriProv = ""
        End Select

        ' This condition is ANDed with CriConforma. For example, criterion 0 with "Crédito"
        ' requires Buy_conforma to be both 0 and 1, so no rows come back.
        If lblContadoCredito.Text = "Crédito" Then
            CriProv += " and buy_conforma=1"
        ElseIf lblContadoCredito.Text = "Contado" Then
            CriProv += " and buy_conforma=0"
        End If


        pb1.Value = 0

        ' If the connection fails, the method leaves before any query runs or any rows are added.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Function

        ' A new table on each call keeps rows from an earlier load out of this one.
        MyData = New DataTable
        MyCommand.Connection = CoN

        pb1.Value = 0
        ' CriFechas always opens the WHERE clause, and every branch above sets it. Rows are
        ' filtered on buy_fechaa but sorted newest first by buy_fecha.
        MyCommand.CommandText = "select * from lista_compras where " & CriFechas & CriConforma & CriProv & " Order By buy_fecha Desc;"

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            ' With Maximum equal to the row count, pb1.Value = p stays inside the range 0 to
            ' count-1.
            Dbcompra.Rows.Clear()
            pb1.Maximum = MyData.Rows.Count

            If MyData.Rows.Count > 0 Then
                Dim p As Int32

                For p = 0 To MyData.Rows.Count - 1

                    ' CDbl on an empty string throws, so a NULL in any numeric column used below
                    ' stops the load at that row; the Catch reports it.
                    Dim MyTasaCambio As Double = CDbl(MyData.Rows(p).Item("buy_tasacambio").ToString)
                    Dim MyTasaOtraMoneda As Double = 0
                    ' Val yields 0 for text that is not numeric, where CDbl would throw.
                    Dim MonedaDoc As String = DevMonedaSTR(Val(MyData.Rows(p).Item("Buy_moneda").ToString))
                    Dim MontoFacTotal As Double = CDbl(MyData.Rows(p).Item("Buy_total").ToString)
                    Dim MyBuyPagosCode As Integer = Val(MyData.Rows(p).Item("buypagoscode").ToString)

                    Dim MyPorcentIva As Double = 0
                    ' buy_fechaa, the column the date filter uses, is shown in hidden column 21.
                    Dim MyFechaAplicada As String = FechaFormatedCustomFromYMD(MyData.Rows(p).Item("Buy_fechaa").ToString)
                    Dim MyMontoBase1 As Double = CDbl(MyData.Rows(p).Item("Buy_basea1").ToString)

                    ' DevPorcentDos runs only when the base is positive; otherwise column 20 gets
                    ' 0.
                    If MyMontoBase1 > 0 Then
                        Dim Monto2 As Double = CDbl(MyData.Rows(p).Item("Buy_flete1").ToString)
                        Dim Monto3 As Double = CDbl(MyData.Rows(p).Item("Buy_flete2").ToString)
                        Dim Monto4 As Double = CDbl(MyData.Rows(p).Item("Buy_flete3").ToString)
                        Dim Monto5 As Double = CDbl(MyData.Rows(p).Item("Buy_baseimport").ToString)
                        ' The sum adds the three freight amounts and the import base.
                        Dim MontoAcarreos = Monto2 + Monto3 + Monto4 + Monto5
                        MyPorcentIva = DevPorcentDos(MyMontoBase1, MontoAcarreos)
                    End If

                    ' A total of 1000 with a rate of 40 gives 25 in the other currency. A zero
                    ' rate leaves 0 instead of the Infinity that Double division would give.
                    If MyTasaCambio > 0 Then
                        MyTasaOtraMoneda = MontoFacTotal / MyTasaCambio
                    End If

                    ' Arguments are positional and must stay in the order of columns 0 to 22.
                    ' Column 17 gets the raw rate without My_Formati.
                    Dbcompra.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(p).Item("buy_fecha").ToString),
                                                                   MyData.Rows(p).Item("buy_provnombre").ToString,
                                                                   MyData.Rows(p).Item("buy_provrif").ToString,
                                                                   MyData.Rows(p).Item("buy_numerof").ToString,
                                                                   MyData.Rows(p).Item("buy_ncontrol").ToString,
                                                                   MyData.Rows(p).Item("buy_codigo").ToString,
                                                                   MyData.Rows(p).Item("buy_idprov").ToString,
                                                                   FechaFormatedCustomFromYMD(MyData.Rows(p).Item("buy_fechavence").ToString),
                                                                   MonedaDoc,
                                                                   DevSatusCompraSTR(Val(MyData.Rows(p).Item("Buy_status").ToString)),
                                                                   DevSatusAplicationSTR(Val(MyData.Rows(p).Item("Buy_conforma").ToString)),
                                                                   My_Formati(MontoFacTotal, DecTot, 1),
                                                                   MyData.Rows(p).Item("Buy_usuario").ToString,
                                                                   MyData.Rows(p).Item("Buy_equipo").ToString,
                                                                   TipoDocCompraGastosSTR(Val(MyData.Rows(p).Item("Buy_doc").ToString)),
                                                                   LoDevAmbitoSTR(Val(MyData.Rows(p).Item("Buy_ambito").ToString)),
                                                                   My_Formati(CDbl(MyData.Rows(p).Item("Buy_pagado").ToString), DecTot, 1),
                                                                   MyTasaCambio,
                                                                   My_Formati(MyTasaOtraMoneda, DecTot, 1),
                                                                   My_Formati(CDbl(MyData.Rows(p).Item("Buy_indirects").ToString), DecTot, 1),
                                                                   My_Formati(MyPorcentIva, DecTot, 1),
                                                                   MyFechaAplicada,
                                                                   MyBuyPagosCode)

                    pb1.Value = p


                    ' Only the first three cells of the row at RowCount - 1 are tinted:
                    ' Buy_conforma 1 gives white, 2 gives light cyan, and any other value,
                    ' including 0, gives light blue.
                    If Val(MyData.Rows(p).Item("Buy_conforma").ToString) = 1 Then
                        Dbcompra.Item(0, Dbcompra.RowCount - 1).Style.BackColor = Color.White
                        Dbcompra.Item(1, Dbcompra.RowCount - 1).Style.BackColor = Color.White
                        Dbcompra.Item(2, Dbcompra.RowCount - 1).Style.BackColor = Color.White
                    ElseIf Val(MyData.Rows(p).Item("Buy_conforma").ToString) = 2 Then
                        Dbcompra.Item(0, Dbcompra.RowCount - 1).Style.BackColor = Color.LightCyan
                        Dbcompra.Item(1, Dbcompra.RowCount - 1).Style.BackColor = Color.LightCyan
                        Dbcompra.Item(2, Dbcompra.RowCount - 1).Style.BackColor = Color.LightCyan
                    Else
                        Dbcompra.Item(0, Dbcompra.RowCount - 1).Style.BackColor = Color.LightBlue
                        Dbcompra.Item(1, Dbcompra.RowCount - 1).Style.BackColor = Color.LightBlue
                        Dbcompra.Item(2, Dbcompra.RowCount - 1).Style.BackColor = Color.LightBlue
                    End If

                Next

                ' The bar is reset after the loop so it does not stay at the last row's position.
                pb1.Value = 0

            End If

            ' The connection is closed before SumarHistoricos, which runs over the rows just
            ' loaded.
            CN_Close(CoN)
            SumarHistoricos()

        Catch ex As Exception
            ' Any failure closes the connection, empties the grid and its totals, and says why.
            CN_Close(CoN)
            Dbcompra.Rows.Clear()
            SumarHistoricos()
            MsgBox("¡Imposible mostrar las compras!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Compras")
            Exit Function
        End Try

    End Function
End Class
