' Builds a product stock audit grid from the productos table by recomputing each product's
' expected stock from its movement counters and comparing it with the sum of its stock buckets.
' Rep_Product_AuditoriaEXT connects, fills the shared MyData table, rebuilds the columns of
' Lreports.Dbh, then adds one row per product that has any nonzero movement or stock. Each row
' gets an Okey or Falla verdict from the difference between the two totals. SumaAuditoriaExis runs
' after the grid is filled and the connection is closed, and the Boolean result tells the caller
' whether any row was produced.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class ReportsAll

    Public Function Rep_Product_AuditoriaEXT() As Boolean
        ' When ConectaLe returns False, the empty branch is taken and the function reaches its end
        ' with no Return, so Visual Basic hands back the Boolean default False.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
        Else
            ' A new DataTable on every call keeps rows from an earlier run out of this fill;
            ' MyCommand, MyAdapter and CoN are shared members and are reused.
            MyData = New DataTable
            MyCommand.Connection = CoN
            ' Rows whose pden equals 1 are excluded, and the grid keeps the ascending pdescribe
            ' order because rows are added in loop order.
            Dim Cxt As String = "select pcode,pdescribe,pmedida,pdepartamento,pexiste,pdeposito1,pdeposito2,pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10,pcomprometido,papartado,pproduce,pinventarioinicial,pentradasx,psalidasx,pajustadox,pproducido,pinproduce,ptrasladoenviado,pmedida from productos WHERE pden <> 1 order by pdescribe asc;"
            Try

                MyCommand.CommandText = Cxt
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)

                ' Columns and rows are both cleared so a repeated run rebuilds the 22-column
                ' layout instead of appending to the previous one.
                Lreports.Dbh.Columns.Clear()
                Lreports.Dbh.Rows.Clear()
                ' The integer first argument goes to the column-name parameter, so the columns are
                ' named "0" through "21" while the second argument is the header text.
                Lreports.Dbh.Columns.Add(0, "Codigo")
                Lreports.Dbh.Columns.Add(1, "Producto")
                Lreports.Dbh.Columns.Add(2, "Departamento")
                Lreports.Dbh.Columns.Add(3, "Tipo")
                Lreports.Dbh.Columns.Add(4, "Exis.Inicial")
                Lreports.Dbh.Columns.Add(5, "IngresosxComp/Otr")
                Lreports.Dbh.Columns.Add(6, "IngresosxProducc")
                Lreports.Dbh.Columns.Add(7, "Total Ingresos")
                Lreports.Dbh.Columns.Add(8, "SalidasxAjustes")
                Lreports.Dbh.Columns.Add(9, "SalidasxProducc")
                Lreports.Dbh.Columns.Add(10, "SalidasxVentas")
                Lreports.Dbh.Columns.Add(11, "SalidasxTrasla")
                Lreports.Dbh.Columns.Add(12, "Total Salidas")
                Lreports.Dbh.Columns.Add(13, "Exis.Local")
                Lreports.Dbh.Columns.Add(14, "Exis.Depositos")
                Lreports.Dbh.Columns.Add(15, "Exis.Apartada")
                Lreports.Dbh.Columns.Add(16, "Exis.EnProducc")
                Lreports.Dbh.Columns.Add(17, "Exis.Comprmeti")
                Lreports.Dbh.Columns.Add(18, "Total Existenc")
                Lreports.Dbh.Columns.Add(19, "Exis.Cmprobada")
                Lreports.Dbh.Columns.Add(20, "Exis.Fallida")
                Lreports.Dbh.Columns.Add(21, "Result.Auditor")

                ' Columns 4 through 20 are right-aligned, while the four text columns and the
                ' verdict column 21 keep the default alignment.
                Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                Dim Bandera As Boolean = False

                For i As Integer = 0 To MyData.Rows.Count - 1

                    Dim flagprint As Boolean = True

                    ' Every numeric field is read the same way: passed through My_Formati with the
                    ' format DevFormatoUnidadINT returns for the row's pmedida and mode 0, then
                    ' through Reemplazardecimales, then CDbl; a string CDbl cannot convert throws
                    ' and ends in the Catch. Ventas holds pinventarioinicial and fills the
                    ' Exis.Inicial column.
                    Dim Ventas As Double = CDbl(Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pinventarioinicial").ToString, DevFormatoUnidadINT(MyData.Rows(i).Item("pmedida").ToString), 0)))

                    ' Inflows are pinproduce plus pentradasx, for example 2 + 5 = 7.
                    Dim INGRESOSX As Double = CDbl(Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pinproduce").ToString, DevFormatoUnidadINT(MyData.Rows(i).Item("pmedida").ToString), 0))) +
                                              CDbl(Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pentradasx").ToString, DevFormatoUnidadINT(MyData.Rows(i).Item("pmedida").ToString), 0)))

                    ' SALIDASX holds only pajustadox plus pproducido, an intermediate total that
                    ' is not displayed.
                    Dim SALIDASX As Double = CDbl(Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pajustadox").ToString, DevFormatoUnidadINT(MyData.Rows(i).Item("pmedida").ToString), 0))) +
                                             CDbl(Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pproducido").ToString, DevFormatoUnidadINT(MyData.Rows(i).Item("pmedida").ToString), 0)))
                    ' All outflows are SALIDASX plus psalidasx and ptrasladoenviado, for example 1
                    ' + 2 + 3 + 0 = 6.
                    Dim SALIDASXAJU As Double = SALIDASX +
                                             CDbl(Reemplazardecimales(My_Formati(MyData.Rows(i).Item("psalidasx").ToString, DevFormatoUnidadINT(MyData.Rows(i).Item("pmedida").ToString), 0))) +
                                             CDbl(Reemplazardecimales(My_Formati(MyData.Rows(i).Item("ptrasladoenviado").ToString, DevFormatoUnidadINT(MyData.Rows(i).Item("pmedida").ToString), 0)))

                    ' The ten deposit fields pdeposito1 to pdeposito10 are summed into one value
                    ' shown in Exis.Depositos and added again into Total_Exis.
                    Dim Exis_Depositos As Double = CDbl(Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pdeposito1").ToString, DevFormatoUnidadINT(MyData.Rows(i).Item("pmedida").ToString), 0))) +
                                                    CDbl(Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pdeposito2").ToString, DevFormatoUnidadINT(MyData.Rows(i).Item("pmedida").ToString), 0))) +
                                                    CDbl(Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pdeposito3").ToString, DevFormatoUnidadINT(MyData.Rows(i).Item("pmedida").ToString), 0))) +
                                                    CDbl(Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pdeposito4").ToString, DevFormatoUnidadINT(MyData.Rows(i).Item("pmedida").ToString), 0))) +
                                                    CDbl(Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pdeposito5").ToString, DevFormatoUnidadINT(MyData.Rows(i).Item("pmedida").ToString), 0))) +
                                                    CDbl(Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pdeposito6").ToString, DevFormatoUnidadINT(MyData.Rows(i).Item("pmedida").ToString), 0))) +
                                                    CDbl(Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pdeposito7").ToString, DevFormatoUnidadINT(MyData.Rows(i).Item("pmedida").ToString), 0))) +
                                                    CDbl(Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pdeposito8").ToString, DevFormatoUnidadINT(MyData.Rows(i).Item("pmedida").ToString), 0))) +
                                                    CDbl(Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pdeposito9").ToString, DevFormatoUnidadINT(MyData.Rows(i).Item("pmedida").ToString), 0))) +
                                                    CDbl(Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pdeposito10").ToString, DevFormatoUnidadINT(MyData.Rows(i).Item("pmedida").ToString), 0)))

                    ' Stock actually held is pexiste + pcomprometido + papartado + pproduce +
                    ' deposits, for example 8 + 1 + 1 + 0 + 2 = 12.
                    Dim Total_Exis As Double = CDbl(Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pexiste").ToString, DevFormatoUnidadINT(MyData.Rows(i).Item("pmedida").ToString), 0))) +
                                               CDbl(Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pcomprometido").ToString, DevFormatoUnidadINT(MyData.Rows(i).Item("pmedida").ToString), 0))) +
                                               CDbl(Reemplazardecimales(My_Formati(MyData.Rows(i).Item("papartado").ToString, DevFormatoUnidadINT(MyData.Rows(i).Item("pmedida").ToString), 0))) +
                                               CDbl(Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pproduce").ToString, DevFormatoUnidadINT(MyData.Rows(i).Item("pmedida").ToString), 0))) +
                                               Exis_Depositos

                    ' Expected stock is the initial value plus inflows minus outflows, so with the
                    ' numbers above 10 + 7 - 6 = 11.
                    Dim Tot_Exis As Double = Ventas + INGRESOSX - SALIDASXAJU
                    ' Positive means more stock is held than the movements explain; with 12 - 11
                    ' the result is 1 and the row becomes Falla, while 0.0004 rounds to 0 and
                    ' stays Okey.
                    Dim Res_Exis As Double = Total_Exis - Tot_Exis
                    Dim Res_Audi_Exis As String = "Okey"
                    ' The difference is rounded to three decimals, the finest precision shown, so
                    ' any difference that remains nonzero marks the product as Falla.
                    If Math.Round(Res_Exis, 3) > 0 Or Math.Round(Res_Exis, 3) < 0 Then
                        Res_Audi_Exis = "Falla"
                    End If

                    ' The test is on the sum of the five totals, not on each one, so a product
                    ' with no initial stock, movements or stock is left out of the grid, as is any
                    ' row whose totals add up to zero.
                    If (Ventas + INGRESOSX + SALIDASXAJU + Exis_Depositos + Total_Exis) = 0 Then
                        flagprint = False
                    End If

                    ' Display precision is 0 decimals when pmedida equals DevUniMedidaStr(0) and 3
                    ' for every other unit, independent of the format used when parsing.
                    Dim DecimalesFormato As Integer = 0
                    If MyData.Rows(i).Item("pmedida").ToString <> DevUniMedidaStr(0) Then
                        DecimalesFormato = 3
                    End If

                    If flagprint = True Then
                        ' Values must be passed in the same order as the 22 columns added above.
                        ' Totals come from the computed doubles, while single fields such as
                        ' pentradasx are reformatted from the raw column text. Columns 18 to 20
                        ' receive Total_Exis, Tot_Exis and Res_Exis, and column 21 the verdict
                        ' text.
                        Lreports.Dbh.Rows.Add(MyData.Rows(i).Item("pcode").ToString, MyData.Rows(i).Item("pdescribe").ToString,
                                              MyData.Rows(i).Item("pdepartamento").ToString,
                                              MyData.Rows(i).Item("pmedida").ToString,
                                              My_Formati(Ventas, DecimalesFormato, 1),
                                              My_Formati(Reemplazardecimales(MyData.Rows(i).Item("pentradasx").ToString), DecimalesFormato, 1),
                                              My_Formati(Reemplazardecimales(MyData.Rows(i).Item("pinproduce").ToString), DecimalesFormato, 1),
                                              My_Formati(INGRESOSX, DecimalesFormato, 1),
                                              My_Formati(Reemplazardecimales(MyData.Rows(i).Item("pajustadox").ToString), DecimalesFormato, 1),
                                              My_Formati(Reemplazardecimales(MyData.Rows(i).Item("pproducido").ToString), DecimalesFormato, 1),
                                              My_Formati(Reemplazardecimales(MyData.Rows(i).Item("psalidasx").ToString), DecimalesFormato, 1),
                                              My_Formati(Reemplazardecimales(MyData.Rows(i).Item("ptrasladoenviado").ToString), DecimalesFormato, 1),
                                              My_Formati(SALIDASXAJU, DecimalesFormato, 1),
                                              My_Formati(Reemplazardecimales(MyData.Rows(i).Item("pexiste").ToString), DecimalesFormato, 1),
                                              My_Formati(Exis_Depositos, DecimalesFormato, 1),
                                              My_Formati(Reemplazardecimales(MyData.Rows(i).Item("papartado").ToString), DecimalesFormato, 1),
                                              My_Formati(Reemplazardecimales(MyData.Rows(i).Item("pproduce").ToString), DecimalesFormato, 1),
                                              My_Formati(Reemplazardecimales(MyData.Rows(i).Item("pcomprometido").ToString), DecimalesFormato, 1),
                                              My_Formati(Total_Exis, DecimalesFormato, 1),
                                              My_Formati(Tot_Exis, DecimalesFormato, 1),
                                              My_Formati(Res_Exis, DecimalesFormato, 1),
                                              Res_Audi_Exis)
                    End If
                Next

                ' The connection is closed only after the loop because MyData already holds all
                ' rows, and SumaAuditoriaExis is called after the grid holds every printed row.
                CN_Close(CoN)
                SumaAuditoriaExis()

                ' True only when at least one row was printed, so an empty table or a table whose
                ' products all have zero totals returns False.
                If Lreports.Dbh.Rows.Count > 0 Then
                    Return True
                Else
                    Return False
                End If

            Catch ex As Exception
                ' Any exception in the query, the conversions or the grid closes the connection
                ' and returns False; rows added to Lreports.Dbh before the failure stay in the
                ' grid.
                CN_Close(CoN)
                Return False
            End Try
        End If
    End Function

End Class
