' Re-prices the rows of an order grid from freshly fetched product prices, then stores the
' results. For each row, ActualizarPricesIn splits the pipe-delimited reply from
' ObtenerPricesUpdated and rewrites only rows whose first field is 1. After the loop, AutosumaFac
' refreshes lbltotalventa. That total is then written to listaConsignaciones for lblidcuenta, and
' the rows are saved under lblpedidoid.
Partial Public Class Consignac
    Inherits System.Windows.Forms.Form

    Private Sub ActualizarPricesIn(nonseto As Object, Nprecio As Integer)
        Dim dtgDetalle As DataGridView = DirectCast(nonseto, DataGridView)
        ' An empty grid exits here, before any database write or message.
        If dtgDetalle.RowCount = 0 Then Exit Sub
        Dim TotalCambiado As Double = CDbl(lbltotalventa.Text)
        Dim i As Integer
        Dim icantup As Integer = 0
        Dim nuevototal As Double
        For i = 0 To dtgDetalle.RowCount - 1
            ' The reply is looked up by the row's column 1 and column 13. Fields used: 0 is the
            ' update flag, 3 to 7 are prices, and 10 and 11 are quantity thresholds.
            Dim thearray() As String = Split(ObtenerPricesUpdated(CStr(dtgDetalle.Item(1, i).Value), CShort(Val(dtgDetalle.Item(13, i).Value))), "|")
            If Val(thearray(0)) = 1 Then
                Dim itemif As Short = CShort(Val(thearray(1)))
                Dim itemTPrice As Double = Val(thearray(2))
                Dim itemPrice1 As Double = CDbl(thearray(3))
                Dim itemPrice2 As Double = CDbl(thearray(4))
                Dim itemPrice3 As Double = CDbl(thearray(5))
                Dim itemPrice4 As Double = CDbl(thearray(6))
                Dim itemPriceCaribe1 As Double = CDbl(thearray(7))
                Dim itemPriceCaribe2 As Double = 0
                Dim itemPriceCaribe3 As Double = 0
                ' This counts every row flagged 1, even if its price ends up unchanged.
                icantup += 1
                Dim newiprice As Double = itemPrice1
                Dim tasa_imponible As Double
                ' A column 23 value above 1 takes the field 7 price and ignores Nprecio.
                If CDbl(dtgDetalle.Item(23, i).Value) > 1 Then
                    newiprice = itemPriceCaribe1
                Else
                    Dim yapasopormayor As Boolean = False
                    If Nprecio = 1 Then
                        newiprice = itemPrice1  '///VTA AL DETAL
                    ElseIf Nprecio = 2 Then
                        newiprice = itemPrice2
                    ElseIf Nprecio = 3 Then
                        newiprice = itemPrice3
                    ElseIf Nprecio = 4 Then
                        newiprice = itemPrice4
                    Else
                        yapasopormayor = True
                    End If
                    ' A zero price at the chosen level falls back to the threshold rules below.
                    If newiprice = 0 Then yapasopormayor = True
                    If yapasopormayor = True Then
                        newiprice = itemPrice1
                        '///COMPROBAR SI APLICA PRECIO SUPER MAYORISTA PUESTO QUE ESTA SOBRE EL MAYORISTA
                        If PredBs2 And itemPrice2 > 0 Then newiprice = itemPrice2
                        If itemPrice2 > 0 And Val(thearray(10)) > 1 And CDbl(dtgDetalle.Item(0, i).Value) >= Val(thearray(10)) Then newiprice = CDbl(My_Formati(itemPrice2, DecTot, 0))
                        If itemPrice3 > 0 And Val(thearray(11)) > 1 And CDbl(dtgDetalle.Item(0, i).Value) >= Val(thearray(11)) Then newiprice = CDbl(My_Formati(itemPrice3, DecTot, 0))
                    End If
                End If
                tasa_imponible = DevTaxNowValorDbl(CStr(dtgDetalle.Item(5, i).Value))
                ' Strips tax by dividing by "1." plus the rate digits with the comma or dot removed. For
                ' example, a 5 rate gives "05,00", then "0500", then 1.05, so 105 becomes 100.
                If YesIva = True Then newiprice = CDbl(My_Formati(newiprice / Val("1." & Replace(Replace(Format(tasa_imponible, "00.00"), ",", ""), ".", "")), DecTot, 0))
                dtgDetalle.Item(3, i).Value = My_Formati(newiprice, DecTot, 1)
                ' The line total is the unit price multiplied by the quantity in column 0.
                dtgDetalle.Item(4, i).Value = My_Formati(newiprice * CDbl(dtgDetalle.Item(0, i).Value), DecTot, 1)
                dtgDetalle.Item(11, i).Value = My_Formati(CDbl(thearray(2)), DecTot, 1)
            End If
        Next
        AutosumaFac()
        nuevototal = CDbl(lbltotalventa.Text)
        ' Commas become dots so the SQL number literal parses. A non-numeric lblidcuenta gives an
        ' id of 0.
        CrearVarios("update listaConsignaciones set c_total=" & Replace(CStr(nuevototal), ",", ".") & " where c_id=" & CStr(Val(lblidcuenta.Text)) & ";", 0)
        GuardaAquiProductos(dtgDetalle, CInt(Val(lblpedidoid.Text)))
        MsgBox("¡Se actualizaron " & CStr(icantup) & " Precios del Pedido actual!", MsgBoxStyle.Information, "Precios actualizados")
    End Sub

End Class
