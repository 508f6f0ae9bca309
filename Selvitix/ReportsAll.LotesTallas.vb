' Builds two inventory reports into the Lreports grid Dbh. The lot report reads the Lotes table
' and sums eleven stock columns per lot. It rates each expiry date against the register date and a
' one-month window, then fills product name and classification per row from RellenarDatosProducto.
' The size and colour report reads flagged products and stages rows with positive stock in
' VirtualGrid, then copies them into Dbh with indented sub-rows from DevTallyCol. Both reuse CoN,
' MyCommand, MyAdapter and MyData, close via CN_Close, and return True only when Dbh ends with at
' least one row.
Imports Selvitix.ModMain
Imports Selvitix.Module1
Imports System.Security.Cryptography
Imports Selvitix.TicketTool
Imports System.Data.SqlClient

Partial Public Class ReportsAll
    ''' <summary>
    ''' siestavencido keeps only lots rated expired or near expiry (status 1 or 2). siexistencia
    ''' adds a stock filter and ordering by lpcode. Returns False on connection failure, on any
    ''' exception, or when the grid ends empty.
    ''' </summary>
    Friend Function Rep_LotesAll_List(siestavencido As Boolean, siexistencia As Boolean) As Boolean

        ' On connection failure nothing below runs, so the grid keeps whatever it showed before.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        With Lreports
            ' Columns are rebuilt on every call, and later code addresses them by index: column 0
            ' holds the code that the second pass reads, and columns 1 and 18 to 21 are filled by
            ' that pass.
            .Dbh.Columns.Clear()
            .Dbh.Rows.Clear()
            .Dbh.Columns.Add(0, "Codigo")
            .Dbh.Columns.Add(1, "Producto")
            .Dbh.Columns.Add(2, "Nro. Lote")
            .Dbh.Columns.Add(3, "Vencimiento")
            .Dbh.Columns.Add(4, "Status Vence ")
            .Dbh.Columns.Add(5, "Total Existencias")
            .Dbh.Columns.Add(6, "Precio *")
            .Dbh.Columns.Add(7, "Exist. Local")
            .Dbh.Columns.Add(8, "Deposito 1")
            .Dbh.Columns.Add(9, "Deposito 2")
            .Dbh.Columns.Add(10, "Deposito 3")
            .Dbh.Columns.Add(11, "Deposito 4")
            .Dbh.Columns.Add(12, "Deposito 5")
            .Dbh.Columns.Add(13, "Deposito 6")
            .Dbh.Columns.Add(14, "Deposito 7")
            .Dbh.Columns.Add(15, "Deposito 8")
            .Dbh.Columns.Add(16, "Deposito 9")
            .Dbh.Columns.Add(17, "Deposito 10")
            .Dbh.Columns.Add(18, "Departamento")
            .Dbh.Columns.Add(19, "Sub-Departamento")
            .Dbh.Columns.Add(20, "Marca")
            .Dbh.Columns.Add(21, "Referencia")

            ' Columns 5 to 17 hold the total, price and per-location stock figures, so they are
            ' right-aligned.
            .Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Dbh.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Dbh.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Dbh.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Dbh.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Dbh.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Dbh.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Dbh.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        End With

        ' Called here on the emptied grid and again at the end, once rows and product data are
        ' filled.
        SumarRepLotes()
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim msg As String = "Select lpcode,lpcombo,lpvence" &
                             ",lexiste,lexiste1,lexiste2,lexiste3,lexiste4,lexiste5,lexiste6,lexiste7,lexiste8,lexiste9,lexiste10" &
                             ",lpprecio,lpcosto,lpor from Lotes"
        Dim filtro As String = ""
        ' A lot passes if any single column is positive, so lexiste=5 and lexiste1=-5 is kept with
        ' a total of 0. Without this flag there is neither a WHERE nor an ORDER BY, and rows come
        ' in database order.
        If siexistencia Then filtro = " where lexiste>0 or lexiste1>0 or lexiste2>0 or lexiste3>0 or lexiste4>0 or lexiste5>0 or lexiste6>0 or lexiste7>0 or lexiste8>0 or lexiste9>0 or lexiste10>0 order by lpcode asc"
        MyCommand.CommandText = msg & filtro & ";"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                ' The grid is only cleared by BorrarAqui when the query returned rows.
                Lreports.BorrarAqui()
                For i As Integer = 0 To MyData.Rows.Count - 1
                    Dim in_vence As String = "Indeterminado"
                    Dim ist As Boolean = True
                    ' The reference date comes from the text of Main.LblFecaja by implicit
                    ' conversion; text that is not a date throws, and the Catch returns False.
                    Dim fecha_act As Date = Main.LblFecaja.Text
                    Dim status_vence As Integer = 0 ' 1 significa producto vencido , 2 significa que esta por vencer
                    Dim fecha_vence As String = MyData.Rows(i)("lpvence").ToString
                    ' The near-expiry limit is one month after the system clock's date, not after
                    ' fecha_act; DateAdd clamps month ends, so March 31 gives April 30.
                    Dim fecha_select As Date = DateAdd(DateInterval.Month, +1, Date.Today.Date)
                    ' Reemplazardecimales turns each stock text into a Double before summing.
                    Dim lexiste As Double = Reemplazardecimales(MyData.Rows(i)("lexiste").ToString)
                    Dim lexiste1 As Double = Reemplazardecimales(MyData.Rows(i)("lexiste1").ToString)
                    Dim lexiste2 As Double = Reemplazardecimales(MyData.Rows(i)("lexiste2").ToString)
                    Dim lexiste3 As Double = Reemplazardecimales(MyData.Rows(i)("lexiste3").ToString)
                    Dim lexiste4 As Double = Reemplazardecimales(MyData.Rows(i)("lexiste4").ToString)
                    Dim lexiste5 As Double = Reemplazardecimales(MyData.Rows(i)("lexiste5").ToString)
                    Dim lexiste6 As Double = Reemplazardecimales(MyData.Rows(i)("lexiste6").ToString)
                    Dim lexiste7 As Double = Reemplazardecimales(MyData.Rows(i)("lexiste7").ToString)
                    Dim lexiste8 As Double = Reemplazardecimales(MyData.Rows(i)("lexiste8").ToString)
                    Dim lexiste9 As Double = Reemplazardecimales(MyData.Rows(i)("lexiste9").ToString)
                    Dim lexiste10 As Double = Reemplazardecimales(MyData.Rows(i)("lexiste10").ToString)
                    Dim total_exit As Double = lexiste + lexiste1 + lexiste2 + lexiste3 + lexiste4 + lexiste5 + lexiste6 + lexiste7 + lexiste8 + lexiste9 + lexiste10
                    ' An empty or unparseable lpvence stays "Indeterminado" with status 0, so it
                    ' is dropped when siestavencido is set.
                    If IsDate(fecha_vence) Then
                        ' Equal dates count as expired: with fecha_act on the 10th, a lot expiring
                        ' on the 10th is "Vencido", and one expiring on the 25th with fecha_select
                        ' after it is "Por Vencer". The >= test in the ElseIf always holds once
                        ' this first test fails.
                        If CDate(fecha_vence) <= fecha_act Then
                            status_vence = 1
                            in_vence = "Vencido"
                        ElseIf (CDate(fecha_vence) <= fecha_select) And (CDate(fecha_vence) >= fecha_act) Then
                            status_vence = 2
                            in_vence = "Por Vencer"
                        Else
                            in_vence = "Correcto"
                        End If
                    End If

                    ' With the filter off, ist stays True and every fetched lot is shown.
                    If siestavencido Then
                        ist = False
                        If status_vence > 0 Then ist = True
                    End If
                    If ist Then
                        Dim item(22) As String : Dim I_costo As Double = 0
                        item(0) = MyData.Rows(i)("lpcode").ToString
                        ' The product name is left blank here and filled in the second pass once
                        ' the connection is closed.
                        item(1) = ""
                        item(2) = MyData.Rows(i)("lpcombo").ToString
                        ' Dates are reformatted by FechaFormatedCustomFromYMD; the status above
                        ' was computed from the raw lpvence text.
                        item(3) = FechaFormatedCustomFromYMD(MyData.Rows(i)("lpvence").ToString)
                        item(4) = in_vence
                        ' The Double values go into a String array by implicit conversion, so
                        ' stock figures appear unformatted while the price goes through My_Formati
                        ' with DecTot.
                        item(5) = total_exit
                        item(6) = My_Formati(Reemplazardecimales(MyData.Rows(i)("lpprecio").ToString), DecTot, 1)
                        item(7) = lexiste
                        item(8) = lexiste1
                        item(9) = lexiste2
                        item(10) = lexiste3
                        item(11) = lexiste4
                        item(12) = lexiste5
                        item(13) = lexiste6
                        item(14) = lexiste7
                        item(15) = lexiste8
                        item(16) = lexiste9
                        item(17) = lexiste10
                        item(18) = ""
                        item(19) = ""
                        item(20) = ""
                        item(21) = ""
                        Lreports.Dbh.Rows.Add(item)
                        ' nrow is the index of the row just added; only expired rows are tinted
                        ' LightCoral, and near-expiry rows keep the default colour.
                        Dim nrow As Integer = Lreports.Dbh.Rows.Count - 1
                        If in_vence = "Vencido" Then ColorearUnaLinea(Lreports.Dbh, nrow, Color.LightCoral)
                    End If

                Next
            End If
            ' The connection is closed before the per-row product lookups below.
            CN_Close(CoN)

            For i As Integer = 0 To Lreports.Dbh.Rows.Count - 1
                If Lreports.Dbh(0, i).Value <> "" Then
                    ' The "|"-separated result is mapped in order to name, department,
                    ' sub-department, brand and reference (columns 1, 18, 19, 20, 21).
                    Dim PARTES As String() = Strings.Split(RellenarDatosProducto(Lreports.Dbh(0, i).Value), "|", -1)
                    ' A result with no "|" (UBound 0) leaves those columns blank.
                    If UBound(PARTES) > 0 Then
                        Lreports.Dbh(1, i).Value = PARTES(0)
                        Lreports.Dbh(18, i).Value = PARTES(1)
                        Lreports.Dbh(19, i).Value = PARTES(2)
                        Lreports.Dbh(20, i).Value = PARTES(3)
                        Lreports.Dbh(21, i).Value = PARTES(4)
                    End If
                End If
            Next

            SumarRepLotes()

            If Lreports.Dbh.Rows.Count > 0 Then Return True Else Return False
        Catch ex As Exception
            ' Rows already added before the exception remain in the grid even though False is
            ' returned.
            CN_Close(CoN)
            Return False
        End Try

    End Function

    Friend Function Rep_TallasyColores_List(aul As Int16) As Boolean

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Dim i, kk As Integer
        MyData = New DataTable

        MyCommand.Connection = CoN
        Dim msg As String = "select pcode,preferencia,pdescribe,pdepartamento,pmedida,psublinea,pmarca,piva,pexiste,pdeposito1,pdeposito2,pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10,pden,pcosto,pventa1,pmoneydif,ptallais,pcoloris from productos"
        ' Only products with ptallais or pcoloris above zero are read, sorted by description.
        Dim filtro As String = " where ptallais>0 or pcoloris>0 Order By pdescribe asc;"
        Try
            MyCommand.CommandText = msg & filtro
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            If MyData.Rows.Count > 0 Then
                ' VirtualGrid stages rows so that Dbh is only rebuilt when something qualifies;
                ' the Rows.Add below fills positions 0 to 10, which the copy loop reads back.
                PreparaVirtualGrid(13)
                For i = 0 To MyData.Rows.Count - 1
                    Dim I_costo As Double = Reemplazardecimales(MyData.Rows(i)("pcosto").ToString)
                    Dim I_venta As Double = Reemplazardecimales(MyData.Rows(i)("pventa1").ToString)
                    Dim Proex As Double = 0
                    ' Total stock is pexiste plus the ten deposit columns. Each deposit value goes
                    ' through My_Formati with the precision DevFormatoUnidadINT gives for the
                    ' product's pmedida, then back to a number; pexiste is not formatted.
                    Proex = CDbl(Reemplazardecimales(MyData.Rows(i)("pexiste").ToString)) + Reemplazardecimales(My_Formati(MyData.Rows(i)("pdeposito1").ToString, DevFormatoUnidadINT(MyData.Rows(i)("pmedida").ToString), 0)) + Reemplazardecimales(My_Formati(MyData.Rows(i)("pdeposito2").ToString, DevFormatoUnidadINT(MyData.Rows(i)("pmedida").ToString), 0)) +
                Reemplazardecimales(My_Formati(MyData.Rows(i)("pdeposito3").ToString, DevFormatoUnidadINT(MyData.Rows(i)("pmedida").ToString), 0)) + Reemplazardecimales(My_Formati(MyData.Rows(i)("pdeposito4").ToString, DevFormatoUnidadINT(MyData.Rows(i)("pmedida").ToString), 0)) +
                Reemplazardecimales(My_Formati(MyData.Rows(i)("pdeposito5").ToString, DevFormatoUnidadINT(MyData.Rows(i)("pmedida").ToString), 0)) + Reemplazardecimales(My_Formati(MyData.Rows(i)("pdeposito6").ToString, DevFormatoUnidadINT(MyData.Rows(i)("pmedida").ToString), 0)) +
                Reemplazardecimales(My_Formati(MyData.Rows(i)("pdeposito7").ToString, DevFormatoUnidadINT(MyData.Rows(i)("pmedida").ToString), 0)) + Reemplazardecimales(My_Formati(MyData.Rows(i)("pdeposito8").ToString, DevFormatoUnidadINT(MyData.Rows(i)("pmedida").ToString), 0)) +
                Reemplazardecimales(My_Formati(MyData.Rows(i)("pdeposito9").ToString, DevFormatoUnidadINT(MyData.Rows(i)("pmedida").ToString), 0)) + Reemplazardecimales(My_Formati(MyData.Rows(i)("pdeposito10").ToString, DevFormatoUnidadINT(MyData.Rows(i)("pmedida").ToString), 0))
                    ' Products whose total is zero or negative are skipped. Values are staged in
                    ' the order the Dbh columns 0 to 10 expect: code, description, department,
                    ' sublinea, brand, stock, tax name, cost, sale price, currency name,
                    ' reference.
                    If Proex > 0 Then VirtualGrid.Rows.Add(MyData.Rows(i)("pcode").ToString, MyData.Rows(i)("pdescribe").ToString, MyData.Rows(i)("pdepartamento").ToString, MyData.Rows(i)("psublinea").ToString, MyData.Rows(i)("pmarca").ToString, Proex, DevTaxNameSTR(CInt(Val(MyData.Rows(i)("piva").ToString))), I_costo, I_venta, DevMonedaSTR(CInt(Val(MyData.Rows(i)("pmoneydif").ToString))), MyData.Rows(i)("preferencia").ToString)
                Next
            End If
            ' The connection is closed before DevTallyCol is called for each staged row.
            CN_Close(CoN)
            ' Dbh is cleared and rebuilt only when at least one product qualified.
            If VirtualGrid.Rows.Count > 0 Then
                Lreports.BorrarAqui()
                With Lreports
                    .Dbh.Columns.Clear()
                    .Dbh.Rows.Clear()
                    .Dbh.Columns.Add(0, "Código")
                    .Dbh.Columns.Add(1, "Descripción")
                    .Dbh.Columns.Add(2, "Depart / Talla")
                    .Dbh.Columns.Add(3, "Sub-Depa / Color")
                    .Dbh.Columns.Add(4, "Marca")
                    .Dbh.Columns.Add(5, "Existencia")
                    ' The tax column's header is taken from IVApais.
                    .Dbh.Columns.Add(6, IVApais.ToString)
                    .Dbh.Columns.Add(7, "Precio Costo *")
                    .Dbh.Columns.Add(8, "Precio Venta *")
                    .Dbh.Columns.Add(9, "Moneda")
                    .Dbh.Columns.Add(10, "Referencia")
                    .Dbh.Columns(1).Width = 200
                    .Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
                Lreports.Dbh.Rows.Clear()
                For kk = 0 To VirtualGrid.Rows.Count - 1
                    ' Stock, cost and sale price are formatted with DecTot when copied; the other
                    ' values pass through as staged.
                    Lreports.Dbh.Rows.Add(VirtualGrid(0, kk).Value, VirtualGrid(1, kk).Value, VirtualGrid(2, kk).Value, VirtualGrid(3, kk).Value, VirtualGrid(4, kk).Value, My_Formati(VirtualGrid(5, kk).Value, DecTot, 1), VirtualGrid(6, kk).Value, My_Formati(VirtualGrid(7, kk).Value, DecTot, 1), My_Formati(VirtualGrid(8, kk).Value, DecTot, 1), VirtualGrid(9, kk).Value, VirtualGrid(10, kk).Value)
                    ' The result holds records separated by "[/]", each with tab-separated size,
                    ' colour and quantity.
                    Dim lines As String = DevTallyCol(VirtualGrid(0, kk).Value)
                    If lines <> "" Then
                        Dim IN_item As String() = Strings.Split(lines, "[/]", -1)
                        ' The last split piece is skipped, as for a trailing separator:
                        ' "S\tRed\t3[/]M\tBlue\t2[/]" splits into three pieces, UBound is 2, CoM
                        ' is 1, and two records are shown.
                        Dim CoM As Integer = UBound(IN_item) - 1
                        For j As Integer = 0 To CoM
                            Dim IN_sub_item As String() = Strings.Split(IN_item(j), vbTab, -1)
                            ' A record with an empty size field gets no sub-row.
                            If IN_sub_item(0) <> "" Then
                                Dim valor As Double = 0
                                ' A non-numeric quantity is shown as 0.
                                If IsNumeric(IN_sub_item(2)) Then valor = CDbl(IN_sub_item(2))
                                ' Sub-rows are marked by the indented "*" code and filled with "-"
                                ' in the columns that do not apply.
                                Lreports.Dbh.Rows.Add("   *", "   -------> Talla y Color ---->", IN_sub_item(0), IN_sub_item(1), "-", valor, "-", "-", "-", "-", "-", "-")
                            End If
                        Next
                    End If
                Next
            End If
            ' Returns True only when Dbh has rows, whether from this run or left over from an
            ' earlier report.
            If Lreports.Dbh.Rows.Count > 0 Then Return True Else Return False
        Catch ex As Exception
            ' Any failure, including a row conversion error, closes the connection and returns
            ' False.
            CN_Close(CoN)
            Return False
        End Try
    End Function

End Class
