' Recalculates the price fields of every checked row in the dbchargue grid, whose column 0 holds
' the check mark. EstablecePrecios puts the value ab into the price field chosen by lcacc, and
' ReemplazarMoneda converts a row's prices into the currency code ab. Both methods use the same
' column layout. Column 5 is the sale price, 6 and 7 are percentages, and 8 is the adjusted price.
' Columns 9, 11, 13, 15 and 17 hold five prices, each followed by a computed percentage column,
' and column 23 is a multiplier. After any change, both methods write every value back and
' recompute the five percentage columns from the prices with tax removed.
Partial Public Class Accmore
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns how many checked rows were processed. lcacc 0 sets all five price columns to ab, 1
    ''' replaces the sale price, and 2 through 6 set only columns 9, 11, 13, 15 or 17. Any other
    ''' value leaves the prices unchanged, but the row is still reformatted and its percentages
    ''' recomputed.
    ''' </summary>
    Public Function EstablecePrecios(ByVal ab As Double, ByVal lcacc As Integer) As Integer
        Dim i As Integer
        EstablecePrecios = 0
        ' The bar advances once per row, checked or not, so the row count is its upper bound.
        pb1.Maximum = dbchargue.RowCount
        pb1.Value = 0
        For i = 0 To dbchargue.RowCount - 1
            ' Unchecked rows are skipped entirely and are not counted.
            If CBool(dbchargue.Item(0, i).Value) = True Then
                Dim ivap, preciot, descuento1, descuento2, venta As Double
                ' A rate applies only when YesIva is set and the text in column 4 matches one of
                ' the first three DevTaxNameSTR names. The fourth name and any unmatched text both
                ' give a rate of 0.
                If YesIva = True Then
                    If dbchargue.Item(4, i).Value = DevTaxNameSTR(1) Then
                        ivap = Iva1
                    ElseIf dbchargue.Item(4, i).Value = DevTaxNameSTR(2) Then
                        ivap = Iva2
                    ElseIf dbchargue.Item(4, i).Value = DevTaxNameSTR(3) Then
                        ivap = Iva3
                    ElseIf dbchargue.Item(4, i).Value = DevTaxNameSTR(4) Then
                        ivap = 0
                    Else
                        ivap = 0
                    End If
                Else
                    ivap = 0
                End If
                ' Non-numeric text is replaced with 0 so the CDbl calls below can read it. A sale
                ' price of zero or less is then taken from column 8 instead.
                If IsNumeric(dbchargue.Item(5, i).Value) = False Then
                    dbchargue.Item(5, i).Value = 0
                End If
                If CDbl(dbchargue.Item(5, i).Value) <= 0 Then
                    dbchargue.Item(5, i).Value = dbchargue.Item(8, i).Value
                End If
                venta = CDbl(dbchargue.Item(5, i).Value)
                If IsNumeric(dbchargue.Item(6, i).Value) = False Then
                    dbchargue.Item(6, i).Value = 0
                End If
                descuento1 = CDbl(dbchargue.Item(6, i).Value)
                If IsNumeric(dbchargue.Item(7, i).Value) = False Then
                    dbchargue.Item(7, i).Value = 0
                End If
                descuento2 = CDbl(dbchargue.Item(7, i).Value)
                ' Each percentage is taken from venta itself, not applied one after the other, and
                ' both amounts are added to it. For example, a sale price of 100 with 10 and 5
                ' gives amounts of 10 and 5 and an adjusted price of 115, before My_Formati rounds
                ' it to DecTot.
                Dim sdesc As Double = My_Formati(venta * descuento1 / 100, DecTot, 0)
                Dim sdesc2 As Double = My_Formati(venta * descuento2 / 100, DecTot, 0)
                preciot = My_Formati(venta + sdesc + sdesc2, DecTot, 0)
                ' This multiplied price is used only for the fifth percentage column, 18. The
                ' other four use preciot alone.
                Dim preciototivac As Double = preciot * CDbl(dbchargue.Item(23, i).Value)
                'obteniendo valores anteriores
                Dim preciou, preciou2, preciou3, preciou4, preciou5 As Double
                ' The stored prices pass through Format "0.00" and back to Double. This rounds
                ' them to two decimals whatever DecTot is.
                preciou = Format(CDbl(dbchargue.Item(9, i).Value), "0.00")
                preciou2 = Format(CDbl(dbchargue.Item(11, i).Value), "0.00")
                preciou3 = Format(CDbl(dbchargue.Item(13, i).Value), "0.00")
                preciou4 = Format(CDbl(dbchargue.Item(15, i).Value), "0.00")
                preciou5 = Format(CDbl(dbchargue.Item(17, i).Value), "0.00")
                ' These cases change only the local copies. The grid is updated by the writes that
                ' follow, whichever case ran.
                If lcacc = 0 Then
                    preciou = My_Formati(ab, DecTot, 0)
                    preciou2 = My_Formati(ab, DecTot, 0)
                    preciou3 = My_Formati(ab, DecTot, 0)
                    preciou4 = My_Formati(ab, DecTot, 0)
                    preciou5 = My_Formati(ab, DecTot, 0)
                ElseIf lcacc = 1 Then
                    ' When the sale price is replaced, the adjusted and multiplied prices are
                    ' rebuilt with the same two percentages read above. The five price columns
                    ' keep their old values.
                    venta = My_Formati(ab, DecTot, 0)
                    sdesc = My_Formati(venta * descuento1 / 100, DecTot, 0)
                    sdesc2 = My_Formati(venta * descuento2 / 100, DecTot, 0)
                    preciot = My_Formati(venta + sdesc + sdesc2, DecTot, 0)
                    preciototivac = preciot * CDbl(dbchargue.Item(23, i).Value)
                ElseIf lcacc = 2 Then
                    preciou = My_Formati(ab, DecTot, 0)
                ElseIf lcacc = 3 Then
                    preciou2 = My_Formati(ab, DecTot, 0)
                ElseIf lcacc = 4 Then
                    preciou3 = My_Formati(ab, DecTot, 0)
                ElseIf lcacc = 5 Then
                    preciou4 = My_Formati(ab, DecTot, 0)
                ElseIf lcacc = 6 Then
                    preciou5 = My_Formati(ab, DecTot, 0)
                End If
                ' Values are stored through My_Formati with a last argument of 1, while the
                ' calculations above use 0.
                dbchargue.Item(5, i).Value = My_Formati(venta, DecTot, 1)
                dbchargue.Item(8, i).Value = My_Formati(preciot, DecTot, 1)
                dbchargue.Item(9, i).Value = My_Formati(preciou, DecTot, 1)
                dbchargue.Item(11, i).Value = My_Formati(preciou2, DecTot, 1)
                dbchargue.Item(13, i).Value = My_Formati(preciou3, DecTot, 1)
                dbchargue.Item(15, i).Value = My_Formati(preciou4, DecTot, 1)
                dbchargue.Item(17, i).Value = My_Formati(preciou5, DecTot, 1)

                ' The divisor is built as text: the rate is padded to two integer digits, any
                ' comma or dot is removed, and the result follows "1.". Val always reads a dot as
                ' the decimal point, so 16 gives 1.16 and 5 gives 1.05 under
                ' comma or dot cultures. A rate of 0 gives 1.
                Dim tot1 As Double = preciou / Val("1." & Replace(Replace(Format(ivap, "00.00"), ",", ""), ".", ""))
                ' Each percentage compares the adjusted price with a price that has its tax
                ' removed. For example, with a rate of 16, a price of 116 is divided by 1.16 and
                ' gives 100 before DevPorcent is called.
                dbchargue.Item(10, i).Value = My_Formati(DevPorcent(preciot, tot1), DecTot, 1)
                tot1 = preciou2 / Val("1." & Replace(Replace(Format(ivap, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(12, i).Value = My_Formati(DevPorcent(preciot, tot1), DecTot, 1)
                tot1 = preciou3 / Val("1." & Replace(Replace(Format(ivap, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(14, i).Value = My_Formati(DevPorcent(preciot, tot1), DecTot, 1)
                tot1 = preciou4 / Val("1." & Replace(Replace(Format(ivap, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(16, i).Value = My_Formati(DevPorcent(preciot, tot1), DecTot, 1)
                tot1 = preciou5 / Val("1." & Replace(Replace(Format(ivap, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(18, i).Value = My_Formati(DevPorcent(preciototivac, tot1), DecTot, 1)
                ' Each percentage is read back from the grid after formatting. A negative result
                ' is stored as 0, so these columns never show a value below zero.
                If CDbl(dbchargue.Item(10, i).Value) < 0 Then
                    dbchargue.Item(10, i).Value = 0
                End If
                If CDbl(dbchargue.Item(12, i).Value) < 0 Then
                    dbchargue.Item(12, i).Value = 0
                End If
                If CDbl(dbchargue.Item(14, i).Value) < 0 Then
                    dbchargue.Item(14, i).Value = 0
                End If
                If CDbl(dbchargue.Item(16, i).Value) < 0 Then
                    dbchargue.Item(16, i).Value = 0
                End If
                If CDbl(dbchargue.Item(18, i).Value) < 0 Then
                    dbchargue.Item(18, i).Value = 0
                End If
                ' The return value counts processed rows, not rows whose values actually changed.
                EstablecePrecios = EstablecePrecios + 1
            End If
            pb1.Value += 1
        Next
        ' Sets the bar to its maximum once the loop has finished.
        pb1.Value = pb1.Maximum
    End Function


    ''' <summary>
    ''' Returns the number of checked rows, including rows that already use currency ab and so are
    ''' left as they were.
    ''' </summary>
    Public Function ReemplazarMoneda(ByVal ab As String) As Integer
        Dim i As Integer
        ReemplazarMoneda = 0
        For i = 0 To dbchargue.RowCount - 1
            If CBool(dbchargue.Item(0, i).Value) = True Then
                ' The old code is kept before column 3 is overwritten, because its exchange rate
                ' is needed for the conversion below.
                Dim penc As String = dbchargue.Item(3, i).Value
                ' Only rows whose code differs are converted. Checked rows already in ab are still
                ' counted at the end.
                If Not penc = ab Then
                    dbchargue.Item(3, i).Value = ab
                    'actualizar desplegado precio
                    If IsNumeric(dbchargue.Item(5, i).Value) = False Then
                        dbchargue.Item(5, i).Value = 0
                    End If
                    If CDbl(dbchargue.Item(5, i).Value) <= 0 Then
                        dbchargue.Item(5, i).Value = dbchargue.Item(8, i).Value
                    End If
                    Dim venta As Double = CDbl(dbchargue.Item(5, i).Value)
                    If IsNumeric(dbchargue.Item(6, i).Value) = False Then
                        dbchargue.Item(6, i).Value = 0
                    End If
                    Dim descuento1 As Double = CDbl(dbchargue.Item(6, i).Value)
                    If IsNumeric(dbchargue.Item(7, i).Value) = False Then
                        dbchargue.Item(7, i).Value = 0
                    End If
                    Dim descuento2 As Double = CDbl(dbchargue.Item(7, i).Value)
                    Dim ivap As Double
                    ' The tax rate is chosen the same way as in EstablecePrecios. It is needed
                    ' here only to rebuild the percentage columns after conversion.
                    If YesIva = True Then
                        If dbchargue.Item(4, i).Value = DevTaxNameSTR(1) Then
                            ivap = Iva1
                        ElseIf dbchargue.Item(4, i).Value = DevTaxNameSTR(2) Then
                            ivap = Iva2
                        ElseIf dbchargue.Item(4, i).Value = DevTaxNameSTR(3) Then
                            ivap = Iva3
                        ElseIf dbchargue.Item(4, i).Value = DevTaxNameSTR(4) Then
                            ivap = 0
                        Else
                            ivap = 0
                        End If
                    Else
                        ivap = 0
                    End If
                    Dim preciou, preciou2, preciou3, preciou4, preciou5 As Double
                    ' Stored prices are rounded to two decimals before conversion, as in
                    ' EstablecePrecios.
                    preciou = Format(CDbl(dbchargue.Item(9, i).Value), "0.00")
                    preciou2 = Format(CDbl(dbchargue.Item(11, i).Value), "0.00")
                    preciou3 = Format(CDbl(dbchargue.Item(13, i).Value), "0.00")
                    preciou4 = Format(CDbl(dbchargue.Item(15, i).Value), "0.00")
                    preciou5 = Format(CDbl(dbchargue.Item(17, i).Value), "0.00")
                    ' Conversion always goes through Mone. A row already in Mone gets
                    ' PriceInDifMoneyDownS with the new code's rate. Any other row first gets
                    ' PriceInDifMoneyUPS with its old code's rate, and then PriceInDifMoneyDownS
                    ' only when the target is not Mone.
                    If penc = Mone.ToString Then
                        venta = PriceInDifMoneyDownS(venta, DevMonedaValorcambioInternaDBL(ab))
                        preciou = PriceInDifMoneyDownS(preciou, DevMonedaValorcambioInternaDBL(ab))
                        preciou2 = PriceInDifMoneyDownS(preciou2, DevMonedaValorcambioInternaDBL(ab))
                        preciou3 = PriceInDifMoneyDownS(preciou3, DevMonedaValorcambioInternaDBL(ab))
                        preciou4 = PriceInDifMoneyDownS(preciou4, DevMonedaValorcambioInternaDBL(ab))
                        preciou5 = PriceInDifMoneyDownS(preciou5, DevMonedaValorcambioInternaDBL(ab))
                    Else
                        venta = PriceInDifMoneyUPS(venta, DevMonedaValorcambioInternaDBL(penc))
                        preciou = PriceInDifMoneyUPS(preciou, DevMonedaValorcambioInternaDBL(penc))
                        preciou2 = PriceInDifMoneyUPS(preciou2, DevMonedaValorcambioInternaDBL(penc))
                        preciou3 = PriceInDifMoneyUPS(preciou3, DevMonedaValorcambioInternaDBL(penc))
                        preciou4 = PriceInDifMoneyUPS(preciou4, DevMonedaValorcambioInternaDBL(penc))
                        preciou5 = PriceInDifMoneyUPS(preciou5, DevMonedaValorcambioInternaDBL(penc))
                        ' When the target is Mone itself, the PriceInDifMoneyUPS step alone is the
                        ' whole conversion.
                        If Not ab = Mone.ToString Then
                            venta = PriceInDifMoneyDownS(venta, DevMonedaValorcambioInternaDBL(ab))
                            preciou = PriceInDifMoneyDownS(preciou, DevMonedaValorcambioInternaDBL(ab))
                            preciou2 = PriceInDifMoneyDownS(preciou2, DevMonedaValorcambioInternaDBL(ab))
                            preciou3 = PriceInDifMoneyDownS(preciou3, DevMonedaValorcambioInternaDBL(ab))
                            preciou4 = PriceInDifMoneyDownS(preciou4, DevMonedaValorcambioInternaDBL(ab))
                            preciou5 = PriceInDifMoneyDownS(preciou5, DevMonedaValorcambioInternaDBL(ab))
                        End If
                    End If
                    ' The adjusted and multiplied prices are recomputed from the converted sale
                    ' price. The two percentages are not converted, because they are rates rather
                    ' than amounts.
                    Dim sdesc As Double = My_Formati(venta * descuento1 / 100, DecTot, 0)
                    Dim sdesc2 As Double = My_Formati(venta * descuento2 / 100, DecTot, 0)
                    Dim preciot As Double = My_Formati(venta + sdesc + sdesc2, DecTot, 0)
                    Dim preciototivac As Double = preciot * CDbl(dbchargue.Item(23, i).Value)
                    dbchargue.Item(5, i).Value = My_Formati(venta, DecTot, 1)
                    dbchargue.Item(8, i).Value = My_Formati(preciot, DecTot, 1)
                    dbchargue.Item(9, i).Value = My_Formati(preciou, DecTot, 1)
                    dbchargue.Item(11, i).Value = My_Formati(preciou2, DecTot, 1)
                    dbchargue.Item(13, i).Value = My_Formati(preciou3, DecTot, 1)
                    dbchargue.Item(15, i).Value = My_Formati(preciou4, DecTot, 1)
                    dbchargue.Item(17, i).Value = My_Formati(preciou5, DecTot, 1)

                    ' The divisor is built the same way as in EstablecePrecios, from the
                    ' unconverted tax rate. Each percentage is therefore recomputed from the
                    ' converted prices.
                    Dim tot1 As Double = preciou / Val("1." & Replace(Replace(Format(ivap, "00.00"), ",", ""), ".", ""))
                    dbchargue.Item(10, i).Value = My_Formati(DevPorcent(preciot, tot1), DecTot, 1)
                    tot1 = preciou2 / Val("1." & Replace(Replace(Format(ivap, "00.00"), ",", ""), ".", ""))
                    dbchargue.Item(12, i).Value = My_Formati(DevPorcent(preciot, tot1), DecTot, 1)
                    tot1 = preciou3 / Val("1." & Replace(Replace(Format(ivap, "00.00"), ",", ""), ".", ""))
                    dbchargue.Item(14, i).Value = My_Formati(DevPorcent(preciot, tot1), DecTot, 1)
                    tot1 = preciou4 / Val("1." & Replace(Replace(Format(ivap, "00.00"), ",", ""), ".", ""))
                    dbchargue.Item(16, i).Value = My_Formati(DevPorcent(preciot, tot1), DecTot, 1)
                    tot1 = preciou5 / Val("1." & Replace(Replace(Format(ivap, "00.00"), ",", ""), ".", ""))
                    dbchargue.Item(18, i).Value = My_Formati(DevPorcent(preciototivac, tot1), DecTot, 1)
                    ' Negative percentages are replaced with 0, as in EstablecePrecios.
                    If CDbl(dbchargue.Item(10, i).Value) < 0 Then
                        dbchargue.Item(10, i).Value = 0
                    End If
                    If CDbl(dbchargue.Item(12, i).Value) < 0 Then
                        dbchargue.Item(12, i).Value = 0
                    End If
                    If CDbl(dbchargue.Item(14, i).Value) < 0 Then
                        dbchargue.Item(14, i).Value = 0
                    End If
                    If CDbl(dbchargue.Item(16, i).Value) < 0 Then
                        dbchargue.Item(16, i).Value = 0
                    End If
                    If CDbl(dbchargue.Item(18, i).Value) < 0 Then
                        dbchargue.Item(18, i).Value = 0
                    End If
                End If
                ' This counter is outside the currency check, so it counts every checked row.
                ReemplazarMoneda = ReemplazarMoneda + 1
            End If
        Next

    End Function

End Class
