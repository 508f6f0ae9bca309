' Reprices the rows of the dbchargue grid in bulk: every function walks all rows and acts only on
' those whose column 0 is checked, returning how many it changed. PorcentGanancia goes from
' percentages to prices. It sets or adds a margin on five price tiers, which sit in columns 9, 11,
' 13, 15 and 17, with their percentages in the next column of each pair. AjustaryFixGanancias and
' AjustarCostosporDivisor go the other way, keeping the prices and deriving the percentages from
' them. They rebuild the base in column 5 and the total in column 8 first. All of them share the
' form-level settings YesIva and DecTot. Accione and the menu handler drive row marking and the
' replace panel.
Partial Public Class Accmore
    Inherits System.Windows.Forms.Form

    'BusinessLogic
    Public Function PorcentGanancia(ByVal Ab As Double, ByVal Lcacc As Integer, Optional ByVal EstableceOsuma As Boolean = False) As Integer
        ' Returns the number of checked rows touched. With EstableceOsuma False, Ab becomes the
        ' percentage of tier Lcacc (0 to 4). With True, Ab is added to every tier whose percentage
        ' is already above zero. pb1 advances once per row, checked or not.
        Dim countmod As Integer = 0
        Dim xiva As Double
        ' The progress bar counts every grid row, so Maximum matches the number of loop passes and
        ' the final assignment only settles any rounding in the display.
        pb1.Maximum = dbchargue.RowCount
        pb1.Value = 0
        For k As Integer = 0 To dbchargue.RowCount - 1
            ' An unchecked row, or one whose cell converts to False, is skipped entirely and not
            ' counted.
            If dbchargue.Item(0, k).Value Then

                ' The tax rate is picked by comparing the column 4 text with DevTaxNameSTR(1) to
                ' (3), which give Iva1 to Iva3. The fourth name, an unmatched text, or YesIva off
                ' all give a rate of 0.
                If YesIva = True Then
                    If dbchargue.Item(4, k).Value = DevTaxNameSTR(1) Then
                        xiva = Iva1
                    ElseIf dbchargue.Item(4, k).Value = DevTaxNameSTR(2) Then
                        xiva = Iva2
                    ElseIf dbchargue.Item(4, k).Value = DevTaxNameSTR(3) Then
                        xiva = Iva3
                    ElseIf dbchargue.Item(4, k).Value = DevTaxNameSTR(4) Then
                        xiva = 0
                    Else
                        xiva = 0
                    End If
                Else
                    xiva = 0
                End If
                ' A non-numeric cell in columns 5, 6 or 7 is written back as 0 before use. Columns
                ' 9 to 17 and 23 get no such guard, so a non-numeric value there makes CDbl throw.
                If Not IsNumeric(dbchargue.Item(5, k).Value) Then
                    dbchargue.Item(5, k).Value = 0 'Zero
                End If
                ' A base of zero or less falls back to the total in column 8. This function never
                ' rewrites column 8 itself.
                If CDbl(dbchargue.Item(5, k).Value) <= 0 Then
                    dbchargue.Item(5, k).Value = dbchargue.Item(8, k).Value
                End If
                Dim LeBase As Double = CDbl(dbchargue.Item(5, k).Value)
                If Not IsNumeric(dbchargue.Item(6, k).Value) Then
                    dbchargue.Item(6, k).Value = 0
                End If
                Dim LeIvaR As Double = CDbl(dbchargue.Item(6, k).Value)
                If Not IsNumeric(dbchargue.Item(7, k).Value) Then
                    dbchargue.Item(7, k).Value = 0
                End If
                Dim LeGanaR As Double = CDbl(dbchargue.Item(7, k).Value)
                Dim LeIvaRVal, LeGanaRVal As Double
                ' Worked example: base 100, column 6 at 16 and column 7 at 30 give 16 and 30, so
                ' the total is 146 before My_Formati is applied.
                LeIvaRVal = My_Formati(((LeBase * LeIvaR) / 100), DecTot, 0)
                LeGanaRVal = My_Formati(((LeBase * LeGanaR) / 100), DecTot, 0)
                Dim LeTotal, ltotalCUN As Double
                LeTotal = My_Formati((LeBase + LeIvaRVal + LeGanaRVal), DecTot, 0)
                ' Column 23 multiplies the unit total. Only the fifth tier (columns 17/18) is
                ' priced against this figure, both when setting and when adding a percentage.
                ' The other tiers are priced against the unit total.
                ltotalCUN = LeTotal * CDbl(dbchargue.Item(23, k).Value)

                Dim LeCosto, LeCosto2, LeCosto3, LeCosto4, LeCosto5 As Double


                ' Each current price is rounded to two decimals through a string round trip.
                ' Format and CDbl both use the current culture, so the decimal separator survives.
                LeCosto = CDbl(Format(CDbl(dbchargue.Item(9, k).Value), "0.00"))
                LeCosto2 = CDbl(Format(CDbl(dbchargue.Item(11, k).Value), "0.00"))
                LeCosto3 = CDbl(Format(CDbl(dbchargue.Item(13, k).Value), "0.00"))
                LeCosto4 = CDbl(Format(CDbl(dbchargue.Item(15, k).Value), "0.00"))
                LeCosto5 = CDbl(Format(CDbl(dbchargue.Item(17, k).Value), "0.00"))

                If EstableceOsuma = False Then
                    ' Any Lcacc outside 0 to 4 changes no tier, yet all five prices are still
                    ' written back. The multiplier is built as text: a rate of 16 formats as
                    ' "16.00", loses its separator to become "1600", and Val("1.1600") gives 1.16.
                    ' A rate of 5 gives "1.0500", which is 1.05, and 0 gives 1. Val always reads
                    ' "." as the decimal point, which is why both "," and "." are stripped first.
                    If Lcacc = 0 Then
                        'grilla item 9
                        LeCosto = My_Formati(DevPrecioVal(LeTotal, Ab, "+"c) * Val("1." & Replace(Replace(Format(xiva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                        ' The chosen percentage is stored in the column right after its price, so
                        ' the grid keeps the pair in step.
                        dbchargue.Item(10, k).Value = My_Formati(Ab, DecTot, 1)
                    ElseIf Lcacc = 1 Then
                        'grilla item 11
                        LeCosto2 = My_Formati(DevPrecioVal(LeTotal, Ab, "+"c) * Val("1." & Replace(Replace(Format(xiva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                        dbchargue.Item(12, k).Value = My_Formati(Ab, DecTot, 1)
                    ElseIf Lcacc = 2 Then
                        'grilla item 13
                        LeCosto3 = My_Formati(DevPrecioVal(LeTotal, Ab, "+"c) * Val("1." & Replace(Replace(Format(xiva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                        dbchargue.Item(14, k).Value = My_Formati(Ab, DecTot, 1)
                    ElseIf Lcacc = 3 Then
                        'grilla item 15
                        LeCosto4 = My_Formati(DevPrecioVal(LeTotal, Ab, "+"c) * Val("1." & Replace(Replace(Format(xiva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                        dbchargue.Item(16, k).Value = My_Formati(Ab, DecTot, 1)
                    ElseIf Lcacc = 4 Then
                        'grilla item 17
                        LeCosto5 = My_Formati(DevPrecioVal(ltotalCUN, Ab, "+"c) * Val("1." & Replace(Replace(Format(xiva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                        dbchargue.Item(18, k).Value = My_Formati(Ab, DecTot, 1)
                    End If
                Else
                    ' Add mode reads each tier's stored percentage, adds Ab, reprices from the
                    ' total with the same tax multiplier, and stores the new percentage. For
                    ' example, 20 plus an Ab of 5 reprices at 25.
                    Dim cosxxx As Double
                    cosxxx = CDbl(dbchargue.Item(10, k).Value)
                    ' A tier at zero or below is treated as unused and keeps both its price and
                    ' its percentage.
                    If cosxxx > 0 Then
                        'grilla item 9
                        cosxxx = cosxxx + Ab
                        LeCosto = My_Formati(DevPrecioVal(LeTotal, cosxxx, "+"c) * Val("1." & Replace(Replace(Format(xiva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                        dbchargue.Item(10, k).Value = My_Formati(cosxxx, DecTot, 1)
                    End If
                    cosxxx = CDbl(dbchargue.Item(12, k).Value)
                    If cosxxx > 0 Then
                        'grilla item 11
                        cosxxx = cosxxx + Ab
                        LeCosto2 = My_Formati(DevPrecioVal(LeTotal, cosxxx, "+"c) * Val("1." & Replace(Replace(Format(xiva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                        dbchargue.Item(12, k).Value = My_Formati(cosxxx, DecTot, 1)
                    End If
                    cosxxx = CDbl(dbchargue.Item(14, k).Value)
                    If cosxxx > 0 Then
                        'grilla item 13
                        cosxxx = cosxxx + Ab
                        LeCosto3 = My_Formati(DevPrecioVal(LeTotal, cosxxx, "+"c) * Val("1." & Replace(Replace(Format(xiva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                        dbchargue.Item(14, k).Value = My_Formati(cosxxx, DecTot, 1)
                    End If
                    cosxxx = CDbl(dbchargue.Item(16, k).Value)
                    If cosxxx > 0 Then
                        'grilla item 15
                        cosxxx = cosxxx + Ab
                        LeCosto4 = My_Formati(DevPrecioVal(LeTotal, cosxxx, "+"c) * Val("1." & Replace(Replace(Format(xiva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                        dbchargue.Item(16, k).Value = My_Formati(cosxxx, DecTot, 1)
                    End If
                    cosxxx = CDbl(dbchargue.Item(18, k).Value)
                    If cosxxx > 0 Then
                        'grilla item 17
                        cosxxx = cosxxx + Ab
                        LeCosto5 = My_Formati(DevPrecioVal(ltotalCUN, cosxxx, "+"c) * Val("1." & Replace(Replace(Format(xiva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                        dbchargue.Item(18, k).Value = My_Formati(cosxxx, DecTot, 1)
                    End If
                End If
                ' All five prices are rewritten on every checked row, so tiers that were not
                ' repriced still pass through two-decimal rounding and My_Formati.
                dbchargue.Item(9, k).Value = My_Formati(LeCosto, DecTot, 1)
                dbchargue.Item(11, k).Value = My_Formati(LeCosto2, DecTot, 1)
                dbchargue.Item(13, k).Value = My_Formati(LeCosto3, DecTot, 1)
                dbchargue.Item(15, k).Value = My_Formati(LeCosto4, DecTot, 1)
                dbchargue.Item(17, k).Value = My_Formati(LeCosto5, DecTot, 1)
                countmod = countmod + 1
            End If
            pb1.Value += 1
        Next
        ' Forces the bar full after the loop.
        pb1.Value = pb1.Maximum
        Return countmod
    End Function
    ''' <summary>
    ''' Keeps the five prices and recomputes their percentages after normalising base and total,
    ''' which is the reverse of PorcentGanancia. The progress bar is not touched. Returns the number
    ''' of checked rows.
    ''' </summary>
    Public Function AjustaryFixGanancias() As Integer
        Dim countmod As Integer = 0
        Dim LaUnidad As String
        For k As Integer = 0 To dbchargue.RowCount - 1
            If dbchargue.Item(0, k).Value Then

                LaUnidad = dbchargue.Item(3, k).Value
                If Not IsNumeric(dbchargue.Item(5, k).Value) Then
                    dbchargue.Item(5, k).Value = 0 'Zero
                End If
                If CDbl(dbchargue.Item(5, k).Value) <= 0 Then
                    dbchargue.Item(5, k).Value = dbchargue.Item(8, k).Value
                End If
                Dim LeBase As Double = CDbl(dbchargue.Item(5, k).Value)
                If Not IsNumeric(dbchargue.Item(6, k).Value) Then
                    dbchargue.Item(6, k).Value = 0
                End If
                Dim LeIvaR As Double = CDbl(dbchargue.Item(6, k).Value)
                If Not IsNumeric(dbchargue.Item(7, k).Value) Then
                    dbchargue.Item(7, k).Value = 0
                End If
                Dim LeGanaR As Double = CDbl(dbchargue.Item(7, k).Value)
                Dim LeIvaRVal, NOLeGanaRVal As Double
                Dim LeTotal, LetotalCUN, LeImpuesto As Double
                If YesIva = True Then
                    ' Here the tax rate comes from DevTaxNowValorDbl applied to the column 4 text,
                    ' not from matching it against DevTaxNameSTR as in PorcentGanancia.
                    LeImpuesto = DevTaxNowValorDbl(CStr(dbchargue.Item(4, k).Value))
                Else
                    LeImpuesto = 0
                End If
                If LeBase = 0 And LeTotal > 0 Then
                    LeBase = LeTotal
                End If
                LeIvaRVal = My_Formati(((LeBase * LeIvaR) / 100), DecTot, 0)
                NOLeGanaRVal = My_Formati(((LeBase * LeGanaR) / 100), DecTot, 0)
                ' The base and total are recomputed the same way as in PorcentGanancia. Unlike
                ' there, they are saved back to columns 5 and 8, so the later percentage math and
                ' the grid agree.
                LeTotal = My_Formati((LeBase + LeIvaRVal + NOLeGanaRVal), DecTot, 0)
                LetotalCUN = LeTotal * CDbl(dbchargue.Item(23, k).Value)
                dbchargue.Item(5, k).Value = My_Formati(LeBase, DecTot, 1)
                dbchargue.Item(8, k).Value = My_Formati(LeTotal, DecTot, 1)

                Dim LeCosto, LeCosto2, LeCosto3, LeCosto4, LeCosto5 As Double


                ' Prices are only rounded and rewritten; nothing here changes their value beyond
                ' that rounding.
                LeCosto = CDbl(Format(CDbl(dbchargue.Item(9, k).Value), "0.00"))
                LeCosto2 = CDbl(Format(CDbl(dbchargue.Item(11, k).Value), "0.00"))
                LeCosto3 = CDbl(Format(CDbl(dbchargue.Item(13, k).Value), "0.00"))
                LeCosto4 = CDbl(Format(CDbl(dbchargue.Item(15, k).Value), "0.00"))
                LeCosto5 = CDbl(Format(CDbl(dbchargue.Item(17, k).Value), "0.00"))

                dbchargue.Item(9, k).Value = My_Formati(LeCosto, DecTot, 1)
                dbchargue.Item(11, k).Value = My_Formati(LeCosto2, DecTot, 1)
                dbchargue.Item(13, k).Value = My_Formati(LeCosto3, DecTot, 1)
                dbchargue.Item(15, k).Value = My_Formati(LeCosto4, DecTot, 1)
                dbchargue.Item(17, k).Value = My_Formati(LeCosto5, DecTot, 1)

                ' Tax is removed by dividing by the same text-built multiplier. For example, a
                ' price of 116 at a rate of 16 gives 116 / 1.16 = 100. DevPorcent then compares
                ' this net figure with the total to give the tier percentage.
                Dim PrecioSinImpuesto As Double = (LeCosto / Val("1." & Replace(Replace(Format(LeImpuesto, "00.00"), ",", ""), ".", "")))
                dbchargue.Item(10, k).Value = My_Formati(DevPorcent(LeTotal, PrecioSinImpuesto), DecTot, 1)
                PrecioSinImpuesto = (LeCosto2 / Val("1." & Replace(Replace(Format(LeImpuesto, "00.00"), ",", ""), ".", "")))
                dbchargue.Item(12, k).Value = My_Formati(DevPorcent(LeTotal, PrecioSinImpuesto), DecTot, 1)
                PrecioSinImpuesto = (LeCosto3 / Val("1." & Replace(Replace(Format(LeImpuesto, "00.00"), ",", ""), ".", "")))
                dbchargue.Item(14, k).Value = My_Formati(DevPorcent(LeTotal, PrecioSinImpuesto), DecTot, 1)
                PrecioSinImpuesto = (LeCosto4 / Val("1." & Replace(Replace(Format(LeImpuesto, "00.00"), ",", ""), ".", "")))
                dbchargue.Item(16, k).Value = My_Formati(DevPorcent(LeTotal, PrecioSinImpuesto), DecTot, 1)
                PrecioSinImpuesto = (LeCosto5 / Val("1." & Replace(Replace(Format(LeImpuesto, "00.00"), ",", ""), ".", "")))
                ' The fifth tier is measured against the total times column 23, matching how
                ' PorcentGanancia prices it.
                dbchargue.Item(18, k).Value = My_Formati(DevPorcent(LetotalCUN, PrecioSinImpuesto), DecTot, 1)

                ' A price below the total can yield a negative percentage, and each one is clamped
                ' to 0. Zero is also the value PorcentGanancia's add mode treats as an unused
                ' tier.
                If CDbl(dbchargue.Item(10, k).Value) < 0 Then
                    dbchargue.Item(10, k).Value = 0
                End If
                If CDbl(dbchargue.Item(12, k).Value) < 0 Then
                    dbchargue.Item(12, k).Value = 0
                End If
                If CDbl(dbchargue.Item(14, k).Value) < 0 Then
                    dbchargue.Item(14, k).Value = 0
                End If
                If CDbl(dbchargue.Item(16, k).Value) < 0 Then
                    dbchargue.Item(16, k).Value = 0
                End If
                If CDbl(dbchargue.Item(18, k).Value) < 0 Then
                    dbchargue.Item(18, k).Value = 0
                End If
                ' Counted once per checked row, regardless of whether any cell changed.
                countmod = countmod + 1


            End If
        Next
        Return countmod
    End Function

    ''' <summary>
    ''' Fills column 25 with the column 8 total expressed in the local currency Mone, using the
    ''' row's currency code from column 3. A non-numeric total counts as 0. Returns the number of
    ''' checked rows.
    ''' </summary>
    Public Function AjustarCostosSalidas() As Integer
        Dim countmod As Integer = 0
        pb1.Maximum = dbchargue.RowCount
        pb1.Value = 0
        For k As Integer = 0 To dbchargue.RowCount - 1
            If dbchargue.Item(0, k).Value Then
                ' The column 3 value is taken as a currency code and compared as text with
                ' Mone.ToString.
                Dim MonedaFila As String = dbchargue.Item(3, k).Value
                Dim LaUnidadCosto As Double = 0
                If IsNumeric(dbchargue.Item(8, k).Value) Then LaUnidadCosto = CDbl(dbchargue.Item(8, k).Value)
                Dim LaUnidadCostoCon As Double 'Conversion
                If MonedaFila = Mone.ToString Then
                    LaUnidadCostoCon = LaUnidadCosto
                Else
                    ' For a foreign currency, the exchange value from
                    ' DevMonedaValorcambioInternaDBL for that code is handed to PriceInDifMoneyUPS
                    ' together with the amount.
                    LaUnidadCostoCon = PriceInDifMoneyUPS(LaUnidadCosto, DevMonedaValorcambioInternaDBL(MonedaFila))
                End If
                'Aqui le coloco en la ultima column el valor
                dbchargue.Item(25, k).Value = My_Formati(LaUnidadCostoCon, DecTot, 1)
                countmod = countmod + 1
            End If
            pb1.Value += 1
        Next
        pb1.Value = pb1.Maximum
        Return countmod
    End Function
    ''' <summary>
    ''' Divides each checked row's base by ndivisor, rebuilds the total, and recomputes the tier
    ''' percentages from the unchanged prices. Only rows that actually get a new base are counted.
    ''' </summary>
    Public Function AjustarCostosporDivisor(ByVal ndivisor As Double) As Integer
        Dim countmod As Integer = 0
        Dim Proceda As Boolean
        Dim prixx, Precio2, Precio3 As Double
        Dim counto As Double
        pb1.Maximum = dbchargue.RowCount
        pb1.Value = 0
        For k As Integer = 0 To dbchargue.RowCount - 1
            If dbchargue.Item(0, k).Value Then

                prixx = 0
                counto = 0
                ' A non-numeric base or tier-one price reads as 0. A zero tier one then imposes no
                ' cap.
                If IsNumeric(dbchargue.Item(5, k).Value) Then
                    prixx = CDbl(dbchargue.Item(5, k).Value)
                End If
                If IsNumeric(dbchargue.Item(9, k).Value) Then
                    counto = CDbl(dbchargue.Item(9, k).Value)
                End If
                Precio2 = 0
                Dim LePrixtot As Double = prixx
                Proceda = True
                ' For example, a base of 200 with ndivisor 4 gives 50. With tier one at 120 no cap
                ' applies, so 50 becomes the new base.
                Precio2 = LePrixtot / ndivisor
                ' A quotient at or below zero, which comes from a zero base or a negative divisor,
                ' leaves the row unchanged and uncounted.
                If Precio2 <= 0 Then
                    Proceda = False
                End If
                ' The new base is capped at the first tier price. For example, a base of 300
                ' divided by 2 with tier one at 120 gives 120. A tier one of zero or less sets
                ' no cap.
                If counto > 0 AndAlso Precio2 > counto Then
                    Precio2 = counto
                End If
                If Proceda = True Then
                    LePrixtot = Precio2
                    Dim LeBase As Double = LePrixtot
                    If Not IsNumeric(dbchargue.Item(6, k).Value) Then
                        dbchargue.Item(6, k).Value = 0
                    End If
                    Dim LeIvaR As Double = CDbl(dbchargue.Item(6, k).Value)
                    If Not IsNumeric(dbchargue.Item(7, k).Value) Then
                        dbchargue.Item(7, k).Value = 0
                    End If
                    Dim LeGanaR As Double = CDbl(dbchargue.Item(7, k).Value)
                    Dim LeIvaRVal, LeGanaRVal As Double
                    LeIvaRVal = My_Formati(((LeBase * LeIvaR) / 100), DecTot, 0)
                    LeGanaRVal = My_Formati(((LeBase * LeGanaR) / 100), DecTot, 0)
                    Dim LeTotal, ltotalCUN As Double
                    LeTotal = My_Formati((LeBase + LeIvaRVal + LeGanaRVal), DecTot, 0)
                    ltotalCUN = LeTotal * CDbl(dbchargue.Item(23, k).Value)
                    ' The reduced base and the rebuilt total overwrite columns 5 and 8 before the
                    ' percentages are derived from them.
                    dbchargue.Item(5, k).Value = My_Formati(LePrixtot, DecTot, 1)
                    dbchargue.Item(8, k).Value = My_Formati(LeTotal, DecTot, 1)


                    Dim LeCosto, LeCosto2, LeCosto3, LeCosto4, LeCosto5 As Double


                    LeCosto = CDbl(Format(CDbl(dbchargue.Item(9, k).Value), "0.00"))
                    LeCosto2 = CDbl(Format(CDbl(dbchargue.Item(11, k).Value), "0.00"))
                    LeCosto3 = CDbl(Format(CDbl(dbchargue.Item(13, k).Value), "0.00"))
                    LeCosto4 = CDbl(Format(CDbl(dbchargue.Item(15, k).Value), "0.00"))
                    LeCosto5 = CDbl(Format(CDbl(dbchargue.Item(17, k).Value), "0.00"))

                    Dim LeImpuesto As Double
                    If YesIva = True Then
                        LeImpuesto = DevTaxNowValorDbl(CStr(dbchargue.Item(4, k).Value))
                    Else
                        LeImpuesto = 0
                    End If


                    ' The same tax removal and DevPorcent step as in AjustaryFixGanancias. Because
                    ' prices stay fixed while the total drops, the percentages usually rise.
                    Dim PrecioSinImpuesto As Double = (LeCosto / Val("1." & Replace(Replace(Format(LeImpuesto, "00.00"), ",", ""), ".", "")))
                    dbchargue.Item(10, k).Value = My_Formati(DevPorcent(LeTotal, PrecioSinImpuesto), DecTot, 1)
                    PrecioSinImpuesto = (LeCosto2 / Val("1." & Replace(Replace(Format(LeImpuesto, "00.00"), ",", ""), ".", "")))
                    dbchargue.Item(12, k).Value = My_Formati(DevPorcent(LeTotal, PrecioSinImpuesto), DecTot, 1)
                    PrecioSinImpuesto = (LeCosto3 / Val("1." & Replace(Replace(Format(LeImpuesto, "00.00"), ",", ""), ".", "")))
                    dbchargue.Item(14, k).Value = My_Formati(DevPorcent(LeTotal, PrecioSinImpuesto), DecTot, 1)
                    PrecioSinImpuesto = (LeCosto4 / Val("1." & Replace(Replace(Format(LeImpuesto, "00.00"), ",", ""), ".", "")))
                    dbchargue.Item(16, k).Value = My_Formati(DevPorcent(LeTotal, PrecioSinImpuesto), DecTot, 1)
                    PrecioSinImpuesto = (LeCosto5 / Val("1." & Replace(Replace(Format(LeImpuesto, "00.00"), ",", ""), ".", "")))
                    dbchargue.Item(18, k).Value = My_Formati(DevPorcent(ltotalCUN, PrecioSinImpuesto), DecTot, 1)


                    If CDbl(dbchargue.Item(10, k).Value) < 0 Then
                        dbchargue.Item(10, k).Value = 0
                    End If
                    If CDbl(dbchargue.Item(12, k).Value) < 0 Then
                        dbchargue.Item(12, k).Value = 0
                    End If
                    If CDbl(dbchargue.Item(14, k).Value) < 0 Then
                        dbchargue.Item(14, k).Value = 0
                    End If
                    If CDbl(dbchargue.Item(16, k).Value) < 0 Then
                        dbchargue.Item(16, k).Value = 0
                    End If
                    If CDbl(dbchargue.Item(18, k).Value) < 0 Then
                        dbchargue.Item(18, k).Value = 0
                    End If
                    ' Counted only inside the Proceda branch, so skipped rows do not add to the
                    ' result.
                    countmod = countmod + 1

                End If
            End If
            pb1.Value += 1
        Next
        pb1.Value = pb1.Maximum
        Return countmod
    End Function
    ''' <summary>
    ''' Flips the checked state of the row at slrow, which decides whether the batch functions above
    ''' process that row.
    ''' </summary>
    Public Sub Accione(lop As Integer)

        ' An unset cell converts to False here, so the first toggle checks it.
        If dbchargue.Item(0, slrow).Value Then
            dbchargue.Item(0, slrow).Value = False

        Else
            dbchargue.Item(0, slrow).Value = True


        End If
    End Sub

    ''' <summary>
    ''' Switches the filter panel into search-and-replace mode: txtfilt1 takes the word to find and
    ''' txtfilt2 its replacement.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        ' With an empty grid there is nothing to replace, so the panel is left as it is.
        If dbchargue.RowCount = 0 Then Exit Sub
        ' limpiarLocal runs before the labels and read-only flags are set, so anything it resets
        ' is overridden by the replace-mode settings below.
        limpiarLocal()
        lblqueencontre.Text = "Reemplazar"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "<"
        lblaa1.Text = "Palabra a Buscar"
        txtfilt2.ReadOnly = False
        lblaa2.Text = ">"
        lblaa2.Text = "Palabra a Reemplazar"
        txtfilt1.Focus()
        ' Focus goes to the search box first, then tlcheck is enabled.
        tlcheck.Enabled = True

    End Sub
End Class
