Imports System.Drawing.Printing

Partial Public Class ReportsAll

#Region "Reportes Dos XZ en uno"
    ''' <summary>
    ''' Totals the signed amount columns of Lreports.Dbh and writes them to the caption and value
    ''' labels on Lreports, so it has to run after the grid has been filled. Every row must reach
    ''' column index 25. A narrower grid makes Item throw, and since there is no Try block here the
    ''' error goes straight to the caller.
    ''' </summary>
    Private Sub SumaRepMoneyVitacora()
        ' With no rows the labels are cleared and nothing more is written.
        If Lreports.Dbh.RowCount = 0 Then Lreports.BorrarAqui() : Exit Sub

        ' i walks the grid rows. RowCount was already checked above, so the loop body runs at
        ' least once.
        Dim i As Integer
        ' Slots 0 to 19 take grid columns 2 to 21 in order. Column 22 holds the sign, so slots 20
        ' to 22 take columns 23 to 25. That is an offset of 2 up to column 21 and an offset of 3
        ' after it.
        Dim Efe(23) As Double
        ' Clearing runs again here on the non-empty path, before any caption or value is written.
        ' The labels are therefore reset on both exits of the method.
        Lreports.BorrarAqui()

        ' Efe is a new local array on each call, so every total starts at 0 and nothing carries
        ' over between reports. It has 24 slots, but only 0 to 22 ever receive sums.
        For i = 0 To Lreports.Dbh.Rows.Count - 1
            ' Only a sign of exactly "+" adds. Any other value, including "-" or a blank cell,
            ' subtracts that row's amounts. For example, a "+" row with 100 and a "-" row with 30
            ' in column 2 leave Efe(0) at 70.
            Dim Signo As String = CStr(Lreports.Dbh.Item(22, i).Value)


            ' IsNumeric guards every CDbl, so blank or non-numeric cells add nothing instead of
            ' throwing. The sign still applies to the cells of the same row that do hold numbers.
            If IsNumeric(Lreports.Dbh.Item(2, i).Value) Then
                ' Signo is read once per row and reused for all 23 columns. The test is an exact
                ' text match, so a value such as " +" with a leading space also subtracts.
                If Signo = "+" Then
                    ' For example, column 2 cells of 50 on rows marked "+", "+" and "-" give
                    ' Efe(0) = 50 + 50 - 50 = 50.
                    Efe(0) += CDbl(Lreports.Dbh.Item(2, i).Value)
                Else
                    Efe(0) -= CDbl(Lreports.Dbh.Item(2, i).Value)
                End If
            End If

            If IsNumeric(Lreports.Dbh.Item(3, i).Value) Then
                If Signo = "+" Then
                    Efe(1) += CDbl(Lreports.Dbh.Item(3, i).Value)
                Else
                    Efe(1) -= CDbl(Lreports.Dbh.Item(3, i).Value)
                End If
            End If

            If IsNumeric(Lreports.Dbh.Item(4, i).Value) Then
                If Signo = "+" Then
                    Efe(2) += CDbl(Lreports.Dbh.Item(4, i).Value)
                Else
                    Efe(2) -= CDbl(Lreports.Dbh.Item(4, i).Value)
                End If
            End If

            ' Here the slot trails the column by two. Column 5 feeds Efe(3), which lblp4 later
            ' shows beside the "Efectivo" caption in the Mone currency.
            If IsNumeric(Lreports.Dbh.Item(5, i).Value) Then
                If Signo = "+" Then
                    Efe(3) += CDbl(Lreports.Dbh.Item(5, i).Value)
                Else
                    Efe(3) -= CDbl(Lreports.Dbh.Item(5, i).Value)
                End If
            End If

            If IsNumeric(Lreports.Dbh.Item(6, i).Value) Then
                If Signo = "+" Then
                    Efe(4) += CDbl(Lreports.Dbh.Item(6, i).Value)
                Else
                    Efe(4) -= CDbl(Lreports.Dbh.Item(6, i).Value)
                End If
            End If

            If IsNumeric(Lreports.Dbh.Item(7, i).Value) Then
                If Signo = "+" Then
                    Efe(5) += CDbl(Lreports.Dbh.Item(7, i).Value)
                Else
                    Efe(5) -= CDbl(Lreports.Dbh.Item(7, i).Value)
                End If
            End If

            If IsNumeric(Lreports.Dbh.Item(8, i).Value) Then
                If Signo = "+" Then
                    Efe(6) += CDbl(Lreports.Dbh.Item(8, i).Value)
                Else
                    Efe(6) -= CDbl(Lreports.Dbh.Item(8, i).Value)
                End If
            End If

            If IsNumeric(Lreports.Dbh.Item(9, i).Value) Then
                If Signo = "+" Then
                    Efe(7) += CDbl(Lreports.Dbh.Item(9, i).Value)
                Else
                    Efe(7) -= CDbl(Lreports.Dbh.Item(9, i).Value)
                End If

            End If

            ' Column 10 goes to Efe(8), which lblp9 shows as the debit card total in Monex2.
            If IsNumeric(Lreports.Dbh.Item(10, i).Value) Then
                If Signo = "+" Then
                    Efe(8) += CDbl(Lreports.Dbh.Item(10, i).Value)
                Else
                    Efe(8) -= CDbl(Lreports.Dbh.Item(10, i).Value)
                End If
            End If

            If IsNumeric(Lreports.Dbh.Item(11, i).Value) Then
                If Signo = "+" Then
                    Efe(9) += CDbl(Lreports.Dbh.Item(11, i).Value)
                Else
                    Efe(9) -= CDbl(Lreports.Dbh.Item(11, i).Value)
                End If
            End If

            If IsNumeric(Lreports.Dbh.Item(12, i).Value) Then
                If Signo = "+" Then
                    Efe(10) += CDbl(Lreports.Dbh.Item(12, i).Value)
                Else
                    Efe(10) -= CDbl(Lreports.Dbh.Item(12, i).Value)
                End If

            End If

            If IsNumeric(Lreports.Dbh.Item(13, i).Value) Then
                If Signo = "+" Then
                    Efe(11) += CDbl(Lreports.Dbh.Item(13, i).Value)
                Else
                    Efe(11) -= CDbl(Lreports.Dbh.Item(13, i).Value)
                End If
            End If
            ' Column 14 feeds Efe(12), the transfers total in Mone that lblp13 shows.
            If IsNumeric(Lreports.Dbh.Item(14, i).Value) Then
                If Signo = "+" Then
                    Efe(12) += CDbl(Lreports.Dbh.Item(14, i).Value)
                Else
                    Efe(12) -= CDbl(Lreports.Dbh.Item(14, i).Value)
                End If
            End If
            If IsNumeric(Lreports.Dbh.Item(15, i).Value) Then
                If Signo = "+" Then
                    Efe(13) += CDbl(Lreports.Dbh.Item(15, i).Value)
                Else
                    Efe(13) -= CDbl(Lreports.Dbh.Item(15, i).Value)
                End If
            End If
            If IsNumeric(Lreports.Dbh.Item(16, i).Value) Then
                If Signo = "+" Then
                    Efe(14) += CDbl(Lreports.Dbh.Item(16, i).Value)
                Else
                    Efe(14) -= CDbl(Lreports.Dbh.Item(16, i).Value)
                End If
            End If
            If IsNumeric(Lreports.Dbh.Item(17, i).Value) Then
                If Signo = "+" Then
                    Efe(15) += CDbl(Lreports.Dbh.Item(17, i).Value)
                Else
                    Efe(15) -= CDbl(Lreports.Dbh.Item(17, i).Value)
                End If
            End If
            ' Column 18 feeds Efe(16), which lblp17 shows next to the credit notes caption.
            If IsNumeric(Lreports.Dbh.Item(18, i).Value) Then
                If Signo = "+" Then
                    Efe(16) += CDbl(Lreports.Dbh.Item(18, i).Value)
                Else
                    Efe(16) -= CDbl(Lreports.Dbh.Item(18, i).Value)
                End If
            End If
            If IsNumeric(Lreports.Dbh.Item(19, i).Value) Then
                If Signo = "+" Then
                    Efe(17) += CDbl(Lreports.Dbh.Item(19, i).Value)
                Else
                    Efe(17) -= CDbl(Lreports.Dbh.Item(19, i).Value)
                End If
            End If
            If IsNumeric(Lreports.Dbh.Item(20, i).Value) Then
                If Signo = "+" Then
                    Efe(18) += CDbl(Lreports.Dbh.Item(20, i).Value)
                Else
                    Efe(18) -= CDbl(Lreports.Dbh.Item(20, i).Value)
                End If
            End If
            If IsNumeric(Lreports.Dbh.Item(21, i).Value) Then
                If Signo = "+" Then
                    Efe(19) += CDbl(Lreports.Dbh.Item(21, i).Value)
                Else
                    Efe(19) -= CDbl(Lreports.Dbh.Item(21, i).Value)
                End If
            End If
            ' Column 22 is skipped because it is the sign, not an amount.
            If IsNumeric(Lreports.Dbh.Item(23, i).Value) Then
                ' From here the offset is three. Column 23 feeds Efe(20), so a "+" row with 12 in
                ' column 23 raises the Mone mobile payment total in lblp20 by 12.
                If Signo = "+" Then
                    Efe(20) += CDbl(Lreports.Dbh.Item(23, i).Value)
                Else
                    Efe(20) -= CDbl(Lreports.Dbh.Item(23, i).Value)
                End If
            End If
            If IsNumeric(Lreports.Dbh.Item(24, i).Value) Then
                If Signo = "+" Then
                    Efe(21) += CDbl(Lreports.Dbh.Item(24, i).Value)
                Else
                    Efe(21) -= CDbl(Lreports.Dbh.Item(24, i).Value)
                End If
            End If
            ' Column 25 feeds Efe(22), the last slot that gets filled, and lblp22 shows it as
            ' mobile payment in Monex2.
            If IsNumeric(Lreports.Dbh.Item(25, i).Value) Then
                If Signo = "+" Then
                    Efe(22) += CDbl(Lreports.Dbh.Item(25, i).Value)
                Else
                    Efe(22) -= CDbl(Lreports.Dbh.Item(25, i).Value)
                End If
            End If

        Next

        ' Each caption label lblN pairs with the value label lblpN beside it. The first fifteen
        ' come in groups of three currencies per payment type. Labels 16 to 19 carry only the Mone
        ' currency. Labels 20 to 22 are mobile payment in all three currencies.
        Lreports.lbl1.Text = "Fondo Caja " & Mone.ToString
        ' Captions are rebuilt from Mone, Monex1 and Monex2 on every call, so they follow the
        ' current currency names whether or not any amounts were found.
        Lreports.lbl2.Text = "Fondo Caja " & Monex1.ToString
        Lreports.lbl3.Text = "Fondo Caja " & Monex2.ToString
        Lreports.lbl4.Text = "Efectivo " & Mone.ToString
        Lreports.lbl5.Text = "Efectivo " & Monex1.ToString
        Lreports.lbl6.Text = "Efectivo " & Monex2.ToString
        Lreports.lbl7.Text = "T. Debito " & Mone.ToString
        Lreports.lbl8.Text = "T. Debito " & Monex1.ToString
        Lreports.lbl9.Text = "T. Debito " & Monex2.ToString
        Lreports.lbl10.Text = "T. Credito " & Mone.ToString
        Lreports.lbl11.Text = "T. Credito " & Monex1.ToString
        Lreports.lbl12.Text = "T. Credito " & Monex2.ToString
        Lreports.lbl13.Text = "Transferencias " & Mone.ToString
        Lreports.lbl14.Text = "Transferencias " & Monex1.ToString
        Lreports.lbl15.Text = "Transferencias " & Monex2.ToString
        ' The Por Cobrar caption pairs with lblp16, which shows Efe(15) taken from grid column 17.
        Lreports.lbl16.Text = "Por Cobrar " & Mone.ToString
        Lreports.lbl17.Text = "Notas de Crédito " & Mone.ToString
        Lreports.lbl18.Text = "Cheques " & Mone.ToString
        Lreports.lbl19.Text = "Retenciones " & Mone.ToString
        ' Captions lbl20 to lbl22 are set even when grid columns 23 to 25 are blank on every row.
        ' In that case the matching slots stay at 0, and that 0 is what gets formatted.
        Lreports.lbl20.Text = "Pago Movil " & Mone.ToString
        Lreports.lbl21.Text = "Pago Movil " & Monex1.ToString
        Lreports.lbl22.Text = "Pago Movil " & Monex2.ToString


        ' Value labels lblp1 to lblp19 show Efe(N - 1), and every value label uses the same DecTot
        ' decimals.
        Lreports.lblp1.Text = My_Formati(Efe(0), DecTot, 1)
        ' The third argument 1 is the same one the service loaders in this class pass to
        ' My_Formati for their display cells, so these labels are formatted like those grid
        ' values.
        Lreports.lblp2.Text = My_Formati(Efe(1), DecTot, 1)
        Lreports.lblp3.Text = My_Formati(Efe(2), DecTot, 1)
        Lreports.lblp4.Text = My_Formati(Efe(3), DecTot, 1)
        Lreports.lblp5.Text = My_Formati(Efe(4), DecTot, 1)
        Lreports.lblp6.Text = My_Formati(Efe(5), DecTot, 1)
        Lreports.lblp7.Text = My_Formati(Efe(6), DecTot, 1)
        Lreports.lblp8.Text = My_Formati(Efe(7), DecTot, 1)
        Lreports.lblp9.Text = My_Formati(Efe(8), DecTot, 1)
        Lreports.lblp10.Text = My_Formati(Efe(9), DecTot, 1)
        Lreports.lblp11.Text = My_Formati(Efe(10), DecTot, 1)
        Lreports.lblp12.Text = My_Formati(Efe(11), DecTot, 1)
        Lreports.lblp13.Text = My_Formati(Efe(12), DecTot, 1)
        Lreports.lblp14.Text = My_Formati(Efe(13), DecTot, 1)
        Lreports.lblp15.Text = My_Formati(Efe(14), DecTot, 1)
        Lreports.lblp16.Text = My_Formati(Efe(15), DecTot, 1)
        Lreports.lblp17.Text = My_Formati(Efe(16), DecTot, 1)
        Lreports.lblp18.Text = My_Formati(Efe(17), DecTot, 1)
        ' lblp19 takes column 20 through Efe(18) and shows it next to the Retenciones caption.
        Lreports.lblp19.Text = My_Formati(Efe(18), DecTot, 1)
        ' The mobile payment totals in lblp20 to lblp22 read Efe(20) to Efe(22), grid columns 23
        ' to 25. Efe(19), the undefined column 21, has no label.
        Lreports.lblp20.Text = My_Formati(Efe(20), DecTot, 1)
        Lreports.lblp21.Text = My_Formati(Efe(21), DecTot, 1)
        ' For example, rows with 10 under "+" and 4 under "-" in column 25 leave Efe(22) at 6, and
        ' that is what lblp22 shows in the DecTot format.
        Lreports.lblp22.Text = My_Formati(Efe(22), DecTot, 1)


    End Sub
#End Region
End Class
