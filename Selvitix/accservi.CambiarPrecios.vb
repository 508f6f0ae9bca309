' Holds two bulk price editors for the checked rows of the dbchargue grid: one shifts values by an
' amount through DevPrecioVal, the other overwrites them with a fixed value. Both walk every row,
' skip rows whose column 0 is not checked, find a tax rate from column 4, and rebuild the cost
' chain in columns 5 to 8. They then apply the change to the column chosen by lcacc and write back
' the five prices in columns 9, 11, 13, 15 and 17. Each price then gets a DevPorcent result in the
' column just after it, and negative results are forced to zero. The pb1 progress bar follows the
' row loop, and each function returns how many rows it changed.
Partial Public Class accservi
    Inherits System.Windows.Forms.Form

#Region "MODIFICACION DE COLUMNAS DE DE DGV"

    ''' <summary>
    ''' Shifts values of checked rows by ab through DevPrecioVal and returns the number of rows
    ''' processed. lcacc picks the target: 0 for all five prices, 1 for the base cost in column 5,
    ''' and 2 to 6 for one price each (columns 9, 11, 13, 15, 17 in that order). Any other lcacc
    ''' changes no value but still rewrites the row and recomputes its results. lsumaresta must
    ''' convert with CDbl, and only 0 means subtract.
    ''' </summary>
    Function CambiarPrecios(ByVal ab As Double, ByVal lcacc As Integer, ByVal lsumaresta As String) As Integer
        Dim reg As Integer = 0
        Dim i As Integer, lfpre1 As Double, lfpor1 As Double, lfpre2 As Double, lfpor2 As Double, lfpre3 As Double
        Dim lfpre4 As Double, lfpre5 As Double, lfpor5 As Double, lfpre6 As Double, lfpor6 As Double, lfpre7 As Double
        Dim ssuma As String, lfdiv As Double, liva As Double

        Dim lfval As Double

        ' The bar advances once per row, checked or not, so it ends at Maximum; with an empty grid
        ' the loop does not run and both stay 0.
        pb1.Maximum = dbchargue.RowCount
        pb1.Value = 0

        For i = 0 To dbchargue.RowCount - 1
            ' Only rows whose column 0 converts to True are read, rewritten or counted.
            If CBool(dbchargue.Item(0, i).Value) = True Then

                ' The rate stays 0 unless YesIva is set and column 4 matches one of the first
                ' three names from DevTaxNameSTR; the fourth name and any unmatched text both give
                ' 0.
                If YesIva = True Then
                    If dbchargue.Item(4, i).Value = DevTaxNameSTR(1) Then
                        liva = Iva1
                    ElseIf dbchargue.Item(4, i).Value = DevTaxNameSTR(2) Then
                        liva = Iva2
                    ElseIf dbchargue.Item(4, i).Value = DevTaxNameSTR(3) Then
                        liva = Iva3
                    ElseIf dbchargue.Item(4, i).Value = DevTaxNameSTR(4) Then
                        liva = 0
                    Else
                        liva = 0
                    End If
                Else
                    liva = 0
                End If

                ' Non-numeric cells in columns 5, 6 and 7 are reset to 0 in the grid itself, so
                ' the CDbl calls after them read a number.
                If IsNumeric(dbchargue.Item(5, i).Value) = False Then
                    dbchargue.Item(5, i).Value = 0
                End If

                ' A zero or negative cost falls back to the value in column 8, which this same
                ' pass later overwrites with the recomputed total.
                If CDbl(dbchargue.Item(5, i).Value) <= 0 Then
                    dbchargue.Item(5, i).Value = dbchargue.Item(8, i).Value
                End If

                lfpre5 = CDbl(dbchargue.Item(5, i).Value)

                If IsNumeric(dbchargue.Item(6, i).Value) = False Then
                    dbchargue.Item(6, i).Value = 0
                End If
                lfpor5 = CDbl(dbchargue.Item(6, i).Value)
                If IsNumeric(dbchargue.Item(7, i).Value) = False Then
                    dbchargue.Item(7, i).Value = 0
                End If
                lfpor6 = CDbl(dbchargue.Item(7, i).Value)

                ' Columns 6 and 7 are percentages applied to the cost: with cost 100 and rates 10
                ' and 5, lfpre6 is 10, lfpre7 is 5 and the total lfpre4 is 115. lfval scales that
                ' total by column 23 and feeds only the result for the column 17 price.
                lfpre6 = My_Formati(lfpre5 * lfpor5 / 100, DecTot, 0)
                lfpre7 = My_Formati(lfpre5 * lfpor6 / 100, DecTot, 0)
                lfpre4 = My_Formati(lfpre5 + lfpre6 + lfpre7, DecTot, 0)
                lfval = lfpre4 * CDbl(dbchargue.Item(23, i).Value)

                ' Going through a two-decimal string rounds each stored price to two places before
                ' any change, so 12.347 becomes 12.35 whatever DecTot is.
                lfpre1 = Format(CDbl(dbchargue.Item(9, i).Value), "0.00")
                lfpor1 = Format(CDbl(dbchargue.Item(11, i).Value), "0.00")
                lfpre2 = Format(CDbl(dbchargue.Item(13, i).Value), "0.00")
                lfpor2 = Format(CDbl(dbchargue.Item(15, i).Value), "0.00")
                lfpre3 = Format(CDbl(dbchargue.Item(17, i).Value), "0.00")

                ssuma = "+"
                ' Any value other than one that converts to exactly 0 keeps the sign as addition.
                If CDbl(lsumaresta) = 0 Then ssuma = "-"

                If lcacc = 0 Then
                    lfpre1 = My_Formati(DevPrecioVal(lfpre1, ab, ssuma), DecTot, 0)
                    lfpor1 = My_Formati(DevPrecioVal(lfpor1, ab, ssuma), DecTot, 0)
                    lfpre2 = My_Formati(DevPrecioVal(lfpre2, ab, ssuma), DecTot, 0)
                    lfpor2 = My_Formati(DevPrecioVal(lfpor2, ab, ssuma), DecTot, 0)
                    lfpre3 = My_Formati(DevPrecioVal(lfpre3, ab, ssuma), DecTot, 0)
                ElseIf lcacc = 1 Then

                    ' A new cost makes the surcharges, total and lfval stale, so they are
                    ' recomputed here, before the write-back and before the results below read
                    ' lfpre4 and lfval.
                    lfpre5 = My_Formati(DevPrecioVal(lfpre5, ab, ssuma), DecTot, 0)
                    lfpre6 = My_Formati(lfpre5 * lfpor5 / 100, DecTot, 0)
                    lfpre7 = My_Formati(lfpre5 * lfpor6 / 100, DecTot, 0)
                    lfpre4 = My_Formati(lfpre5 + lfpre6 + lfpre7, DecTot, 0)
                    lfval = lfpre4 * CDbl(dbchargue.Item(23, i).Value)
                ElseIf lcacc = 2 Then
                    lfpre1 = My_Formati(DevPrecioVal(lfpre1, ab, ssuma), DecTot, 0)
                ElseIf lcacc = 3 Then
                    lfpor1 = My_Formati(DevPrecioVal(lfpor1, ab, ssuma), DecTot, 0)
                ElseIf lcacc = 4 Then
                    lfpre2 = My_Formati(DevPrecioVal(lfpre2, ab, ssuma), DecTot, 0)
                ElseIf lcacc = 5 Then
                    lfpor2 = My_Formati(DevPrecioVal(lfpor2, ab, ssuma), DecTot, 0)
                ElseIf lcacc = 6 Then
                    lfpre3 = My_Formati(DevPrecioVal(lfpre3, ab, ssuma), DecTot, 0)
                End If

                ' Every checked row is written back even when lcacc matched no branch, so column 8
                ' always ends up holding the recomputed total.
                dbchargue.Item(5, i).Value = My_Formati(lfpre5, DecTot, 1)
                dbchargue.Item(8, i).Value = My_Formati(lfpre4, DecTot, 1)
                dbchargue.Item(9, i).Value = My_Formati(lfpre1, DecTot, 1)
                dbchargue.Item(11, i).Value = My_Formati(lfpor1, DecTot, 1)
                dbchargue.Item(13, i).Value = My_Formati(lfpre2, DecTot, 1)
                dbchargue.Item(15, i).Value = My_Formati(lfpor2, DecTot, 1)
                dbchargue.Item(17, i).Value = My_Formati(lfpre3, DecTot, 1)

                ' This builds the divisor that removes tax. A rate of 16 formats as "16.00", or
                ' "16,00", and with the dot or comma removed it becomes "1.1600". Val reads
                ' it as 1.16. A rate of 5 gives 1.05. Rates must stay below 100 for this
                ' to hold.
                lfdiv = lfpre1 / Val("1." & Replace(Replace(Format(liva, "00.00"), ",", ""), ".", ""))
                ' Each price's net value is paired with the total cost lfpre4; only column 18 uses
                ' lfval instead.
                dbchargue.Item(10, i).Value = My_Formati(DevPorcent(lfpre4, lfdiv), DecTot, 1)
                lfdiv = lfpor1 / Val("1." & Replace(Replace(Format(liva, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(12, i).Value = My_Formati(DevPorcent(lfpre4, lfdiv), DecTot, 1)
                lfdiv = lfpre2 / Val("1." & Replace(Replace(Format(liva, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(14, i).Value = My_Formati(DevPorcent(lfpre4, lfdiv), DecTot, 1)
                lfdiv = lfpor2 / Val("1." & Replace(Replace(Format(liva, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(16, i).Value = My_Formati(DevPorcent(lfpre4, lfdiv), DecTot, 1)
                lfdiv = lfpre3 / Val("1." & Replace(Replace(Format(liva, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(18, i).Value = My_Formati(DevPorcent(lfval, lfdiv), DecTot, 1)


                ' Results below zero are stored as 0, so these five columns never keep a negative
                ' value.
                If CDbl(dbchargue.Item(10, i).Value) < 0 Then dbchargue.Item(10, i).Value = 0
                If CDbl(dbchargue.Item(12, i).Value) < 0 Then dbchargue.Item(12, i).Value = 0
                If CDbl(dbchargue.Item(14, i).Value) < 0 Then dbchargue.Item(14, i).Value = 0
                If CDbl(dbchargue.Item(16, i).Value) < 0 Then dbchargue.Item(16, i).Value = 0
                If CDbl(dbchargue.Item(18, i).Value) < 0 Then dbchargue.Item(18, i).Value = 0
                reg = reg + 1
            End If
            pb1.Value += 1
        Next
        pb1.Value = pb1.Maximum
        ' The count covers checked rows only, whatever lcacc was.
        CambiarPrecios = reg
    End Function

    ''' <summary>
    ''' Runs the same pass as CambiarPrecios, but the chosen values are replaced by ab itself
    ''' instead of shifted, so no sign argument is taken. lcacc has the same meaning: 0 sets all
    ''' five prices to ab, 1 sets the cost and recomputes its chain, and 2 to 6 set one price each.
    ''' Returns the number of checked rows.
    ''' </summary>
    Function EstablecePrecios(ByVal ab As Double, ByVal lcacc As Integer) As Integer
        Dim reg As Integer = 0
        Dim i As Integer, lfpre1 As Double, lfpor1 As Double, lfpre2 As Double, lfpor2 As Double, lfpre3 As Double
        Dim lfpre4 As Double, lfpre5 As Double, lfpor5 As Double, lfpre6 As Double, lfpor6 As Double, lfpre7 As Double
        Dim lfdiv As Double, liva As Double

        Dim lfval As Double


        pb1.Maximum = dbchargue.RowCount
        pb1.Value = 0

        For i = 0 To dbchargue.RowCount - 1
            If CBool(dbchargue.Item(0, i).Value) = True Then

                If YesIva = True Then
                    If dbchargue.Item(4, i).Value = DevTaxNameSTR(1) Then
                        liva = Iva1
                    ElseIf dbchargue.Item(4, i).Value = DevTaxNameSTR(2) Then
                        liva = Iva2
                    ElseIf dbchargue.Item(4, i).Value = DevTaxNameSTR(3) Then
                        liva = Iva3
                    ElseIf dbchargue.Item(4, i).Value = DevTaxNameSTR(4) Then
                        liva = 0
                    Else
                        liva = 0
                    End If
                Else
                    liva = 0
                End If

                ' As in CambiarPrecios, bad cells in columns 5 to 7 are zeroed and a non-positive
                ' cost takes the value of column 8.
                If IsNumeric(dbchargue.Item(5, i).Value) = False Then
                    dbchargue.Item(5, i).Value = 0
                End If

                If CDbl(dbchargue.Item(5, i).Value) <= 0 Then
                    dbchargue.Item(5, i).Value = dbchargue.Item(8, i).Value
                End If

                lfpre5 = CDbl(dbchargue.Item(5, i).Value)

                If IsNumeric(dbchargue.Item(6, i).Value) = False Then
                    dbchargue.Item(6, i).Value = 0
                End If
                lfpor5 = CDbl(dbchargue.Item(6, i).Value)
                If IsNumeric(dbchargue.Item(7, i).Value) = False Then
                    dbchargue.Item(7, i).Value = 0
                End If
                lfpor6 = CDbl(dbchargue.Item(7, i).Value)

                ' The surcharges and total are built from the stored cost first, so they are
                ' correct for every lcacc other than 1.
                lfpre6 = My_Formati(lfpre5 * lfpor5 / 100, DecTot, 0)
                lfpre7 = My_Formati(lfpre5 * lfpor6 / 100, DecTot, 0)
                lfpre4 = My_Formati(lfpre5 + lfpre6 + lfpre7, DecTot, 0)
                lfval = lfpre4 * CDbl(dbchargue.Item(23, i).Value)


                ' Prices that lcacc does not select are written back as these two-decimal rounded
                ' values.
                lfpre1 = Format(CDbl(dbchargue.Item(9, i).Value), "0.00")
                lfpor1 = Format(CDbl(dbchargue.Item(11, i).Value), "0.00")
                lfpre2 = Format(CDbl(dbchargue.Item(13, i).Value), "0.00")
                lfpor2 = Format(CDbl(dbchargue.Item(15, i).Value), "0.00")
                lfpre3 = Format(CDbl(dbchargue.Item(17, i).Value), "0.00")

                If lcacc = 0 Then
                    lfpre1 = My_Formati(ab, DecTot, 0)
                    lfpor1 = My_Formati(ab, DecTot, 0)
                    lfpre2 = My_Formati(ab, DecTot, 0)
                    lfpor2 = My_Formati(ab, DecTot, 0)
                    lfpre3 = My_Formati(ab, DecTot, 0)
                ElseIf lcacc = 1 Then

                    ' Setting the cost recomputes the surcharges, total and lfval before the
                    ' write-back, for the same reason as in CambiarPrecios.
                    lfpre5 = My_Formati(ab, DecTot, 0)
                    lfpre6 = My_Formati(lfpre5 * lfpor5 / 100, DecTot, 0)
                    lfpre7 = My_Formati(lfpre5 * lfpor6 / 100, DecTot, 0)
                    lfpre4 = My_Formati(lfpre5 + lfpre6 + lfpre7, DecTot, 0)
                    lfval = lfpre4 * CDbl(dbchargue.Item(23, i).Value)


                ElseIf lcacc = 2 Then
                    lfpre1 = My_Formati(ab, DecTot, 0)
                ElseIf lcacc = 3 Then
                    lfpor1 = My_Formati(ab, DecTot, 0)
                ElseIf lcacc = 4 Then
                    lfpre2 = My_Formati(ab, DecTot, 0)
                ElseIf lcacc = 5 Then
                    lfpor2 = My_Formati(ab, DecTot, 0)
                ElseIf lcacc = 6 Then
                    lfpre3 = My_Formati(ab, DecTot, 0)
                End If

                ' The write-back happens for every checked row, so even an unmatched lcacc rounds
                ' and rewrites the prices and refreshes column 8.
                dbchargue.Item(5, i).Value = My_Formati(lfpre5, DecTot, 1)
                dbchargue.Item(8, i).Value = My_Formati(lfpre4, DecTot, 1)
                dbchargue.Item(9, i).Value = My_Formati(lfpre1, DecTot, 1)
                dbchargue.Item(11, i).Value = My_Formati(lfpor1, DecTot, 1)
                dbchargue.Item(13, i).Value = My_Formati(lfpre2, DecTot, 1)
                dbchargue.Item(15, i).Value = My_Formati(lfpor2, DecTot, 1)
                dbchargue.Item(17, i).Value = My_Formati(lfpre3, DecTot, 1)

                ' This is the same tax-removal divisor as in CambiarPrecios, so with a rate of 16
                ' a price of 116 gives a net of 100.
                lfdiv = lfpre1 / Val("1." & Replace(Replace(Format(liva, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(10, i).Value = My_Formati(DevPorcent(lfpre4, lfdiv), DecTot, 1)
                lfdiv = lfpor1 / Val("1." & Replace(Replace(Format(liva, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(12, i).Value = My_Formati(DevPorcent(lfpre4, lfdiv), DecTot, 1)
                lfdiv = lfpre2 / Val("1." & Replace(Replace(Format(liva, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(14, i).Value = My_Formati(DevPorcent(lfpre4, lfdiv), DecTot, 1)
                lfdiv = lfpor2 / Val("1." & Replace(Replace(Format(liva, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(16, i).Value = My_Formati(DevPorcent(lfpre4, lfdiv), DecTot, 1)
                lfdiv = lfpre3 / Val("1." & Replace(Replace(Format(liva, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(18, i).Value = My_Formati(DevPorcent(lfval, lfdiv), DecTot, 1)

                ' Negative results are stored as 0, as in CambiarPrecios.
                If CDbl(dbchargue.Item(10, i).Value) < 0 Then dbchargue.Item(10, i).Value = 0
                If CDbl(dbchargue.Item(12, i).Value) < 0 Then dbchargue.Item(12, i).Value = 0
                If CDbl(dbchargue.Item(14, i).Value) < 0 Then dbchargue.Item(14, i).Value = 0
                If CDbl(dbchargue.Item(16, i).Value) < 0 Then dbchargue.Item(16, i).Value = 0
                If CDbl(dbchargue.Item(18, i).Value) < 0 Then dbchargue.Item(18, i).Value = 0
                reg = reg + 1
            End If
            pb1.Value += 1
        Next
        ' Sets the bar to Maximum so it shows as full when the pass ends.
        pb1.Value = pb1.Maximum

        EstablecePrecios = reg
    End Function

#End Region


End Class
