Imports System.Drawing.Printing
Imports Selvitix.ModMain
Partial Public Class ReportsAll

    ''' <summary>
    ''' Totals the money columns of the grid Lreports.Dbh over every row and writes each total, next
    ''' to a caption naming its payment kind and currency, into the labels of Lreports. Captions and
    ''' totals are rewritten on every call, so the method can run again after the grid is refilled.
    ''' </summary>
    Private Sub SumaRepTrMoney()


        ' With no rows the labels are cleared and nothing more is written.
        If Lreports.Dbh.RowCount = 0 Then Lreports.BorrarAqui() : Exit Sub
        ' Index walks the grid rows, and Suma keeps one running total per summed column.
        Dim Index As Integer
        ' Suma(23) gives 24 slots, indices 0 to 23, and slot k collects column k + 3, so columns 0
        ' to 2 are never summed. Every slot starts at zero, which is the total shown for a column
        ' that has no numeric cells.
        Dim Suma(23) As Double

        ' The labels are cleared before any text is written, so a label that is not set below
        ' keeps no text from an earlier report.
        Lreports.BorrarAqui()
        ' Each row is visited once. For example, with two rows holding 12.50 and 7.5 in column 3,
        ' Suma(0) ends at 20.
        For Index = 0 To Lreports.Dbh.Rows.Count - 1
            ' A cell that IsNumeric rejects, such as text or an empty value, is skipped rather
            ' than raising a conversion error, so it adds nothing to the total.
            If IsNumeric(Lreports.Dbh.Item(3, Index).Value) Then
                ' Value is an Object, so the addition converts it to Double at run time using the
                ' current culture's number format, the same rules the IsNumeric test above
                ' applies.
                Suma(0) += Lreports.Dbh.Item(3, Index).Value
            End If

            ' The same test-and-add repeats for each later column, and the slot index is always
            ' the column number minus three.
            If IsNumeric(Lreports.Dbh.Item(4, Index).Value) Then
                Suma(1) += Lreports.Dbh.Item(4, Index).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(5, Index).Value) Then
                Suma(2) += Lreports.Dbh.Item(5, Index).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(6, Index).Value) Then
                Suma(3) += Lreports.Dbh.Item(6, Index).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(7, Index).Value) Then
                Suma(4) += Lreports.Dbh.Item(7, Index).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(8, Index).Value) Then
                Suma(5) += Lreports.Dbh.Item(8, Index).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(9, Index).Value) Then
                Suma(6) += Lreports.Dbh.Item(9, Index).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(10, Index).Value) Then
                Suma(7) += Lreports.Dbh.Item(10, Index).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(11, Index).Value) Then
                Suma(8) += Lreports.Dbh.Item(11, Index).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(12, Index).Value) Then
                Suma(9) += Lreports.Dbh.Item(12, Index).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(13, Index).Value) Then
                Suma(10) += Lreports.Dbh.Item(13, Index).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(14, Index).Value) Then
                Suma(11) += Lreports.Dbh.Item(14, Index).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(15, Index).Value) Then
                Suma(12) += Lreports.Dbh.Item(15, Index).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(16, Index).Value) Then
                Suma(13) += Lreports.Dbh.Item(16, Index).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(17, Index).Value) Then
                Suma(14) += Lreports.Dbh.Item(17, Index).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(18, Index).Value) Then
                Suma(15) += Lreports.Dbh.Item(18, Index).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(19, Index).Value) Then
                Suma(16) += Lreports.Dbh.Item(19, Index).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(20, Index).Value) Then
                Suma(17) += Lreports.Dbh.Item(20, Index).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(21, Index).Value) Then
                Suma(18) += Lreports.Dbh.Item(21, Index).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(22, Index).Value) Then
                Suma(19) += Lreports.Dbh.Item(22, Index).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(23, Index).Value) Then
                Suma(20) += Lreports.Dbh.Item(23, Index).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(24, Index).Value) Then
                Suma(21) += Lreports.Dbh.Item(24, Index).Value
            End If
            ' Column 25 is the last one read, and it feeds Suma(22).
            If IsNumeric(Lreports.Dbh.Item(25, Index).Value) Then
                Suma(22) += Lreports.Dbh.Item(25, Index).Value
            End If
        Next

        ' Captions come in threes: each payment kind is labelled once with Mone, once with Monex1
        ' and once with Monex2, which fills lbl1 to lbl18.
        Lreports.lbl1.Text = "Fondo Caja " + Mone.ToString
        Lreports.lbl2.Text = "Fondo Caja " + Monex1.ToString
        Lreports.lbl3.Text = "Fondo Caja " + Monex2.ToString

        Lreports.lbl4.Text = "Efectivo " + Mone.ToString
        Lreports.lbl5.Text = "Efectivo " + Monex1.ToString
        Lreports.lbl6.Text = "Efectivo " + Monex2.ToString

        Lreports.lbl7.Text = "T. Debito" + Mone.ToString
        Lreports.lbl8.Text = "T. Debito" + Monex1.ToString
        Lreports.lbl9.Text = "T. Debito" + Monex2.ToString

        Lreports.lbl10.Text = "T. Crédito" + Mone.ToString
        Lreports.lbl11.Text = "T. Crédito" + Monex1.ToString
        Lreports.lbl12.Text = "T. Crédito" + Monex2.ToString

        Lreports.lbl13.Text = "Transferencias " + Mone.ToString
        Lreports.lbl14.Text = "Transferencias " + Monex1.ToString
        Lreports.lbl15.Text = "Transferencias " + Monex2.ToString

        Lreports.lbl16.Text = "Pago Movil " + Mone.ToString
        Lreports.lbl17.Text = "Pago Movil " + Monex1.ToString
        Lreports.lbl18.Text = "Pago Movil " + Monex2.ToString

        ' From lbl19 on, each kind has a single caption, labelled only with Mone.
        Lreports.lbl19.Text = "Por Cobrar " + Mone.ToString
        Lreports.lbl20.Text = "Notas de Crédito " + Mone.ToString
        Lreports.lbl21.Text = "Cheques " + Mone.ToString
        Lreports.lbl22.Text = "Retenciones " + Mone.ToString

        ' Value label lblpN receives Suma(N - 1), which is the total of column N + 2, so it lines
        ' up with caption lblN. For example, lblp4 shows the total of column 6 beside the
        ' "Efectivo" caption for Mone. Each total is passed to My_Formati along with DecTot and
        ' the argument 1.
        Lreports.lblp1.Text = My_Formati(Suma(0), DecTot, 1)
        Lreports.lblp2.Text = My_Formati(Suma(1), DecTot, 1)
        Lreports.lblp3.Text = My_Formati(Suma(2), DecTot, 1)
        Lreports.lblp4.Text = My_Formati(Suma(3), DecTot, 1)
        Lreports.lblp5.Text = My_Formati(Suma(4), DecTot, 1)
        Lreports.lblp6.Text = My_Formati(Suma(5), DecTot, 1)
        Lreports.lblp7.Text = My_Formati(Suma(6), DecTot, 1)
        Lreports.lblp8.Text = My_Formati(Suma(7), DecTot, 1)
        Lreports.lblp9.Text = My_Formati(Suma(8), DecTot, 1)
        Lreports.lblp10.Text = My_Formati(Suma(9), DecTot, 1)
        Lreports.lblp11.Text = My_Formati(Suma(10), DecTot, 1)
        Lreports.lblp12.Text = My_Formati(Suma(11), DecTot, 1)
        Lreports.lblp13.Text = My_Formati(Suma(12), DecTot, 1)
        Lreports.lblp14.Text = My_Formati(Suma(13), DecTot, 1)
        Lreports.lblp15.Text = My_Formati(Suma(14), DecTot, 1)
        Lreports.lblp16.Text = My_Formati(Suma(15), DecTot, 1)
        Lreports.lblp17.Text = My_Formati(Suma(16), DecTot, 1)
        Lreports.lblp18.Text = My_Formati(Suma(17), DecTot, 1)
        Lreports.lblp19.Text = My_Formati(Suma(18), DecTot, 1)
        Lreports.lblp20.Text = My_Formati(Suma(19), DecTot, 1)
        Lreports.lblp21.Text = My_Formati(Suma(20), DecTot, 1)
        ' lblp22 shows Suma(21), the total of column 24, and is the last label this method writes.
        Lreports.lblp22.Text = My_Formati(Suma(21), DecTot, 1)

    End Sub


End Class
