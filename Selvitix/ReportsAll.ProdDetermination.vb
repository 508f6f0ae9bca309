' Builds two product reports into the shared grid Lreports.Dbh, one on stock and profit margin per
' product and one on the components of composite products with their costs. Each method opens CoN
' through ConectaLe and loads rows into the shared MyData through MyCommand and MyAdapter. It then
' clears and redefines the grid columns, adds one grid row per query row and closes CoN. Each
' returns True only when the grid ends up with rows. The composite list closes the connection
' before its per-row lookups through RellenarDatosProducto and DevPcostoProducto.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class ReportsAll

    Public Function Rep_Product_ByDetermination() As Boolean

        ' If the connection fails, this branch is empty and the function falls through to the
        ' default Boolean result, False.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
        Else

            MyData = New DataTable
            MyCommand.Connection = CoN
            ' The stock and deposit columns are kept in a separate string and spliced into the
            ' select list, so they can be read by name in the loop below.
            Dim o As String = ",pexiste,pdeposito1,pdeposito2,pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10,pcomprometido,papartado,pproduce"
            Dim str As String = "select pcode,pdescribe,pdepartamento,pmoneydif,pcosto,pventa1,pporc1,pmedida,piva" + o + " from productos order by pdescribe asc;"
            Try
                MyCommand.CommandText = str
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)

                With Lreports
                    ' Lreports.Dbh is shared by other reports, so its old columns and rows are
                    ' removed before the fourteen columns of this report are defined.
                    .Dbh.Columns.Clear()
                    .Dbh.Rows.Clear()

                    .Dbh.Columns.Add(0, "Codigo")
                    .Dbh.Columns.Add(1, "Producto")
                    .Dbh.Columns.Add(2, "Departamento")

                    .Dbh.Columns.Add(3, "Existencia")


                    ' Mone and Monex1 here are the class-level currency members; the Mone declared
                    ' inside the loop below is a different local Integer.
                    .Dbh.Columns.Add(4, "Costo " & Mone.ToString)
                    .Dbh.Columns.Add(5, "Costo " & Monex1.ToString)
                    .Dbh.Columns.Add(6, "P.Venta " & Mone.ToString)
                    .Dbh.Columns.Add(7, "P.Venta " & Monex1.ToString)
                    .Dbh.Columns.Add(8, "Tasa Cambio")
                    .Dbh.Columns.Add(9, "% Ganancia")
                    .Dbh.Columns.Add(10, "% Ganancia Afectada")
                    .Dbh.Columns.Add(11, "Ganancia Neta " & Mone.ToString)
                    .Dbh.Columns.Add(12, "Ganancia Neta " & Monex1.ToString)
                    .Dbh.Columns.Add(13, "Resultado")

                    .Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                    .Dbh.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Dbh.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
                ' pri and ue are declared but not read in this method.
                Dim pri As Boolean = False
                Dim j As Integer
                Dim ue As Integer

                For j = 0 To MyData.Rows.Count - 1

                    ' Total stock is pexiste plus pdeposito1 through pdeposito10, eleven values in
                    ' all. Each one is passed through My_Formati, then Reemplazardecimales, then
                    ' CDbl before being summed, so every quantity is reparsed from formatted text.
                    Dim canAct As Double = CDbl(Reemplazardecimales(My_Formati(CDbl(MyData.Rows(j)("pexiste").ToString), DevFormatoUnidadINT(MyData.Rows(j)("pmedida").ToString), 0))) + CDbl(Reemplazardecimales(My_Formati(CDbl(MyData.Rows(j)("pdeposito1").ToString), DevFormatoUnidadINT(MyData.Rows(j)("pmedida").ToString), 0))) + CDbl(Reemplazardecimales(My_Formati(CDbl(MyData.Rows(j)("pdeposito2").ToString), DevFormatoUnidadINT(MyData.Rows(j)("pmedida").ToString), 0))) + CDbl(Reemplazardecimales(My_Formati(CDbl(MyData.Rows(j)("pdeposito3").ToString), DevFormatoUnidadINT(MyData.Rows(j)("pmedida").ToString), 0))) + CDbl(Reemplazardecimales(My_Formati(CDbl(MyData.Rows(j)("pdeposito4").ToString), DevFormatoUnidadINT(MyData.Rows(j)("pmedida").ToString), 0))) + CDbl(Reemplazardecimales(My_Formati(CDbl(MyData.Rows(j)("pdeposito5").ToString), 5, 0))) + CDbl(Reemplazardecimales(My_Formati(CDbl(MyData.Rows(j)("pdeposito6").ToString), DevFormatoUnidadINT(MyData.Rows(j)("pmedida").ToString), 0))) + CDbl(Reemplazardecimales(My_Formati(CDbl(MyData.Rows(j)("pdeposito7").ToString), DevFormatoUnidadINT(MyData.Rows(j)("pmedida").ToString), 0))) + CDbl(Reemplazardecimales(My_Formati(CDbl(MyData.Rows(j)("pdeposito8").ToString), DevFormatoUnidadINT(MyData.Rows(j)("pmedida").ToString), 0))) + CDbl(Reemplazardecimales(My_Formati(CDbl(MyData.Rows(j)("pdeposito9").ToString), 5, 0))) + CDbl(Reemplazardecimales(My_Formati(CDbl(MyData.Rows(j)("pdeposito10").ToString), DevFormatoUnidadINT(MyData.Rows(j)("pmedida").ToString), 0)))

                    Dim Cu As Double = 0
                    Dim Vu1 As Double = 0

                    Dim Cu1 As Double = 0

                    Dim Vu11 As Double = 0

                    ' Reemplazardecimales is applied to the text before CDbl, so the stored
                    ' decimal separator matches what CDbl parses.
                    Cu = CDbl(Reemplazardecimales(MyData.Rows(j)("pcosto").ToString))

                    Vu1 = CDbl(Reemplazardecimales(MyData.Rows(j)("pventa1").ToString))

                    ' pmoneydif selects the product's own currency, and its exchange rate converts
                    ' the stored cost and price through PriceInDifMoneyUPS.
                    Dim Mone As Integer = CInt(Val(MyData.Rows(j)("pmoneydif").ToString))

                    Dim ValMone As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(Mone))

                    Cu = PriceInDifMoneyUPS(Cu, ValMone)

                    Vu1 = PriceInDifMoneyUPS(Vu1, ValMone)

                    Dim iva As Short = CShort(Val(MyData.Rows(j)("piva").ToString))

                    Dim vnow As Double = DevTaxNowValorDbl(DevTaxNameSTR(iva))

                    ' When YesIva is set, tax is taken out of the sale price by dividing by a
                    ' factor built from the tax rate. For vnow 16, Format gives "16.00", removing
                    ' the separator gives "1600", and Val("1.1600") gives 1.16. For vnow 8 the
                    ' result is "08.00", then "0800", then 1.08.
                    If YesIva Then Vu1 = CDbl(My_Formati(Vu1 / Val("1." & Replace(Replace(Format(vnow, "00.00"), ",", ""), ".", "")), DecTot, 0))

                    Dim mone1 As Integer = 1

                    ' ValMone is overwritten with the rate of currency 1. That second rate is what
                    ' column 8 (Tasa Cambio) shows, not the rate of the product's own currency.
                    ValMone = DevMonedaValorcambioInternaDBL(DevMonedaSTR(mone1))

                    ' Cu1 and Vu11 are the same cost and price converted into currency 1 with
                    ' PriceInDifMoneyDownS, and they fill the Monex1 columns.
                    Cu1 = PriceInDifMoneyDownS(Cu, ValMone)

                    Vu11 = PriceInDifMoneyDownS(Vu1, ValMone)

                    Dim Ganancia As Double

                    ' The margin is computed from the converted cost and the tax-free price, not
                    ' from the stored pporc1, which is shown beside it for comparison.
                    Ganancia = DevPorcent(Cu, Vu1)
                    Dim GnetoDevisa1 As Double

                    Dim GnetoBs As Double = Vu1 - Cu
                    Dim GnetoBs1 As Double = Vu11 - Cu1
                    Dim Condi As String = "Con Utilidad"
                    ' A margin of exactly zero is labelled as a loss, the same as a negative one.
                    If Ganancia <= 0 Then Condi = "En Perdida"

                    ' Cell order must match the fourteen columns defined above. Column 8 gets the
                    ' raw ValMone and column 9 the stored pporc1, while column 10 gets the
                    ' computed margin.
                    Lreports.Dbh.Rows.Add(MyData.Rows(j)("pcode").ToString, MyData.Rows(j)("pdescribe").ToString, MyData.Rows(j)("pdepartamento").ToString, My_Formati(canAct, 0, 0), My_Formati(Cu, DecTot, 1), My_Formati(Cu1, DecTot, 1), My_Formati(Vu1, DecTot, 1), My_Formati(Vu11, DecTot, 1), ValMone, My_Formati(CDbl(Reemplazardecimales(MyData.Rows(j)("pporc1").ToString)), DecTot, 1), My_Formati(Ganancia, DecTot, 1), My_Formati(GnetoBs, DecTot, 1), My_Formati(GnetoBs1, DecTot, 1), Condi)
                Next
                CN_Close(CoN)
                ' SumaProdDetermi runs only after every row has been added and the connection
                ' closed.
                SumaProdDetermi()
                If Lreports.Dbh.Rows.Count > 0 Then Return True Else Return False
            Catch ex As Exception
                ' On any failure the connection is closed and False is returned, and rows already
                ' added stay in the grid.
                CN_Close(CoN)
                Return False
            End Try
        End If

    End Function

    Friend Function Rep_ProdCompuestos_List() As Boolean


        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        Else
            With Lreports
                .Dbh.Columns.Clear()
                .Dbh.Rows.Clear()

                .Dbh.Columns.Add(0, "Codigo/Compuesto")
                .Dbh.Columns.Add(1, "Producto/Compuesto")
                .Dbh.Columns.Add(2, "Departamento/Compuesto")

                .Dbh.Columns.Add(3, "Codigo/Componente")
                .Dbh.Columns.Add(4, "Producto/Componente")
                .Dbh.Columns.Add(5, "Departamento/Componente")
                .Dbh.Columns.Add(6, "Tipo/Unidad")
                .Dbh.Columns.Add(7, "Cantidad")
                .Dbh.Columns.Add(8, "Costo Unitario " & Mone.ToString)
                ' Columns.Add takes a name and a header. Names here are "0" to "11", while later
                ' code addresses columns by integer position.
                .Dbh.Columns.Add("9", "Total Costo " & Mone.ToString)
                .Dbh.Columns.Add("10", "Costo Unitario " & Monex1.ToString)
                .Dbh.Columns.Add("11", "Total Costo " & Monex1.ToString)
                .Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Dbh.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With


            ' Ter is appended to the query but is empty, so the command is the plain select
            ' ordered by ccode1.
            Dim Ral As String = "Select * FROM combosS order by ccode1"

            Dim Ter As String = ""

            MyData = New DataTable
            MyCommand.Connection = CoN

            MyCommand.CommandText = Ral & Ter & ";"
            Try

                MyAdapter.SelectCommand = MyCommand

                MyAdapter.Fill(MyData)
                Dim i As Integer
                Dim sto As New Stock
                If MyData.Rows.Count > 0 Then
                    Lreports.BorrarAqui()

                    For i = 0 To MyData.Rows.Count - 1
                        ' Only codes and a few fields come from the query. Columns 1, 2 and 5 are
                        ' left blank for the lookup pass below, and columns 8 to 11 start at 0.
                        ' cdepartamento goes into column 6 and cporc1 into column 7 (Cantidad).
                        Dim Line() As String = {MyData.Rows(i)("ccode1").ToString, "", "", MyData.Rows(i)("ccode2").ToString, MyData.Rows(i)("cdescribe").ToString, "", MyData.Rows(i)("cdepartamento").ToString, CDbl(Reemplazardecimales(MyData.Rows(i)("cporc1").ToString)), 0, 0, 0, 0}
                        Lreports.Dbh.Rows.Add(Line)
                    Next

                End If
                ' The connection is closed before the lookup loop, so the grid is the only data
                ' source from here on.
                CN_Close(CoN)

                For i = 0 To Lreports.Dbh.Rows.Count - 1
                    ' Rows with an empty composite code are skipped entirely.
                    If Lreports.Dbh(0, i).Value <> "" Then

                        ' RellenarDatosProducto returns fields separated by "|". At least two
                        ' fields (UBound > 0) are needed: the first is written as the description
                        ' and the second as the department, so "Tornillo|Ferreteria" fills columns
                        ' 1 and 2.
                        Dim arr() As String = Split(RellenarDatosProducto(Lreports.Dbh(0, i).Value), "|")
                        If UBound(arr) > 0 Then
                            Lreports.Dbh(1, i).Value = arr(0)
                            Lreports.Dbh(2, i).Value = arr(1)
                        End If
                        Dim arr1() As String = Split(RellenarDatosProducto(Lreports.Dbh(3, i).Value), "|")
                        ' Costs are filled only when the component lookup returns at least two
                        ' fields; otherwise columns 8 to 11 keep their initial 0.
                        If UBound(arr1) > 0 Then
                            Lreports.Dbh(4, i).Value = arr1(0)
                            Lreports.Dbh(5, i).Value = arr1(1)

                            Dim Cant As Double = 0
                            Dim cost As Double

                            cost = DevPcostoProducto(Lreports.Dbh(3, i).Value)

                            ' A non-numeric quantity leaves Cant at 0, so both totals for that row
                            ' come out as 0.
                            If IsNumeric(Lreports.Dbh(7, i).Value) Then Cant = Lreports.Dbh(7, i).Value

                            ' The line total is unit cost times quantity; a cost of 2.5 with
                            ' quantity 4 gives 10. Both the unit cost and the total are then
                            ' converted with Monex1's rate for columns 10 and 11.
                            Dim Ct As Double = cost * Cant
                            Dim Cu1 As Double = PriceInDifMoneyDownS(cost, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                            Dim Ct1 As Double = PriceInDifMoneyDownS(Ct, DevMonedaValorcambioInternaDBL(Monex1.ToString))

                            Lreports.Dbh(8, i).Value = My_Formati(cost, DecTot, 1)
                            Lreports.Dbh(9, i).Value = My_Formati(Ct, DecTot, 1)
                            Lreports.Dbh(10, i).Value = My_Formati(Cu1, DecTot, 1)
                            Lreports.Dbh(11, i).Value = My_Formati(Ct1, DecTot, 1)
                        End If

                    End If
                Next


                ' The result depends on grid rows, so a successful query with no composite rows
                ' returns False.
                If Lreports.Dbh.Rows.Count > 0 Then Return True Else Return False
            Catch ex As Exception
                CN_Close(CoN)
                Return False
            End Try
        End If
    End Function

End Class
