' Sums selected numeric columns of the rows in the `Lreports.Dbh` grid and writes captions and
' formatted totals into the paired `lblN`/`lblpN` labels of `Lreports`. Each routine reads the
' grid that is already loaded, calls `BorrarAqui`, then scans every row once. Each routine fills
' its own subset of labels, so the caption and value for a given `N` must be set by the same
' routine. Every routine returns at once when the grid has no rows. All amounts are shown through
' `My_Formati` with `DecTot` decimals, and captions name the currency with `Mone`, `Monex1` or
' `Monex2`.
Partial Public Class ReportsAll
    Private Sub SumaRepTasasChangue()
        ' Returning here on an empty grid skips `BorrarAqui`, so the labels keep what they held.
        ' It also keeps the divisions by `i` further down from using zero.
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim i As Integer
        Dim vec(12) As Double
        Lreports.BorrarAqui()
        ' When the loop ends, VB leaves `i` at `Rows.Count`, one past the last index. The code
        ' below uses `i` as the row count.
        For i = 0 To Lreports.Dbh.Rows.Count - 1
            ' Ten columns are summed, taken in pairs (3-4, 6-7, 9-10, 12-13, 15-16) and stored in
            ' `vec(0)` to `vec(9)`. A cell that is not numeric adds nothing.
            If IsNumeric(Lreports.Dbh.Item(3, i).Value) Then
                vec(0) += CDbl(Lreports.Dbh.Item(3, i).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(4, i).Value) Then
                vec(1) += CDbl(Lreports.Dbh.Item(4, i).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(6, i).Value) Then
                vec(2) += CDbl(Lreports.Dbh.Item(6, i).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(7, i).Value) Then
                vec(3) += CDbl(Lreports.Dbh.Item(7, i).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(9, i).Value) Then
                vec(4) += CDbl(Lreports.Dbh.Item(9, i).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(10, i).Value) Then
                vec(5) += CDbl(Lreports.Dbh.Item(10, i).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(12, i).Value) Then
                vec(6) += CDbl(Lreports.Dbh.Item(12, i).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(13, i).Value) Then
                vec(7) += CDbl(Lreports.Dbh.Item(13, i).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(15, i).Value) Then
                vec(8) += CDbl(Lreports.Dbh.Item(15, i).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(16, i).Value) Then
                vec(9) += CDbl(Lreports.Dbh.Item(16, i).Value)
            End If
        Next
        Lreports.lbl1.Text = "Cambios efectuados "
        Lreports.lbl3.Text = "Promedio Moneda A (1) " & Mone.ToString
        Lreports.lbl4.Text = "Promedio Moneda A (2) " & Mone.ToString
        Lreports.lbl5.Text = "Promedio Moneda B (1) " & Mone.ToString
        Lreports.lbl6.Text = "Promedio Moneda B (2) " & Mone.ToString
        Lreports.lbl7.Text = "Promedio Moneda C (1) " & Mone.ToString
        Lreports.lbl8.Text = "Promedio Moneda C (2) " & Mone.ToString
        Lreports.lbl9.Text = "Promedio Moneda D (1) " & Mone.ToString
        Lreports.lbl10.Text = "Promedio Moneda D (2) " & Mone.ToString
        Lreports.lbl11.Text = "Promedio Moneda E (1) " & Mone.ToString
        Lreports.lbl12.Text = "Promedio Moneda E (2) " & Mone.ToString
        ' `i` equals the row count here, and that count is the divisor of every average below.
        Lreports.lblp1.Text = i

        ' Each average divides by all rows, including rows whose cell was not numeric. For
        ' example, column 3 cells of 4, 6, blank and 10 sum to 20 over 4 rows, giving 5.
        Lreports.lblp3.Text = My_Formati(vec(0) / i, DecTot, 1)
        Lreports.lblp4.Text = My_Formati(vec(1) / i, DecTot, 1)
        Lreports.lblp5.Text = My_Formati(vec(2) / i, DecTot, 1)
        Lreports.lblp6.Text = My_Formati(vec(3) / i, DecTot, 1)
        Lreports.lblp7.Text = My_Formati(vec(4) / i, DecTot, 1)
        Lreports.lblp8.Text = My_Formati(vec(5) / i, DecTot, 1)
        Lreports.lblp9.Text = My_Formati(vec(6) / i, DecTot, 1)
        Lreports.lblp10.Text = My_Formati(vec(7) / i, DecTot, 1)
        Lreports.lblp11.Text = My_Formati(vec(8) / i, DecTot, 1)
        Lreports.lblp12.Text = My_Formati(vec(9) / i, DecTot, 1)
    End Sub

    Private Sub Suma_DctsGral()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim i As Integer
        Dim vec(10) As Double
        Lreports.BorrarAqui()
        ' Totals for columns 7, 9 and 11 go into `vec(0)`, `vec(1)` and `vec(2)`, which feed
        ' `lblp2`, `lblp3` and `lblp4`. `vec(0)` is shown under the documents-total caption.
        For i = 0 To Lreports.Dbh.Rows.Count - 1
            If IsNumeric(Lreports.Dbh.Item(7, i).Value) Then vec(0) += CDbl(Lreports.Dbh.Item(7, i).Value)
            If IsNumeric(Lreports.Dbh.Item(9, i).Value) Then vec(1) += CDbl(Lreports.Dbh.Item(9, i).Value)
            If IsNumeric(Lreports.Dbh.Item(11, i).Value) Then vec(2) += CDbl(Lreports.Dbh.Item(11, i).Value)
        Next
        Lreports.lbl1.Text = "Documentos."
        Lreports.lbl2.Text = "Total Docs -Dcto+Rec " & Mone.ToString

        Lreports.lbl3.Text = "Total Descuentos " & Mone.ToString
        Lreports.lbl4.Text = "Total Recargos " & Mone.ToString
        ' After the loop `i` holds `Rows.Count`, so this shows the number of documents.
        Lreports.lblp1.Text = i

        Lreports.lblp2.Text = My_Formati(vec(0), DecTot, 1)
        Lreports.lblp3.Text = My_Formati(vec(1), DecTot, 1)
        Lreports.lblp4.Text = My_Formati(vec(2), DecTot, 1)
    End Sub

    Private Sub SumaInformeDctosxProduct(ByVal ndesorec As Int16)
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Lreports.BorrarAqui()
        Dim i As Integer
        Dim vec(6) As Double
        Dim t As String
        ' These columns are checked with IsNumeric, so a non-numeric cell adds nothing to the
        ' sum. Columns 6-7 are in Mone, 10-11 in Monex1 and 12-13 in Monex2.
        For i = 0 To Lreports.Dbh.Rows.Count - 1
            If IsNumeric(Lreports.Dbh.Item(6, i).Value) Then vec(0) += CDbl(Lreports.Dbh.Item(6, i).Value)
            If IsNumeric(Lreports.Dbh.Item(7, i).Value) Then vec(1) += CDbl(Lreports.Dbh.Item(7, i).Value)
            If IsNumeric(Lreports.Dbh.Item(10, i).Value) Then vec(2) += CDbl(Lreports.Dbh.Item(10, i).Value)
            If IsNumeric(Lreports.Dbh.Item(11, i).Value) Then vec(3) += CDbl(Lreports.Dbh.Item(11, i).Value)
            If IsNumeric(Lreports.Dbh.Item(12, i).Value) Then vec(4) += CDbl(Lreports.Dbh.Item(12, i).Value)
            If IsNumeric(Lreports.Dbh.Item(13, i).Value) Then vec(5) += CDbl(Lreports.Dbh.Item(13, i).Value)
        Next
        Lreports.lbl1.Text = "Documentos"
        Lreports.lbl2.Text = "Total Documentos " & Mone.ToString
        t = "Total Descuentos "
        ' Only `ndesorec = 1` switches the caption to commissions. Any other value keeps the
        ' discount caption, and the same caption text `t` is reused for all three currencies.
        If ndesorec = 1 Then
            t = "Total Comisiones "
        End If
        Lreports.lbl3.Text = t & Mone.ToString

        Lreports.lbl4.Text = "Total Documentos " & Monex1.ToString
        Lreports.lbl5.Text = t & Monex1.ToString

        Lreports.lbl6.Text = "Total Documentos " & Monex2.ToString
        Lreports.lbl7.Text = t & Monex2.ToString

        ' This reads the row count directly instead of using the loop counter. The result is the
        ' same value.
        Lreports.lblp1.Text = Lreports.Dbh.Rows.Count

        Lreports.lblp2.Text = My_Formati(vec(0), DecTot, 1)
        Lreports.lblp3.Text = My_Formati(vec(1), DecTot, 1)
        Lreports.lblp4.Text = My_Formati(vec(2), DecTot, 1)

        Lreports.lblp5.Text = My_Formati(vec(3), DecTot, 1)
        Lreports.lblp6.Text = My_Formati(vec(4), DecTot, 1)
        Lreports.lblp7.Text = My_Formati(vec(5), DecTot, 1)

    End Sub


    Private Sub SumaRepPayListUser()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Lreports.BorrarAqui()
        Dim i As Integer
        Dim ingreso As Double = 0
        Dim egreso As Double = 0
        Dim ingresomo1 As Double = 0
        Dim egresomo1 As Double = 0
        Dim ingresomo2 As Double = 0
        Dim egresomo2 As Double = 0
        Dim contingreso As Double
        Dim contegreso As Double
        Dim contingresotot As Double
        Dim contegresotot As Double

        ' Each row goes to the income side or the expense side. Within that side, the row's amount
        ' is added to the total of its currency, the row is counted, and its column 10 value is
        ' added to a per-side total.
        For i = 0 To Lreports.Dbh.Rows.Count - 1
            ' Only the exact text "Ingreso" in column 2 counts as income. Any other text,
            ' including an empty cell, is treated as an expense.
            Dim tp As String = Lreports.Dbh.Item(2, i).Value
            Dim mnt As Double = 0
            Dim mnd As String = Lreports.Dbh.Item(7, i).Value

            ' `mnt` stays 0 when column 8 is not numeric. The row is still counted below.
            If IsNumeric(Lreports.Dbh.Item(8, i).Value) Then mnt = CDbl(Lreports.Dbh.Item(8, i).Value)
            If tp = "Ingreso" Then
                ' Column 7 is compared with `Monex1` first, then `Monex2`. Any other text falls to
                ' the base currency, so a row in "USD" when `Monex1` is "USD" adds to
                ' `ingresomo1`.
                If mnd = Monex1.ToString Then
                    ingresomo1 += mnt
                ElseIf mnd = Monex2.ToString Then
                    ingresomo2 += mnt
                Else
                    ingreso += mnt
                End If
                ' The counters are kept as Double and are later shown with `DecTot` decimals like
                ' the amounts.
                contingreso += 1
                ' Column 10 is added whatever the row's currency. `lblp10` and `lblp11` therefore
                ' show one combined figure per side, labelled in `Mone`.
                If IsNumeric(Lreports.Dbh.Item(10, i).Value) Then contingresotot += CDbl(Lreports.Dbh.Item(10, i).Value)
            Else
                If mnd = Monex1.ToString Then
                    egresomo1 += mnt
                ElseIf mnd = Monex2.ToString Then
                    egresomo2 += mnt
                Else
                    egreso += mnt
                End If
                contegreso += 1
                If IsNumeric(Lreports.Dbh.Item(10, i).Value) Then contegresotot += CDbl(Lreports.Dbh.Item(10, i).Value)
            End If
        Next
        ' Labels 9 and `lblp9` are not written by this routine.
        Lreports.lbl1.Text = "Ingresos"
        Lreports.lbl2.Text = "Egresos"
        Lreports.lbl3.Text = "Ingresos en " & Mone.ToString
        Lreports.lbl4.Text = "Ingresos en " & Monex1.ToString
        Lreports.lbl5.Text = "Ingresos en  " & Monex2.ToString

        Lreports.lbl6.Text = "Egresos en " & Mone.ToString
        Lreports.lbl7.Text = "Egresos en " & Monex1.ToString
        Lreports.lbl8.Text = "Egresos en  " & Monex2.ToString

        Lreports.lbl10.Text = "Total de Ingresos en " & Mone.ToString
        Lreports.lbl11.Text = "Total de Egresos en " & Mone.ToString

        Lreports.lblp1.Text = My_Formati(contingreso, DecTot, 1)
        Lreports.lblp2.Text = My_Formati(contegreso, DecTot, 1)

        Lreports.lblp3.Text = My_Formati(ingreso, DecTot, 1)
        Lreports.lblp4.Text = My_Formati(ingresomo1, DecTot, 1)

        Lreports.lblp5.Text = My_Formati(ingresomo2, DecTot, 1)
        Lreports.lblp6.Text = My_Formati(egreso, DecTot, 1)

        Lreports.lblp7.Text = My_Formati(egresomo1, DecTot, 1)
        Lreports.lblp8.Text = My_Formati(egresomo2, DecTot, 1)

        Lreports.lblp10.Text = My_Formati(contingresotot, DecTot, 1)
        Lreports.lblp11.Text = My_Formati(contegresotot, DecTot, 1)

    End Sub

    Private Sub SumaProdDetermi()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim i As Integer
        Dim vec(8) As Double 'cant,cost1,precio1,util,mone1,monex1
        Lreports.BorrarAqui()
        For i = 0 To Lreports.Dbh.Rows.Count - 1
            ' Every per-row factor defaults to 0 when its cell is not numeric. A row without a
            ' numeric quantity then adds nothing to any money total, but it is still counted as
            ' listed.
            Dim cant As Double = 0
            If IsNumeric(Lreports.Dbh.Item(3, i).Value) Then cant = CDbl(Lreports.Dbh.Item(3, i).Value)
            Dim costo1 As Double = 0
            If IsNumeric(Lreports.Dbh.Item(4, i).Value) Then costo1 = CDbl(Lreports.Dbh.Item(4, i).Value)
            Dim precio1 As Double = 0
            If IsNumeric(Lreports.Dbh.Item(5, i).Value) Then precio1 = CDbl(Lreports.Dbh.Item(5, i).Value)
            ' Totals are weighted by quantity. For example, a quantity of 3 at cost 10 and price
            ' 15 adds 30 to `vec(0)` and 45 to `vec(1)`. Columns 4 and 5 are the `Mone` figures,
            ' and columns 6 and 7 below are the `Monex1` figures.
            vec(0) += cant * costo1
            vec(1) += cant * precio1
            vec(3) += cant
            Dim costo2 As Double = 0
            If IsNumeric(Lreports.Dbh.Item(6, i).Value) Then costo2 = CDbl(Lreports.Dbh.Item(6, i).Value)
            Dim precio2 As Double = 0
            If IsNumeric(Lreports.Dbh.Item(7, i).Value) Then precio2 = CDbl(Lreports.Dbh.Item(7, i).Value)
            vec(4) += cant * costo2
            vec(5) += cant * precio2

            ' Only the exact text "Con Utilidad" in column 13 counts as profitable. Every other
            ' value is counted as a loss in `vec(7)`, and that row is tinted light pink in the
            ' grid.
            If Lreports.Dbh.Item(13, i).Value = "Con Utilidad" Then
                vec(6) += 1
            Else
                vec(7) += 1
                ColorearUnaLinea(Lreports.Dbh, i, Color.LightPink)
            End If
            Dim ganancia As Double
            ganancia = 0
            ' `ganancia` is reset before each read so that a non-numeric cell cannot carry the
            ' previous value. Column 11 gives the `Mone` gain, summed in `vec(2)`, and column 12
            ' the `Monex1` gain, summed in `vec(8)`.
            If IsNumeric(Lreports.Dbh.Item(11, i).Value) Then ganancia = CDbl(Lreports.Dbh.Item(11, i).Value)
            vec(2) += cant * ganancia

            ganancia = 0
            If IsNumeric(Lreports.Dbh.Item(12, i).Value) Then ganancia = CDbl(Lreports.Dbh.Item(12, i).Value)
            vec(8) += cant * ganancia
        Next
        Lreports.lbl1.Text = "Items Listados"
        Lreports.lbl2.Text = "Total Existencias"
        Lreports.lbl3.Text = "Total a Costo " & Mone.ToString
        Lreports.lbl4.Text = "Total a Costo " & Monex1.ToString

        Lreports.lbl5.Text = "Total a Precio1 " & Mone.ToString
        Lreports.lbl6.Text = "Total a Precio1 " & Monex1.ToString

        Lreports.lbl7.Text = "Ganancia Neta " & Mone.ToString
        Lreports.lbl8.Text = "Ganancia Neta " & Monex1.ToString

        Lreports.lbl9.Text = "Items con Utilidad"
        Lreports.lbl10.Text = "Items en Perdida"

        ' `i` now equals the row count and is shown without decimals.
        Lreports.lblp1.Text = My_Formati(i, 0, 0)
        ' The total quantity is formatted with three decimals and then passed through
        ' `FormatearTotalesenCantidades` before display.
        Lreports.lblp2.Text = FormatearTotalesenCantidades(My_Formati(vec(3), 3, 0))

        Lreports.lblp3.Text = My_Formati(vec(0), DecTot, 1)
        Lreports.lblp4.Text = My_Formati(vec(4), DecTot, 1)

        Lreports.lblp5.Text = My_Formati(vec(1), DecTot, 1)
        Lreports.lblp6.Text = My_Formati(vec(5), DecTot, 1)

        Lreports.lblp7.Text = My_Formati(vec(2), DecTot, 1)
        Lreports.lblp8.Text = My_Formati(vec(8), DecTot, 1)

        Lreports.lblp9.Text = My_Formati(vec(6), 0, 0)
        Lreports.lblp10.Text = My_Formati(vec(7), 0, 0)

    End Sub

End Class
