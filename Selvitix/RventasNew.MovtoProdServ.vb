' Builds a product-and-service movement report in two phases, with the ReportPreparing progress
' window reset at the start of each phase. Phase one walks the sales summary grid Db1 and, for
' rows not yet flagged, fetches movement records, parses them, adjusts prices and sums them per
' code and measure in a dictionary. Phase two sorts those entries by description, adds department,
' existence and cost data, and fills Lreports.Dbh and its total labels. Every exit path closes the
' progress window, and the result is True only when the grid ends up with rows.
Option Strict Off
Option Explicit On
Imports Selvitix.ModMain
Imports System.Math
Imports System.Data.OleDb
Imports System.Web
Imports System.Web.Script.Serialization

Partial Public Class RventasNew
    Inherits System.Windows.Forms.Form

#Region "Reportes"
    ''' <summary>
    ''' Returns False when no movements are found or an exception is caught; amounts are converted
    ''' into Nmoneda whenever it differs from Mone.
    ''' </summary>
    Private Function Otr_ReportedeMovtoProdServ(Nmoneda As String) As Boolean
        ' Se aplica simepre los elementos de productos y servicios
        Try
            ' Primera Fase Levantar un diccionario de productos
            Dim NDictprodCantPrecio As New Dictionary(Of String, NProductoSeal)
            ' Used only in phase two, to read current existence for non-service items.
            Dim miStock As New Stock

            ' reset la barra de progreso
            ReportPreparing.PreparaEntornoBar(Db1.Rows.Count, "Fase 1 de 2 - Preparando los datos")
            ReportPreparing.Show()

            Dim i As Integer
            For i = 0 To Db1.Rows.Count - 1 ' la definicion me
                ' dice cuantas columnas de izquierda a derecha existen 0 base, el 33 significa 34 columnas.
                ' los renglones se definen de arriba hacia abajo 0 base, el 16 significa 17 renglones.
                ' la nomenclatura Db1[columna%,renglon%]
                'El objeto DB() es la tabla de resumen de lo vendido
                ' Incluir los datos relacionados
                Dim Ndepartament As Integer = Val(Db1.Item(2, i).Value)
                Dim Ncodigo As String = Db1.Item(0, i).Value
                Dim Ndescripcion As String = Db1.Item(1, i).Value
                ' Column 33 is a percentage that is deducted from each record's sale price below.
                Dim Ntotal1erTSD As Double = Db1.Item(33, i).Value
                ' Columns 30 and 31 hold the exchange rates used when the report currency is not
                ' Mone.
                Dim Npreciocompra As Double = Db1.Item(30, i).Value
                Dim Npreciocomprareal2 As Double = Db1.Item(31, i).Value
                Dim Ntstatus As String = Db1.Item(5, i).Value
                Dim Nanulado As Boolean = False
                ' ToUpper makes the match case-insensitive, so "Anulado" also counts as cancelled.
                If Ntstatus.ToUpper = "ANULADO" Then
                    Nanulado = True
                End If
                'Solo si no existe 
                If Val(Db1.Item(29, i).Value) = 0 Then

                    ' Buscar en movimientos y añadir el producto
                    Dim miclientes As String = EncontrarProdutsEn("", CStr(Ndepartament), Ndescripcion, Ncodigo, Nanulado)
                    Dim Arrayproductos() As String = Split(miclientes, vbCrLf)
                    ' A trailing CRLF leaves an empty last element, which the loop bound skips:
                    ' "a|..\r\nb|..\r\n" splits into 3 parts and rows 0 and 1 are read. A single
                    ' record with no CRLF gives UBound 0 and is not processed.
                    If UBound(Arrayproductos) > 0 Then
                        For rr As Integer = 0 To UBound(Arrayproductos) - 1
                            Dim Registro() As String = Split(Arrayproductos(rr), "|")
                            ' Records with six or fewer fields are ignored.
                            If UBound(Registro) > 5 Then
                                Dim vNcodigo As String = Registro(2)
                                Dim vNdescripcion As String = Registro(3)
                                Dim vNdepartament As Integer = Val(Registro(4))
                                Dim vNsubDepartament As Integer = Val(Registro(14))
                                Dim vcantidadsalida As Double = 0
                                ' A non-numeric quantity counts as zero.
                                If IsNumeric(Registro(1)) Then vcantidadsalida = CDbl(Registro(1))
                                Dim vPrecioVenta As Double = CDbl(Registro(8))
                                Dim Vcantidadfinal As Double = vcantidadsalida
                                ' The cost uses the absolute quantity, while the dictionary sums
                                ' the signed quantity.
                                If vcantidadsalida < 0 Then Vcantidadfinal = Math.Abs(vcantidadsalida)
                                Dim Vprecio As Double = 0
                                If IsNumeric(Registro(11)) Then
                                    ' Field 11 is a unit cost, so a unit cost of 15 with quantity
                                    ' -3 gives a line cost of 45.
                                    Vprecio = CDbl(Registro(11)) * Vcantidadfinal
                                End If
                                If Ntotal1erTSD > 0 Then
                                    ' The percentage is applied to the record's sale price, for
                                    ' example 200 with 10 gives 20, which leaves 180 after
                                    ' rounding to DecTot.
                                    Dim vnTotal1erTSD As Double = (vPrecioVenta * Ntotal1erTSD) / 100
                                    vnTotal1erTSD = My_Formati(vnTotal1erTSD, DecTot, 1) ' cantidad con precios
                                    Dim tnPrecioVenta As Double = vPrecioVenta - vnTotal1erTSD
                                    vPrecioVenta = tnPrecioVenta
                                End If

                                ' El tipo de producto
                                Dim vNtipoproducto As String = Registro(13)

                                ' Dependiendo del tipo de moneda lo cambiamos
                                ' Tipo de Cambio a la Moneda Local
                                If Nmoneda <> Mone.ToString Then
                                    ' The rate is column 30 by default and column 31 for Monex2; a
                                    ' zero rate falls back to the stored rate for that currency.
                                    Dim tCambio As Double = Npreciocompra
                                    If Nmoneda = Monex2.ToString Then
                                        tCambio = Npreciocomprareal2
                                    End If
                                    If tCambio = 0 Then tCambio = DevMonedaValorcambioInternaDBL(Nmoneda)

                                    ' Cambio Tipo de cambiar los valores TOTALES
                                    Dim montonumero As Double = vPrecioVenta
                                    ' Amounts are divided by the rate and zero amounts are left
                                    ' untouched, so 180 at a rate of 20 becomes 9.
                                    If montonumero <> 0 Then vPrecioVenta = My_Formati((montonumero / tCambio), DecTot, 0)
                                    Dim montocosto As Double = Vprecio
                                    If montocosto <> 0 Then Vprecio = My_Formati((montocosto / tCambio), DecTot, 0)
                                End If

                                Dim Vnmedida As String = Registro(12)
                                Dim vNpreciocomprareal As Boolean = False
                                Dim vndecimales As Integer = 0

                                ' Code and measure together form the key, so one code sold in two
                                ' measures gives two report rows.
                                Dim xllave As String = vNcodigo & Vnmedida
                                If NDictprodCantPrecio.ContainsKey(xllave) Then
                                    With NDictprodCantPrecio(xllave)
                                        ' Sale price and cost are summed as totals here; phase two
                                        ' divides them by quantity to get averages.
                                        .NTotalSalidas += vcantidadsalida
                                        .NPrecioVenta += vPrecioVenta
                                        .NPreciocosto += Vprecio
                                    End With
                                Else
                                    'El producto NO .Existe
                                    Dim xper As New NProductoSeal With {
                                        .NCodigo = vNcodigo, .NDescripcion = vNdescripcion, .NDepartament = vNdepartament, .NsubDepartament = vNsubDepartament,
                                        .NTotalSalidas = vcantidadsalida, .NPrecioVenta = vPrecioVenta, .NtipoProducto = Vnmedida, .Nmedida = vNtipoproducto, .NPreciocosto = Vprecio}
                                    NDictprodCantPrecio.Add(xllave, xper)
                                End If
                            End If
                        Next

                    End If ' Fin del proceso donde no esta reportado

                End If
                ReportPreparing.ProgresoBar(i)
            Next

            ' Acumuladores de los totales del reporte
            Dim TotalVentas1 As Double
            Dim TextFiltro1 As Double
            Dim TotalVentasOper As Double
            Dim TotalCantidadOper As Double
            Dim TotalOperacionesOper As Integer
            Dim Nprogreso As Integer

            ' Procesar la LISTA para sacar el reporte
            Dim TextFiltro As Double = 0
            Dim TotalVentas As Double = 0
            Dim TotalCantidad As Double = 0
            Dim TotalOperaciones As Double = 0
            Dim TotalExistencias As Double = 0
            Dim UltimoProncipal As String = ""

            'Aquí comienzo la 2da fase
            Dim Ncuenta As Integer = NDictprodCantPrecio.Count
            ' With nothing collected, the method returns before Lreports is touched, so any
            ' earlier grid content stays as it was.
            If Ncuenta = 0 Then
                ReportPreparing.Terminar()
                Return False
            End If
            Me.Refresh()

            ReportPreparing.PreparaEntornoBar(Ncuenta, "Fase 2 de 2 - Incluyendo los datos")

            ' Definir las columnas y empezar a agregar los rengonles
            Dim vprincipal1 As String = "Departamento"


            ' Columns and rows are cleared first, so no layout from an earlier report is left in
            ' the grid.
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Codigo")
            Lreports.Dbh.Columns.Add(1, "Producto")
            Lreports.Dbh.Columns.Add(2, vprincipal1)
            Lreports.Dbh.Columns.Add(3, "Salidas")
            Lreports.Dbh.Columns.Add(4, "P. Venta Uni. Promedio " & Nmoneda)
            Lreports.Dbh.Columns.Add(5, "Total Venta Promedio " & Nmoneda)
            Lreports.Dbh.Columns.Add(6, "Existencia actual")
            Lreports.Dbh.Columns.Add(7, "Total Costo Ext. actual " & Nmoneda)
            Lreports.Dbh.Columns.Add(8, "Tipo producto")
            Lreports.Dbh.Columns.Add(9, "Medida")
            Lreports.Dbh.Columns.Add(10, "Costo Uni. Salida " & Nmoneda)
            Lreports.Dbh.Columns.Add(11, "Total Costo Salida " & Nmoneda)
            Lreports.Dbh.Columns(1).Width = 300

            ' AJUSTAR COLUMNAS DERECHA
            Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' Empezar con los datos del diccionario
            Dim diccionarioOrdenado As Object = (From tproducto In NDictprodCantPrecio.Values Order By tproducto.NDescripcion Ascending).ToList()

            Dim Xproducto As New NProductoSeal
            Dim tIdDepartament As Integer = 0
            Dim tnombreDepartament As String = ""
            For Each Xproducto In diccionarioOrdenado
                Dim tndepartament As String = ""
                Dim nid As Integer = Xproducto.NDepartament
                ' A department id of zero or less leaves the name blank, which is shown as "Sin
                ' Departamentos".
                If nid > 0 Then
                    ' The name is looked up again only when the id differs from the previous item.
                    ' Because of the description order, this saves lookups only for consecutive
                    ' items of the same department.
                    If nid <> tIdDepartament Then
                        tIdDepartament = nid
                        tndepartament = DevolverDepartayMarcaSTR(0, nid)
                        tnombreDepartament = tndepartament
                    Else
                        tndepartament = tnombreDepartament
                    End If
                End If

                Dim tDepartamentoMostrar As String = tndepartament
                Dim vplacodigo As String = Xproducto.NCodigo
                If tDepartamentoMostrar = "" Then tDepartamentoMostrar = "Sin Departamentos"
                Dim vPrecioCosto As Double
                Dim Investment As Double
                ' Service types get an existence of zero and a service cost, while other types get
                ' stock existence and product cost. vPrecioCosto holds the existence quantity
                ' here.
                If Xproducto.NtipoProducto = DevTipoProdVendidoSTR(4) Or Xproducto.NtipoProducto = DevTipoProdSTR(5) Then
                    vPrecioCosto = 0
                    Investment = DevPcostoServicio(vplacodigo)
                Else
                    vPrecioCosto = miStock.Get_ExistenceTotal(vplacodigo)
                    Investment = DevPcostoProducto(vplacodigo)
                End If
                ' Se tiene que hacer los cambios de moneda necesario
                ' Tipo de cambio a la moneda local
                If Nmoneda <> Mone.ToString Then
                    ' Unlike phase one, this uses the current stored rate rather than the row
                    ' rates from Db1.
                    Dim tMoneda As Double = DevMonedaValorcambioInternaDBL(Nmoneda)
                    Investment = My_Formati((Investment / tMoneda), DecTot, 0)
                End If
                ' Computed after Investment is converted, so the stock cost column holds the cost
                ' times existence in the chosen currency.
                Dim Vprecio As Double = Investment * vPrecioCosto
                Dim vNTotalSalidas As Double = Xproducto.NTotalSalidas
                Dim vNPreciocosto As Double = Xproducto.NPreciocosto

                Dim tPrecioreal As Double = 0
                Dim tcantidad As Double
                tcantidad = vNTotalSalidas
                If vNTotalSalidas < 0 Then tcantidad = Math.Abs(vNTotalSalidas)

                ' The unit cost divides the summed cost by the absolute quantity, for example 90
                ' over -3 gives 30; a zero quantity leaves 0 instead of dividing.
                If tcantidad > 0 Then tPrecioreal = vNPreciocosto / tcantidad
                TotalVentas += Xproducto.NPrecioVenta
                TotalCantidad += vNTotalSalidas
                TotalExistencias += vPrecioCosto
                TotalOperaciones += vNPreciocosto

                ' Calculamos el precio de Venta al publico 
                Dim tPrecioVenta As Double = 0
                ' The average sale price per unit is worked out the same way, from the summed sale
                ' price.
                If tcantidad > 0 Then tPrecioVenta = Xproducto.NPrecioVenta / tcantidad

                ' Añadir el nuevo renglon
                Lreports.Dbh.Rows.Add(vplacodigo,
                                      Xproducto.NDescripcion,
                                      tDepartamentoMostrar,
                                      My_Formati(vNTotalSalidas, DevFormatoUnidadINT(Xproducto.Nmedida), 1), My_Formati(tPrecioVenta, DecTot, 1), My_Formati(Xproducto.NPrecioVenta, DecTot, 1), My_Formati(vPrecioCosto, DevFormatoUnidadINT(Xproducto.Nmedida), 1), My_Formati(Vprecio, DecTot, 1), Xproducto.NtipoProducto, Xproducto.Nmedida, My_Formati(tPrecioreal, DecTot, 1), My_Formati(vNPreciocosto, DecTot, 1))

                ' These sums feed the footer labels: quantities out, sales, existences, stock cost
                ' and cost of outgoing items.
                TotalVentasOper += Xproducto.NTotalSalidas
                TotalVentas1 += Xproducto.NPrecioVenta
                TotalCantidadOper += vPrecioCosto
                TextFiltro1 += Vprecio
                TextFiltro += vNPreciocosto
                ' Items with an empty code are left out of the item count.
                If vplacodigo <> "" Then
                    TotalOperacionesOper += 1
                End If

                ' Progress is reported with a zero-based counter before it is incremented.
                ReportPreparing.ProgresoBar(Nprogreso)
                Nprogreso += 1
            Next

            ' BorrarAqui is called before the captions and totals are assigned, so it cannot
            ' overwrite them.
            Lreports.BorrarAqui()
            Lreports.lbl1.Text = "Total Items"
            Lreports.lbl2.Text = "Total Salidas"
            Lreports.lbl3.Text = "Total Ventas " & Nmoneda
            Lreports.lbl4.Text = "Total Exist. Actuales"
            Lreports.lbl5.Text = "Total Costo Actual " & Nmoneda
            Lreports.lbl6.Text = "Total Costos Salida " & Nmoneda
            Lreports.lblp1.Text = TotalOperacionesOper
            ' The quantity totals use 3 decimals before FormatearTotalesenCantidades, while money
            ' totals use DecTot.
            Lreports.lblp2.Text = FormatearTotalesenCantidades(My_Formati(TotalVentasOper, 3, 0))
            Lreports.lblp3.Text = My_Formati(TotalVentas1, DecTot, 1)
            Lreports.lblp4.Text = FormatearTotalesenCantidades(My_Formati(TotalCantidadOper, 3, 0))
            Lreports.lblp5.Text = My_Formati(TextFiltro1, DecTot, 1)
            Lreports.lblp6.Text = My_Formati(TextFiltro, DecTot, 1)

            ' Terminó con lo necesario
            ReportPreparing.Terminar()

            ' The caller gets True only when phase two actually added rows.
            If Lreports.Dbh.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Falló el reporte 
            ReportPreparing.Terminar()
            ' After closing the progress window, the function ends without a Return, so it gives
            ' the Boolean default, False.
            Exit Try
        End Try

    End Function


#End Region

End Class
