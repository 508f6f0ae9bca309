' Bulk-edits the selected rows of the dbchargue price grid in three ways: moving them to another
' currency, setting a margin on one price level, and dropping decimals from prices. Each bulk
' routine walks every row but acts only where the column 0 checkbox is true. It rebuilds the row's
' cost from column 5 plus the percentages in columns 6 and 7, and works on the five sale prices in
' columns 9, 11, 13, 15 and 17 with their margins in 10, 12, 14, 16 and 18. The tax rate comes
' from the column 4 tax name when YesIva is set. limpiarLocal resets the search and replace panel,
' which the menu handler then opens in replace mode.
Imports MySql.Data.MySqlClient

Partial Public Class accservi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves every checked row into currency ab. Rows whose column 3 already equals ab are not
    ''' touched but are still counted, so the return value is the number of checked rows, not the
    ''' number converted. For each converted row, the cost and the five prices are converted, the
    ''' total cost in column 8 is rebuilt, and the margins are recomputed from the converted prices
    ''' so they stay consistent with them.
    ''' </summary>
    Function ReemplazarMoneda(ByVal ab As String) As Integer
        Dim conta As Integer = 0
        For i As Integer = 0 To Me.dbchargue.RowCount - 1
            If CBool(Me.dbchargue.Item(0, i).Value) = True Then
                Dim slmone As String
                ' The old currency is read before column 3 is overwritten, because it decides the
                ' conversion path below.
                slmone = CStr(Me.dbchargue.Item(3, i).Value)
                If slmone <> ab Then
                    Me.dbchargue.Item(3, i).Value = ab
                    Dim lcdatot2, lcdatot, lcdatot3 As Double
                    Dim precio111, precio11 As Double
                    ' Non-numeric values in columns 5 to 7 are forced to 0 so the arithmetic below
                    ' does not fail on text or empty cells. A column 5 cost of zero or less falls
                    ' back to the column 8 total, so a row that has only a total still has a base
                    ' to work from.
                    If Not IsNumeric(Me.dbchargue.Item(5, i).Value) Then Me.dbchargue.Item(5, i).Value = 0
                    If Me.dbchargue.Item(5, i).Value <= 0 Then Me.dbchargue.Item(5, i).Value = Me.dbchargue.Item(8, i).Value
                    lcdatot2 = Me.dbchargue.Item(5, i).Value
                    If Not IsNumeric(Me.dbchargue.Item(6, i).Value) Then Me.dbchargue.Item(6, i).Value = 0
                    lcdatot3 = Me.dbchargue.Item(6, i).Value
                    If Not IsNumeric(Me.dbchargue.Item(7, i).Value) Then Me.dbchargue.Item(7, i).Value = 0
                    precio11 = Me.dbchargue.Item(7, i).Value
                    Dim desc1, desc2 As Double
                    ' The tax rate applies only when YesIva is set. It is found by comparing the
                    ' column 4 text with the names DevTaxNameSTR gives for slots 1 to 3, which map
                    ' to Iva1 to Iva3. Slot 4 and any unmatched name give 0.
                    If YesIva = True Then
                        If Me.dbchargue.Item(4, i).Value = DevTaxNameSTR(1) Then
                            lcdatot = Iva1
                        ElseIf Me.dbchargue.Item(4, i).Value = DevTaxNameSTR(2) Then
                            lcdatot = Iva2
                        ElseIf Me.dbchargue.Item(4, i).Value = DevTaxNameSTR(3) Then
                            lcdatot = Iva3
                        ElseIf Me.dbchargue.Item(4, i).Value = DevTaxNameSTR(4) Then
                            lcdatot = 0
                        Else
                            lcdatot = 0
                        End If
                    Else
                        lcdatot = 0
                    End If

                    ' Each price is rounded to two decimals through Format. The resulting string
                    ' is turned back into a Double by implicit conversion, which reads it with the
                    ' current culture's decimal separator.
                    Dim p5 As Double = Format(CDbl(Me.dbchargue.Item(9, i).Value), "0.00")
                    Dim p6 As Double = Format(CDbl(Me.dbchargue.Item(11, i).Value), "0.00")
                    Dim p7 As Double = Format(CDbl(Me.dbchargue.Item(13, i).Value), "0.00")
                    Dim p8 As Double = Format(CDbl(Me.dbchargue.Item(15, i).Value), "0.00")
                    Dim p9 As Double = Format(CDbl(Me.dbchargue.Item(17, i).Value), "0.00")

                    ' Conversion always passes through Mone. From Mone, values go straight down
                    ' with ab's rate. From any other currency, they first go up to Mone with the
                    ' old currency's rate and then, unless ab is Mone itself, down with ab's rate,
                    ' so a swap between two non-Mone currencies takes two steps.
                    If slmone = Mone.ToString Then
                        lcdatot2 = PriceInDifMoneyDownS(lcdatot2, DevMonedaValorcambioInternaDBL(ab))
                        p5 = PriceInDifMoneyDownS(p5, DevMonedaValorcambioInternaDBL(ab))
                        p6 = PriceInDifMoneyDownS(p6, DevMonedaValorcambioInternaDBL(ab))
                        p7 = PriceInDifMoneyDownS(p7, DevMonedaValorcambioInternaDBL(ab))
                        p8 = PriceInDifMoneyDownS(p8, DevMonedaValorcambioInternaDBL(ab))
                        p9 = PriceInDifMoneyDownS(p9, DevMonedaValorcambioInternaDBL(ab))
                    Else
                        lcdatot2 = PriceInDifMoneyUPS(lcdatot2, DevMonedaValorcambioInternaDBL(slmone))
                        p5 = PriceInDifMoneyUPS(p5, DevMonedaValorcambioInternaDBL(slmone))
                        p6 = PriceInDifMoneyUPS(p6, DevMonedaValorcambioInternaDBL(slmone))
                        p7 = PriceInDifMoneyUPS(p7, DevMonedaValorcambioInternaDBL(slmone))
                        p8 = PriceInDifMoneyUPS(p8, DevMonedaValorcambioInternaDBL(slmone))
                        p9 = PriceInDifMoneyUPS(p9, DevMonedaValorcambioInternaDBL(slmone))

                        If ab <> Mone.ToString Then
                            lcdatot2 = PriceInDifMoneyDownS(lcdatot2, DevMonedaValorcambioInternaDBL(ab))
                            p5 = PriceInDifMoneyDownS(p5, DevMonedaValorcambioInternaDBL(ab))
                            p6 = PriceInDifMoneyDownS(p6, DevMonedaValorcambioInternaDBL(ab))
                            p7 = PriceInDifMoneyDownS(p7, DevMonedaValorcambioInternaDBL(ab))
                            p8 = PriceInDifMoneyDownS(p8, DevMonedaValorcambioInternaDBL(ab))
                            p9 = PriceInDifMoneyDownS(p9, DevMonedaValorcambioInternaDBL(ab))
                        End If
                    End If

                    ' The cost is the base plus two percentage surcharges from columns 6 and 7.
                    ' For example, base 100 with 10 and 5 gives 100 + 10 + 5 = 115 in precio111.
                    desc1 = My_Formati(((lcdatot2 * lcdatot3) / 100), DecTot, 0)
                    desc2 = My_Formati(((lcdatot2 * precio11) / 100), DecTot, 0)
                    precio111 = My_Formati(lcdatot2 + desc1 + desc2, DecTot, 0)
                    ' p10 is the cost scaled by the multiplier in column 23, and only the fifth
                    ' price level is measured against it. Column 23 must hold something CDbl can
                    ' convert.
                    Dim p10 As Double = precio111 * CDbl(Me.dbchargue.Item(23, i).Value)

                    ' Cells are written through My_Formati with a third argument of 1, while the
                    ' working values above pass 0.
                    Me.dbchargue.Item(5, i).Value = My_Formati(lcdatot2, DecTot, 1)
                    Me.dbchargue.Item(8, i).Value = My_Formati(precio111, DecTot, 1)
                    Me.dbchargue.Item(9, i).Value = My_Formati(p5, DecTot, 1)
                    Me.dbchargue.Item(11, i).Value = My_Formati(p6, DecTot, 1)
                    Me.dbchargue.Item(13, i).Value = My_Formati(p7, DecTot, 1)
                    Me.dbchargue.Item(15, i).Value = My_Formati(p8, DecTot, 1)
                    Me.dbchargue.Item(17, i).Value = My_Formati(p9, DecTot, 1)

                    ' This builds the tax factor as text. A rate of 16 formats as "16.00" (or
                    ' "16,00"), whose dot or comma is removed, so "1." plus that reads as 1.16. A rate of
                    ' 0 gives 1. The price is divided by this factor before its margin is taken.
                    Dim agreGan As Double = p5 / Val("1." & Replace(Replace(Format(CDbl(lcdatot), "00.00"), ",", ""), ".", ""))
                    ' Each margin compares the cost with the pre-tax price through DevPorcent. For
                    ' example, a price of 133.40 with a rate of 16 gives 133.40 / 1.16 = 115
                    ' before tax, which is then compared against precio111.
                    Me.dbchargue.Item(10, i).Value = My_Formati(DevPorcent(precio111, agreGan), DecTot, 1)
                    agreGan = p6 / Val("1." & Replace(Replace(Format(CDbl(lcdatot), "00.00"), ",", ""), ".", ""))
                    Me.dbchargue.Item(12, i).Value = My_Formati(DevPorcent(precio111, agreGan), DecTot, 1)
                    agreGan = p7 / Val("1." & Replace(Replace(Format(CDbl(lcdatot), "00.00"), ",", ""), ".", ""))
                    Me.dbchargue.Item(14, i).Value = My_Formati(DevPorcent(precio111, agreGan), DecTot, 1)
                    agreGan = p8 / Val("1." & Replace(Replace(Format(CDbl(lcdatot), "00.00"), ",", ""), ".", ""))
                    Me.dbchargue.Item(16, i).Value = My_Formati(DevPorcent(precio111, agreGan), DecTot, 1)
                    agreGan = p9 / Val("1." & Replace(Replace(Format(CDbl(lcdatot), "00.00"), ",", ""), ".", ""))
                    ' The fifth level uses p10 as its cost, which matches how PorcentGanancia
                    ' builds that price.
                    Me.dbchargue.Item(18, i).Value = My_Formati(DevPorcent(p10, agreGan), DecTot, 1)

                    ' Negative results are stored as 0, so no margin cell is left below zero after
                    ' this pass.
                    If CDbl(Me.dbchargue.Item(10, i).Value) < 0 Then Me.dbchargue.Item(10, i).Value = 0
                    If CDbl(Me.dbchargue.Item(12, i).Value) < 0 Then Me.dbchargue.Item(12, i).Value = 0
                    If CDbl(Me.dbchargue.Item(14, i).Value) < 0 Then Me.dbchargue.Item(14, i).Value = 0
                    If CDbl(Me.dbchargue.Item(16, i).Value) < 0 Then Me.dbchargue.Item(16, i).Value = 0
                    If CDbl(Me.dbchargue.Item(18, i).Value) < 0 Then Me.dbchargue.Item(18, i).Value = 0
                End If
                ' Counted for every checked row, whether or not its currency changed.
                conta = conta + 1
            End If
        Next
        Return conta
    End Function

    ''' <summary>
    ''' Sets margin ab on one price level of every checked row and derives that level's price from
    ''' it. lcacc picks the level: 0 to 4 select price columns 9, 11, 13, 15 and 17 with margin
    ''' columns 10, 12, 14, 16 and 18. The other levels are only reformatted, and their margins are
    ''' left alone. Any other lcacc value changes no price or margin but still counts the row.
    ''' </summary>
    Function PorcentGanancia(ByVal ab As Double, ByVal lcacc As Integer) As Integer
        Dim conta As Integer = 0
        ' The bar's maximum is the full row count because it advances for unchecked rows too.
        pb1.Maximum = Me.dbchargue.RowCount
        pb1.Value = 0
        For i As Integer = 0 To Me.dbchargue.RowCount - 1
            If CBool(Me.dbchargue.Item(0, i).Value) = True Then
                Dim lcdatot2 As Double
                Dim lcdatot, lcdatot3 As Double
                Dim precio11 As Double
                Dim desc1, desc2 As Double
                ' Same tax lookup as in ReemplazarMoneda: slots 1 to 3 map to Iva1 to Iva3, and
                ' everything else gives 0.
                If YesIva = True Then
                    If Me.dbchargue.Item(4, i).Value = DevTaxNameSTR(1) Then
                        lcdatot = Iva1
                    ElseIf Me.dbchargue.Item(4, i).Value = DevTaxNameSTR(2) Then
                        lcdatot = Iva2
                    ElseIf Me.dbchargue.Item(4, i).Value = DevTaxNameSTR(3) Then
                        lcdatot = Iva3
                    ElseIf Me.dbchargue.Item(4, i).Value = DevTaxNameSTR(4) Then
                        lcdatot = 0
                    Else
                        lcdatot = 0
                    End If
                Else
                    lcdatot = 0
                End If
                If Not IsNumeric(Me.dbchargue.Item(5, i).Value) Then Me.dbchargue.Item(5, i).Value = 0
                If Me.dbchargue.Item(5, i).Value <= 0 Then Me.dbchargue.Item(5, i).Value = Me.dbchargue.Item(8, i).Value
                lcdatot2 = Me.dbchargue.Item(5, i).Value
                If Not IsNumeric(Me.dbchargue.Item(6, i).Value) Then Me.dbchargue.Item(6, i).Value = 0
                lcdatot3 = Me.dbchargue.Item(6, i).Value
                If Not IsNumeric(Me.dbchargue.Item(7, i).Value) Then Me.dbchargue.Item(7, i).Value = 0
                precio11 = Me.dbchargue.Item(7, i).Value
                desc1 = My_Formati(((lcdatot2 * lcdatot3) / 100), DecTot, 0)
                desc2 = My_Formati(((lcdatot2 * precio11) / 100), DecTot, 0)
                ' The cost is rebuilt the same way as in ReemplazarMoneda but is not written back
                ' to column 8 here.
                Dim precio111 As Double = My_Formati(lcdatot2 + desc1 + desc2, DecTot, 0)
                Dim p10 As Double = precio111 * CDbl(Me.dbchargue.Item(23, i).Value)
                Dim p5 As Double = Format(CDbl(Me.dbchargue.Item(9, i).Value), "0.00")
                Dim p6 As Double = Format(CDbl(Me.dbchargue.Item(11, i).Value), "0.00")
                Dim p7 As Double = Format(CDbl(Me.dbchargue.Item(13, i).Value), "0.00")
                Dim p8 As Double = Format(CDbl(Me.dbchargue.Item(15, i).Value), "0.00")
                Dim p9 As Double = Format(CDbl(Me.dbchargue.Item(17, i).Value), "0.00")

                If lcacc = 0 Then
                    ' The price is DevPrecioVal applied to cost and margin, multiplied by the tax
                    ' factor, which reverses the division used when margins are derived. With a
                    ' rate of 16 the factor text is "1.1600", so a pre-tax 120 becomes 139.2. The
                    ' margin cell receives ab itself rather than a value recomputed from the
                    ' rounded price.
                    p5 = My_Formati(DevPrecioVal(precio111, ab, "+"c) * Val("1." & Replace(Replace(Format(lcdatot, "00.00"), ",", ""), ".", "")), DecTot, 0)
                    Me.dbchargue.Item(10, i).Value = My_Formati(ab, DecTot, 1)
                ElseIf lcacc = 1 Then
                    p6 = My_Formati(DevPrecioVal(precio111, ab, "+"c) * Val("1." & Replace(Replace(Format(lcdatot, "00.00"), ",", ""), ".", "")), DecTot, 0)
                    Me.dbchargue.Item(12, i).Value = My_Formati(ab, DecTot, 1)
                ElseIf lcacc = 2 Then
                    p7 = My_Formati(DevPrecioVal(precio111, ab, "+"c) * Val("1." & Replace(Replace(Format(lcdatot, "00.00"), ",", ""), ".", "")), DecTot, 0)
                    Me.dbchargue.Item(14, i).Value = My_Formati(ab, DecTot, 1)
                ElseIf lcacc = 3 Then
                    p8 = My_Formati(DevPrecioVal(precio111, ab, "+"c) * Val("1." & Replace(Replace(Format(lcdatot, "00.00"), ",", ""), ".", "")), DecTot, 0)
                    Me.dbchargue.Item(16, i).Value = My_Formati(ab, DecTot, 1)
                ElseIf lcacc = 4 Then
                    ' The fifth level builds its price on p10, the cost scaled by column 23.
                    p9 = My_Formati(DevPrecioVal(p10, ab, "+"c) * Val("1." & Replace(Replace(Format(lcdatot, "00.00"), ",", ""), ".", "")), DecTot, 0)
                    Me.dbchargue.Item(18, i).Value = My_Formati(ab, DecTot, 1)
                End If

                ' All five prices are written back, so the levels that lcacc did not pick are also
                ' rounded to two decimals and reformatted.
                Me.dbchargue.Item(9, i).Value = My_Formati(p5, DecTot, 1)
                Me.dbchargue.Item(11, i).Value = My_Formati(p6, DecTot, 1)
                Me.dbchargue.Item(13, i).Value = My_Formati(p7, DecTot, 1)
                Me.dbchargue.Item(15, i).Value = My_Formati(p8, DecTot, 1)
                Me.dbchargue.Item(17, i).Value = My_Formati(p9, DecTot, 1)
                conta = conta + 1
            End If
            ' The bar advances once per row of any kind. The line after the loop pins it to
            ' Maximum.
            pb1.Value += 1
        Next
        pb1.Value = pb1.Maximum
        Return conta
    End Function

    ''' <summary>
    ''' Toggles the selection checkbox in column 0 of row slrow. An empty cell reads as False under
    ''' CBool and so becomes True. slrow must be a valid row index of the grid.
    ''' </summary>
    Public Sub accione(ByVal lop As Integer)
        If CBool(Me.dbchargue.Item(0, slrow).Value) = True Then
            Me.dbchargue.Item(0, slrow).Value = False
        Else
            Me.dbchargue.Item(0, slrow).Value = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the panel in replace mode. It does nothing on an empty grid. Otherwise it clears the
    ''' panel, makes both text boxes editable with labels for the search and replacement words, and
    ''' enables tlcheck, while tlapplic stays disabled from the reset.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        If Me.dbchargue.RowCount = 0 Then Exit Sub
        Me.limpiarLocal()
        Me.lblqueencontre.Text = "Reemplazar"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "<"
        Me.lblaa1.Text = "Palabra a Buscar"
        Me.txtfilt2.ReadOnly = False
        Me.lblaa2.Text = ">"
        Me.lblaa2.Text = "Palabra a Reemplazar"
        Me.txtfilt1.Focus()
        Me.tlcheck.Enabled = True
    End Sub

    ''' <summary>
    ''' Strips decimals from the five prices of every checked row, then recomputes their margins
    ''' against the row's cost so the margins follow the rounded prices. The prices are read through
    ''' My_Formati with 0 in place of DecTot and written back with the usual DecTot formatting. As
    ''' in the other routines, a column 5 cost of zero or less is replaced from column 8.
    ''' </summary>
    Function QuitarDecimales() As Integer
        Dim conta As Integer = 0
        pb1.Maximum = Me.dbchargue.RowCount
        pb1.Value = 0
        For i As Integer = 0 To Me.dbchargue.RowCount - 1
            If CBool(Me.dbchargue.Item(0, i).Value) = True Then
                Dim lcdatot2 As Double
                Dim lcdatot, lcdatot3 As Double
                Dim precio11 As Double
                Dim desc1, desc2 As Double
                If YesIva = True Then
                    If Me.dbchargue.Item(4, i).Value = DevTaxNameSTR(1) Then
                        lcdatot = Iva1
                    ElseIf Me.dbchargue.Item(4, i).Value = DevTaxNameSTR(2) Then
                        lcdatot = Iva2
                    ElseIf Me.dbchargue.Item(4, i).Value = DevTaxNameSTR(3) Then
                        lcdatot = Iva3
                    ElseIf Me.dbchargue.Item(4, i).Value = DevTaxNameSTR(4) Then
                        lcdatot = 0
                    Else
                        lcdatot = 0
                    End If
                Else
                    lcdatot = 0
                End If
                If Not IsNumeric(Me.dbchargue.Item(5, i).Value) Then Me.dbchargue.Item(5, i).Value = 0
                If Me.dbchargue.Item(5, i).Value <= 0 Then Me.dbchargue.Item(5, i).Value = Me.dbchargue.Item(8, i).Value
                lcdatot2 = Me.dbchargue.Item(5, i).Value
                If Not IsNumeric(Me.dbchargue.Item(6, i).Value) Then Me.dbchargue.Item(6, i).Value = 0
                lcdatot3 = Me.dbchargue.Item(6, i).Value
                If Not IsNumeric(Me.dbchargue.Item(7, i).Value) Then Me.dbchargue.Item(7, i).Value = 0
                precio11 = Me.dbchargue.Item(7, i).Value
                desc1 = My_Formati(((lcdatot2 * lcdatot3) / 100), DecTot, 0)
                desc2 = My_Formati(((lcdatot2 * precio11) / 100), DecTot, 0)
                ' precio111 is used only for the margins here, and column 8 keeps its old value.
                Dim precio111 As Double = My_Formati(lcdatot2 + desc1 + desc2, DecTot, 0)
                Dim p10 As Double = precio111 * CDbl(Me.dbchargue.Item(23, i).Value)
                Dim p5 As Double = My_Formati(CDbl(Me.dbchargue.Item(9, i).Value), 0, 0)
                Dim p6 As Double = My_Formati(CDbl(Me.dbchargue.Item(11, i).Value), 0, 0)
                Dim p7 As Double = My_Formati(CDbl(Me.dbchargue.Item(13, i).Value), 0, 0)
                Dim p8 As Double = My_Formati(CDbl(Me.dbchargue.Item(15, i).Value), 0, 0)
                Dim p9 As Double = My_Formati(CDbl(Me.dbchargue.Item(17, i).Value), 0, 0)

                Me.dbchargue.Item(9, i).Value = My_Formati(p5, DecTot, 1)
                Me.dbchargue.Item(11, i).Value = My_Formati(p6, DecTot, 1)
                Me.dbchargue.Item(13, i).Value = My_Formati(p7, DecTot, 1)
                Me.dbchargue.Item(15, i).Value = My_Formati(p8, DecTot, 1)
                Me.dbchargue.Item(17, i).Value = My_Formati(p9, DecTot, 1)

                ' Same pre-tax margin calculation as in ReemplazarMoneda, applied to the rounded
                ' prices. The fifth level again uses p10, and negative margins are stored as 0.
                Dim agreGan As Double = p5 / Val("1." & Replace(Replace(Format(CDbl(lcdatot), "00.00"), ",", ""), ".", ""))
                Me.dbchargue.Item(10, i).Value = My_Formati(DevPorcent(precio111, agreGan), DecTot, 1)
                agreGan = p6 / Val("1." & Replace(Replace(Format(CDbl(lcdatot), "00.00"), ",", ""), ".", ""))
                Me.dbchargue.Item(12, i).Value = My_Formati(DevPorcent(precio111, agreGan), DecTot, 1)
                agreGan = p7 / Val("1." & Replace(Replace(Format(CDbl(lcdatot), "00.00"), ",", ""), ".", ""))
                Me.dbchargue.Item(14, i).Value = My_Formati(DevPorcent(precio111, agreGan), DecTot, 1)
                agreGan = p8 / Val("1." & Replace(Replace(Format(CDbl(lcdatot), "00.00"), ",", ""), ".", ""))
                Me.dbchargue.Item(16, i).Value = My_Formati(DevPorcent(precio111, agreGan), DecTot, 1)
                agreGan = p9 / Val("1." & Replace(Replace(Format(CDbl(lcdatot), "00.00"), ",", ""), ".", ""))
                Me.dbchargue.Item(18, i).Value = My_Formati(DevPorcent(p10, agreGan), DecTot, 1)

                If CDbl(Me.dbchargue.Item(10, i).Value) < 0 Then Me.dbchargue.Item(10, i).Value = 0
                If CDbl(Me.dbchargue.Item(12, i).Value) < 0 Then Me.dbchargue.Item(12, i).Value = 0
                If CDbl(Me.dbchargue.Item(14, i).Value) < 0 Then Me.dbchargue.Item(14, i).Value = 0
                If CDbl(Me.dbchargue.Item(16, i).Value) < 0 Then Me.dbchargue.Item(16, i).Value = 0
                If CDbl(Me.dbchargue.Item(18, i).Value) < 0 Then Me.dbchargue.Item(18, i).Value = 0
                ' Counted for every checked row. The return value matches the other bulk routines.
                conta = conta + 1
            End If
            pb1.Value += 1
        Next
        pb1.Value = pb1.Maximum
        Return conta
    End Function

    ''' <summary>
    ''' Returns the panel to its idle state: result labels are blanked, both filter boxes are
    ''' emptied and made read-only, and tlcheck and tlapplic are disabled. Callers run it before
    ''' switching the panel to a new mode, so no earlier text or enabled action carries over.
    ''' </summary>
    Sub limpiarLocal()
        Me.lblqueencontre.Text = ""
        Me.lblresultado.Text = "..."
        Me.lblaa1.Text = "##"
        Me.txtfilt1.Text = ""
        Me.lblaa1.Text = "..."
        Me.txtfilt1.ReadOnly = True
        Me.lblaa2.Text = "##"
        Me.txtfilt2.Text = ""
        Me.lblaa2.Text = "..."
        Me.txtfilt2.ReadOnly = True
        Me.tlcheck.Enabled = False
        Me.tlapplic.Enabled = False
    End Sub

End Class
