' Totals report grids into summary captions. Each routine first checks that the shared grid
' Lreports.Dbh has rows and calls Lreports.BorrarAqui. It then walks every row, adding up chosen
' columns into a local Double array. Finally it writes captions to the lblN labels and the
' matching formatted totals to the lblpN labels. All routines share the form Lreports and the
' class-level values Mone, DecTot and IVApais for currency captions, decimals and tax name. They
' differ only in which grid columns they read and how they combine them.
Imports MySql.Data.MySqlClient

Partial Public Class ReportsAll
    Private Sub Suma_Inf_ProduccInvMensual()
        ' With no rows the routine leaves before BorrarAqui, so any captions and totals already on
        ' the form stay as they are.
        If Lreports.Dbh.RowCount = 0 Then Exit Sub

        ' Slots are numbered by output position, not by grid column. Columns 7 and 8 go to slots 0
        ' and 1, columns 10 to 24 go to slots 3 to 17, and columns 32 and 33 go to slots 18 and
        ' 19.
        Dim sumaColumnas(20) As Double
        Dim r As Integer
        Lreports.BorrarAqui()

        For r = 0 To Lreports.Dbh.Rows.Count - 1

            ' The IsNumeric guard makes blank or text cells count as zero instead of making CDbl
            ' throw. Every block below follows the same pattern.
            If IsNumeric(Lreports.Dbh.Item(7, r).Value) Then
                sumaColumnas(0) += CDbl(Lreports.Dbh.Item(7, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(8, r).Value) Then
                sumaColumnas(1) += CDbl(Lreports.Dbh.Item(8, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(10, r).Value) Then
                sumaColumnas(3) += CDbl(Lreports.Dbh.Item(10, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(11, r).Value) Then
                sumaColumnas(4) += CDbl(Lreports.Dbh.Item(11, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(12, r).Value) Then
                sumaColumnas(5) += CDbl(Lreports.Dbh.Item(12, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(13, r).Value) Then
                sumaColumnas(6) += CDbl(Lreports.Dbh.Item(13, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(14, r).Value) Then
                sumaColumnas(7) += CDbl(Lreports.Dbh.Item(14, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(15, r).Value) Then
                sumaColumnas(8) += CDbl(Lreports.Dbh.Item(15, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(16, r).Value) Then
                sumaColumnas(9) += CDbl(Lreports.Dbh.Item(16, r).Value)
            End If

            If IsNumeric(Lreports.Dbh.Item(17, r).Value) Then
                sumaColumnas(10) += CDbl(Lreports.Dbh.Item(17, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(18, r).Value) Then
                sumaColumnas(11) += CDbl(Lreports.Dbh.Item(18, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(19, r).Value) Then
                sumaColumnas(12) += CDbl(Lreports.Dbh.Item(19, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(20, r).Value) Then
                sumaColumnas(13) += CDbl(Lreports.Dbh.Item(20, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(21, r).Value) Then
                sumaColumnas(14) += CDbl(Lreports.Dbh.Item(21, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(22, r).Value) Then
                sumaColumnas(15) += CDbl(Lreports.Dbh.Item(22, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(23, r).Value) Then
                sumaColumnas(16) += CDbl(Lreports.Dbh.Item(23, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(24, r).Value) Then
                sumaColumnas(17) += CDbl(Lreports.Dbh.Item(24, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(32, r).Value) Then
                sumaColumnas(18) += CDbl(Lreports.Dbh.Item(32, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(33, r).Value) Then
                sumaColumnas(19) += CDbl(Lreports.Dbh.Item(33, r).Value)
            End If

        Next

        ' Captions come in quantity/amount pairs, except lbl11 to lbl13, where one quantity
        ' ("Salidas ventas") is followed by two amounts: cost and sale price.
        Lreports.lbl1.Text = "Inv. Inicial"
        Lreports.lbl2.Text = "Costo Inicial " + Mone.ToString
        Lreports.lbl3.Text = "En Proceso"
        Lreports.lbl4.Text = "T. En Proceso " + Mone.ToString
        Lreports.lbl5.Text = "Producido"
        Lreports.lbl6.Text = "T. Producido " + Mone.ToString
        Lreports.lbl7.Text = "Terminado"
        Lreports.lbl8.Text = "T. Terminado " + Mone.ToString
        Lreports.lbl9.Text = "Entradas"
        Lreports.lbl10.Text = "T. Entradas " + Mone.ToString
        Lreports.lbl11.Text = "Salidas ventas"
        Lreports.lbl12.Text = "T. Costo salidas " + Mone.ToString
        Lreports.lbl13.Text = "T. salidas PVP " + Mone.ToString
        Lreports.lbl14.Text = "Ajustado"
        Lreports.lbl15.Text = "T. Ajustado " + Mone.ToString
        Lreports.lbl16.Text = "Exis. Actual"
        Lreports.lbl17.Text = "T. Exis. Actual " + Mone.ToString

        ' Quantities go through My_Formati with 3 and 0 and then FormatearTotalesenCantidades.
        ' Money totals use My_Formati with DecTot and 1. Each lblpN shows slot N-1 for N up to 10,
        ' and slot N-1 again for 11 to 17, because slot 2 is skipped.
        Lreports.lblp1.Text = FormatearTotalesenCantidades(My_Formati(sumaColumnas(0), 3, 0))
        Lreports.lblp2.Text = My_Formati(sumaColumnas(1), DecTot, 1)
        Lreports.lblp3.Text = FormatearTotalesenCantidades(My_Formati(sumaColumnas(3), 3, 0))
        Lreports.lblp4.Text = My_Formati(sumaColumnas(4), DecTot, 1)
        Lreports.lblp5.Text = FormatearTotalesenCantidades(My_Formati(sumaColumnas(5), 3, 0))
        Lreports.lblp6.Text = My_Formati(sumaColumnas(6), DecTot, 1)
        Lreports.lblp7.Text = FormatearTotalesenCantidades(My_Formati(sumaColumnas(7), 3, 0))
        Lreports.lblp8.Text = My_Formati(sumaColumnas(8), DecTot, 1)
        Lreports.lblp9.Text = FormatearTotalesenCantidades(My_Formati(sumaColumnas(9), 3, 0))
        Lreports.lblp10.Text = My_Formati(sumaColumnas(10), DecTot, 1)

        Lreports.lblp11.Text = FormatearTotalesenCantidades(My_Formati(sumaColumnas(11), 3, 0))
        Lreports.lblp12.Text = My_Formati(sumaColumnas(12), DecTot, 1)
        ' lblp13 is the second amount of the sales group, so it uses the money format even though
        ' it sits at an odd position.
        Lreports.lblp13.Text = My_Formati(sumaColumnas(13), DecTot, 1)

        Lreports.lblp14.Text = FormatearTotalesenCantidades(My_Formati(sumaColumnas(14), 3, 0))
        Lreports.lblp15.Text = My_Formati(sumaColumnas(15), DecTot, 1)
        Lreports.lblp16.Text = FormatearTotalesenCantidades(My_Formati(sumaColumnas(16), 3, 0))
        Lreports.lblp17.Text = My_Formati(sumaColumnas(17), DecTot, 1)
    End Sub
    ''' <summary>
    ''' Totals currency operations split by direction. Column 5 equal to "+" marks an inflow, and
    ''' any other value counts as an outflow. Per direction it keeps the sum of column 2 (currency
    ''' amount), the sum of column 4 (converted amount) and a row count.
    ''' </summary>
    Private Sub Suma_Especial()

        Dim r As Integer

        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim sumaColumnas(7) As Double
        Dim Tmon, Tcam, tab As Double
        Lreports.BorrarAqui()

        For r = 0 To Lreports.Dbh.Rows.Count - 1
            ' Both values are reset on each row, so a non-numeric cell adds 0 rather than the
            ' previous row's value.
            Tmon = 0 : Tcam = 0
            If IsNumeric(Lreports.Dbh.Item(2, r).Value) Then
                Tmon = CDbl(Lreports.Dbh.Item(2, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(4, r).Value) Then
                Tcam = CDbl(Lreports.Dbh.Item(4, r).Value)
            End If

            ' Slots 0, 1 and 2 hold the inflow amount, inflow converted amount and inflow count.
            ' Slots 3, 4 and 5 hold the same for outflows.
            If Lreports.Dbh.Item(5, r).Value = "+" Then
                sumaColumnas(0) += Tmon
                sumaColumnas(1) += Tcam
                sumaColumnas(2) += 1
            Else
                sumaColumnas(3) += Tmon
                sumaColumnas(4) += Tcam
                sumaColumnas(5) += 1
            End If
        Next
        Lreports.lbl1.Text = "Ingresos"
        Lreports.lbl2.Text = "Total Moneda Entradas "
        Lreports.lbl3.Text = "Total al Cambio " + Mone.ToString
        Lreports.lbl4.Text = "Cambio Promedio " + Mone.ToString

        Lreports.lbl6.Text = "Egresos"
        Lreports.lbl7.Text = "Total Moneda Salidas"
        Lreports.lbl8.Text = "Total al Cambio " + Mone.ToString
        Lreports.lbl9.Text = "Cambio Promedio " + Mone.ToString

        Lreports.lbl10.Text = "Operaciones"
        Lreports.lbl11.Text = "Total Moneda Sumado "
        Lreports.lbl12.Text = "Total al Cambio " + Mone.ToString
        Lreports.lbl13.Text = "Cambio Promedio " + Mone.ToString

        ' The counts are Doubles assigned straight to Text and shown without My_Formati, through
        ' VB's implicit conversion.
        Lreports.lblp1.Text = sumaColumnas(2)
        Lreports.lblp2.Text = My_Formati(sumaColumnas(0), DecTot, 1)
        Lreports.lblp3.Text = My_Formati(sumaColumnas(1), DecTot, 1)
        ' The average rate is weighted by amount, not by row. For example, inflows of 100 and 300
        ' converted at 50 and 90 give 140/400 = 0.35.
        tab = sumaColumnas(1) / sumaColumnas(0)
        Lreports.lblp4.Text = My_Formati(tab, DecTot, 1)

        Lreports.lblp6.Text = sumaColumnas(5)
        Lreports.lblp7.Text = My_Formati(sumaColumnas(3), DecTot, 1)
        Lreports.lblp8.Text = My_Formati(sumaColumnas(4), DecTot, 1)
        tab = sumaColumnas(4) / sumaColumnas(3)
        Lreports.lblp9.Text = My_Formati(tab, DecTot, 1)

        ' The operation count is the sum of both directions.
        Lreports.lblp10.Text = sumaColumnas(2) + sumaColumnas(5)
        ' The net amounts subtract outflows from inflows, but the overall average rate below adds
        ' both sides. With inflow 200/100 and outflow 200/140, the net converted amount is 100-140
        ' = -40, while the rate is (100+140)/(200+200) = 0.6.
        Lreports.lblp11.Text = My_Formati(sumaColumnas(0) - sumaColumnas(3), DecTot, 1)
        Lreports.lblp12.Text = My_Formati(sumaColumnas(1) - sumaColumnas(4), DecTot, 1)
        tab = (sumaColumnas(1) + sumaColumnas(4)) / (sumaColumnas(0) + sumaColumnas(3))
        Lreports.lblp13.Text = My_Formati(tab, DecTot, 1)

    End Sub
    ''' <summary>
    ''' Totals sold products from columns 7, 8, 9, 18 and 19 into slots 0, 1, 2, 4 and 5. Slot 3 and
    ''' columns 10 to 17 are not read.
    ''' </summary>
    Private Sub SumaProductosvendidos()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub

        Dim sumaColumnas(18) As Double
        Dim r As Integer
        Lreports.BorrarAqui()

        For r = 0 To Lreports.Dbh.Rows.Count - 1
            If IsNumeric(Lreports.Dbh.Item(7, r).Value) Then
                sumaColumnas(0) += CDbl(Lreports.Dbh.Item(7, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(8, r).Value) Then
                sumaColumnas(1) += CDbl(Lreports.Dbh.Item(8, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(9, r).Value) Then
                sumaColumnas(2) += CDbl(Lreports.Dbh.Item(9, r).Value)
            End If
            '----- de 10 a 17
            If IsNumeric(Lreports.Dbh.Item(18, r).Value) Then
                sumaColumnas(4) += CDbl(Lreports.Dbh.Item(18, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(19, r).Value) Then
                sumaColumnas(5) += CDbl(Lreports.Dbh.Item(19, r).Value)
            End If
        Next

        ' The caption and total for position 2 are set to empty, so that row of the summary shows
        ' blank.
        Lreports.lbl1.Text = "Salidas Prd."
        Lreports.lbl2.Text = ""
        Lreports.lbl3.Text = "Total Costo " + Mone.ToString
        Lreports.lbl4.Text = "Total Salidas S/" + IVApais.ToString + " " + Mone.ToString
        Lreports.lbl5.Text = "Total " + IVApais.ToString + " " + Mone.ToString
        Lreports.lbl6.Text = "Total Salidas + " + IVApais.ToString + " " + Mone.ToString
        Lreports.lbl7.Text = "Total Comisiones " + Mone.ToString

        ' The quantity uses My_Formati with 3 and 0 directly, without the
        ' FormatearTotalesenCantidades pass used by the other routines.
        Lreports.lblp1.Text = My_Formati(sumaColumnas(0), 3, 0)
        Lreports.lblp2.Text = ""
        ' The captions do not follow the slot order. "Total Costo" shows column 9, and the net
        ' sales line shows column 8.
        Lreports.lblp3.Text = My_Formati(sumaColumnas(2), DecTot, 1)
        Lreports.lblp4.Text = My_Formati(sumaColumnas(1), DecTot, 1)
        Lreports.lblp5.Text = My_Formati(sumaColumnas(5), DecTot, 1)
        ' The sales-plus-tax total is computed, not read. It is the sum of column 8 (net sales)
        ' and column 19 (tax), for example 1000 + 160 = 1160.
        Lreports.lblp6.Text = My_Formati(sumaColumnas(1) + sumaColumnas(5), DecTot, 1)
        ' The commission total comes from column 18.
        Lreports.lblp7.Text = My_Formati(sumaColumnas(4), DecTot, 1)
    End Sub
    ''' <summary>
    ''' Sums grid columns 2 to 5 into slots 0 to 3 in order. It shows them as one quantity followed
    ''' by net sales, cost, tax and a computed gross total.
    ''' </summary>
    Private Sub suma_DepMarProv_mensual()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub

        Dim sumaColumnas(18) As Double
        Dim r As Integer
        Lreports.BorrarAqui()

        For r = 0 To Lreports.Dbh.Rows.Count - 1
            If IsNumeric(Lreports.Dbh.Item(2, r).Value) Then
                sumaColumnas(0) += CDbl(Lreports.Dbh.Item(2, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(3, r).Value) Then
                sumaColumnas(1) += CDbl(Lreports.Dbh.Item(3, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(4, r).Value) Then
                sumaColumnas(2) += CDbl(Lreports.Dbh.Item(4, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(5, r).Value) Then
                sumaColumnas(3) += CDbl(Lreports.Dbh.Item(5, r).Value)
            End If

        Next

        Lreports.lbl1.Text = "Salidas"
        ' Unlike the other captions, IVApais and Mone are joined here with no space between them.
        Lreports.lbl2.Text = "Total Salidas S/" + IVApais.ToString + Mone.ToString
        Lreports.lbl3.Text = "Total Costo " + Mone.ToString
        Lreports.lbl4.Text = "Total " + IVApais.ToString + " " + Mone.ToString
        Lreports.lbl5.Text = "Total Salidas + " + IVApais.ToString + " " + Mone.ToString

        ' The quantity is formatted with a last argument of 1, where the other quantity totals in
        ' this class pass 0.
        Lreports.lblp1.Text = FormatearTotalesenCantidades(My_Formati(sumaColumnas(0), 3, 1))
        Lreports.lblp2.Text = My_Formati(sumaColumnas(1), DecTot, 1)
        Lreports.lblp3.Text = My_Formati(sumaColumnas(2), DecTot, 1)
        Lreports.lblp4.Text = My_Formati(sumaColumnas(3), DecTot, 1)
        ' Gross sales are net sales (column 3) plus tax (column 5). Cost is not part of this sum.
        Lreports.lblp5.Text = My_Formati(sumaColumnas(1) + sumaColumnas(3), DecTot, 1)
    End Sub
    ''' <summary>
    ''' Totals three grid columns: quantity from column 8, sales amount from column 9 and cost from
    ''' column 10. It shows them in that order in lblp1 to lblp3.
    ''' </summary>
    Private Sub SumaMostSealed()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim sumaColumnas(4) As Double
        Dim r As Integer
        Lreports.BorrarAqui()
        For r = 0 To Lreports.Dbh.Rows.Count - 1
            If IsNumeric(Lreports.Dbh.Item(8, r).Value) Then
                sumaColumnas(0) += CDbl(Lreports.Dbh.Item(8, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(9, r).Value) Then
                sumaColumnas(1) += CDbl(Lreports.Dbh.Item(9, r).Value)
            End If
            If IsNumeric(Lreports.Dbh.Item(10, r).Value) Then
                sumaColumnas(2) += CDbl(Lreports.Dbh.Item(10, r).Value)
            End If
        Next
        Lreports.lbl1.Text = "T. Salidas"
        Lreports.lbl2.Text = "Total Salidas " + Mone.ToString
        Lreports.lbl3.Text = "Total Costo Sal. " + Mone.ToString
        ' The quantity uses the same two-step format as the other quantity totals. The amounts use
        ' DecTot decimals.
        Lreports.lblp1.Text = FormatearTotalesenCantidades(My_Formati(sumaColumnas(0), 3, 0))
        Lreports.lblp2.Text = My_Formati(sumaColumnas(1), DecTot, 1)
        Lreports.lblp3.Text = My_Formati(sumaColumnas(2), DecTot, 1)
    End Sub

End Class
