' Computes summary totals for the report grid on Lreports. Each routine returns at once when the
' grid Dbh has no rows, calls BorrarAqui, and walks the rows adding up fixed column indexes. It
' then writes captions into lbl1 to lbl6 and totals into lblp1 to lblp6. Those column indexes must
' match the layout of the report that filled the grid, so calling a routine on another report's
' layout adds up the wrong columns. Most money totals use DecTot decimal places and quantities use
' three; currency names come from Mone or from a passed-in name.
Imports Selvitix.ModMain
Imports System.Drawing.Drawing2D
Imports MySql.Data.MySqlClient.MySqlConnection
Imports MySql.Data.MySqlClient.MySqlDataAdapter
Imports MySql.Data.MySqlClient
Imports Selvitix.Varios
Imports System.Drawing
Imports ZXing
Imports ZXing.Common
Imports ZXing.QrCode
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports DevComponents.DotNetBar.Controls

Partial Public Class ReportsAll
            ''' <summary>
            ''' Adds up columns 4, 5, 6 and 7. Columns 4 to 6 are added with no numeric check, so
            ''' each of their cells must hold a number; column 7 is skipped when it is not numeric.
            ''' </summary>
            Private Sub sumaInformeServicios()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim y As Integer
        Dim Totales(18) As Double
        'NombreSuma
        Lreports.BorrarAqui()
        For y = 0 To Lreports.Dbh.Rows.Count - 1
            Totales(0) += Lreports.Dbh.Item(4, y).Value
            Totales(1) += Lreports.Dbh.Item(5, y).Value
            Totales(2) += Lreports.Dbh.Item(6, y).Value
            If IsNumeric(Lreports.Dbh.Item(7, y).Value) Then Totales(3) += Lreports.Dbh.Item(7, y).Value
        Next
        Lreports.lbl1.Text = "Salidas Uni."
        Lreports.lbl2.Text = "Costo Salidas Sin/" & IVApais.ToString() & Mone.ToString()
        Lreports.lbl3.Text = "Total Salidas " & Mone.ToString()
        Lreports.lbl4.Text = "Total " & IVApais.ToString() & " " & Mone.ToString()
        Lreports.lbl5.Text = "Total Salidas + " & IVApais.ToString() & " " & Mone.ToString()
        'NombreSuma
        Lreports.lblp1.Text = FormatearTotalesenCantidades(My_Formati(Totales(0), 3))
        Lreports.lblp2.Text = My_Formati(Totales(1), DecTot, 1)
        Lreports.lblp3.Text = My_Formati(Totales(2), DecTot, 1)
        Lreports.lblp4.Text = My_Formati(Totales(3), DecTot, 1)
        ' Output total plus tax is the sum of the two displayed sums, for example 100 + 16 = 116.
        Lreports.lblp5.Text = My_Formati(Totales(2) + Totales(3), DecTot, 1)
    End Sub

    ''' <summary>
    ''' Sums the quantity in column 2 and the amount in column 6, and skips any cell that is not
    ''' numeric.
    ''' </summary>
    Private Sub SumaInformeRemovidosVenta()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim y As Integer
        Dim Totales(18) As Double
        Lreports.BorrarAqui()
        For y = 0 To Lreports.Dbh.Rows.Count - 1
            If IsNumeric(Lreports.Dbh.Item(2, y).Value) Then Totales(0) += Lreports.Dbh.Item(2, y).Value
            If IsNumeric(Lreports.Dbh.Item(6, y).Value) Then Totales(1) += Lreports.Dbh.Item(6, y).Value
        Next
        Lreports.lbl1.Text = "Cantidades"
        Lreports.lbl2.Text = "Total " & Mone.ToString()
        Lreports.lblp1.Text = FormatearTotalesenCantidades(My_Formati(Totales(0), 3))
        Lreports.lblp2.Text = My_Formati(Totales(1), DecTot, 1)
    End Sub
    ''' <summary>
    ''' Sums columns 1 and 2 of the daily seller grid, and skips non-numeric cells.
    ''' </summary>
    Private Sub SumaVendedoresDiario()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim y As Integer
        Dim Totales(18) As Double
        Lreports.BorrarAqui()
        For y = 0 To Lreports.Dbh.Rows.Count - 1
            If IsNumeric(Lreports.Dbh.Item(1, y).Value) Then Totales(0) += Lreports.Dbh.Item(1, y).Value
            If IsNumeric(Lreports.Dbh.Item(2, y).Value) Then Totales(1) += Lreports.Dbh.Item(2, y).Value
        Next
        Lreports.lbl1.Text = "Total vendido " & Mone.ToString()
        Lreports.lbl2.Text = "Total Piezas "
        Lreports.lblp1.Text = Totales(0)
        Lreports.lblp2.Text = My_Formati(Totales(1), DecTot, 1)
    End Sub

    ''' <summary>
    ''' Puts each row's column 6 amount into a tax bucket chosen from the tax in column 4. Codes 1
    ''' to 3 go to their own bases, 4 goes to totIG, and any other result counts as exempt. Column 5
    ''' holds the quantity and column 7 the cost.
    ''' </summary>
    Private Sub Suma_Inf_ProdVendidosEnRango()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim y As Integer
        Dim Totales(4) As Double
        Lreports.BorrarAqui()
        Dim totEXE As Double = 0
        Dim totIMP1 As Double = 0
        Dim totIMP2 As Double = 0
        Dim totIMP3 As Double = 0
        Dim totIG As Double = 0
        For y = 0 To Lreports.Dbh.Rows.Count - 1
            Dim ivX As Double = DevTaxNowValorDbl(Lreports.Dbh.Item(4, y).Value)
            If IsNumeric(Lreports.Dbh.Item(5, y).Value) Then Totales(0) += Lreports.Dbh.Item(5, y).Value
            Dim ind As Integer = DevTaxNameINT(Lreports.Dbh.Item(4, y).Value)
            ' Column 6 is added with no numeric check in every branch, so each row must have a
            ' number there.
            If ind = 1 Then
                totIMP1 += Lreports.Dbh.Item(6, y).Value
            ElseIf ind = 2 Then
                totIMP2 += Lreports.Dbh.Item(6, y).Value
            ElseIf ind = 3 Then
                totIMP3 += Lreports.Dbh.Item(6, y).Value
            ElseIf ind = 4 Then
                totIG += Lreports.Dbh.Item(6, y).Value
            Else
                totEXE += Lreports.Dbh.Item(6, y).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(7, y).Value) Then Totales(1) += Lreports.Dbh.Item(7, y).Value

        Next
        Lreports.lbl1.Text = "Salidas Prd."
        Lreports.lbl2.Text = "Total Costo " & Mone.ToString()
        Lreports.lbl3.Text = "Total Exento " & Mone.ToString()
        Lreports.lbl4.Text = "Total Base Imp. " & Mone.ToString()
        Lreports.lbl5.Text = "Total " & IVApais.ToString() & " " & Mone.ToString()
        Lreports.lbl6.Text = "Total Salidas + " & IVApais.ToString() & " " & Mone.ToString()
        Lreports.lblp1.Text = My_Formati(Totales(0), 3, 1)
        Lreports.lblp2.Text = My_Formati(Totales(1), DecTot, 1)
        ' Each bucket is rounded to DecTot by My_Formati and converted back before summing, so the
        ' base equals the sum of the rounded figures.
        Dim sumBaseIMP As Double = CDbl(My_Formati(totIMP1, DecTot)) + CDbl(My_Formati(totIMP2, DecTot)) + CDbl(My_Formati(totIMP3, DecTot)) + CDbl(My_Formati(totIG, DecTot))
        Lreports.lblp3.Text = My_Formati(totEXE, DecTot, 1)
        Lreports.lblp4.Text = My_Formati(sumBaseIMP, DecTot, 1)
        ' Tax is the rounded base times the rate over 100, rounded again; for example a base of
        ' 200 at an Iva1 of 16 gives 32. Format returns text, which is converted back to a number
        ' for the multiplication.
        Dim IVA1EFE As Double = My_Formati(My_Formati(totIMP1, DecTot) * Format(Iva1, "00.00") / 100, DecTot)
        Dim IVA2EFE As Double = My_Formati(My_Formati(totIMP2, DecTot) * Format(Iva2, "00.00") / 100, DecTot)
        Dim IVA3EFE As Double = My_Formati(My_Formati(totIMP3, DecTot) * Format(Iva3, "00.00") / 100, DecTot)
        ' The totIG bucket is multiplied by zero, so it adds to the taxable base but adds no tax.
        Dim IVA4EFE As Double = My_Formati(My_Formati(totIG, DecTot) * Format(0, "00.00") / 100, DecTot)
        Dim sumIVAEFE As Double = IVA1EFE + IVA2EFE + IVA3EFE + IVA4EFE
        Lreports.lblp5.Text = My_Formati(sumIVAEFE, DecTot, 1)
        ' Grand total is base plus tax plus exempt, for example 200 + 32 + 50 = 282.
        Lreports.lblp6.Text = My_Formati(sumBaseIMP + sumIVAEFE + totEXE, DecTot, 1)
    End Sub

    ''' <summary>
    ''' Sums six columns (3, 8, 10, 11, 13, 14) into quantity, subtotal, global discount, subtotal
    ''' after discount, tax and grand total, all labelled with the Nmoneda passed in.
    ''' </summary>
    Friend Sub Suma_Inf_ProdVendidosEnRangoX2(ByVal Nmoneda As String)
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim y As Integer
        Dim Totales(8) As Double
        Lreports.BorrarAqui()
        Dim totEXE As Double = 0
        Dim totIMP1 As Double = 0
        Dim totIMP2 As Double = 0
        Dim totIMP3 As Double = 0
        Dim totIG As Double = 0
        For y = 0 To Lreports.Dbh.Rows.Count - 1
            If IsNumeric(Lreports.Dbh.Item(3, y).Value) Then Totales(0) += Lreports.Dbh.Item(3, y).Value
            If IsNumeric(Lreports.Dbh.Item(8, y).Value) Then Totales(1) += Lreports.Dbh.Item(8, y).Value
            If IsNumeric(Lreports.Dbh.Item(10, y).Value) Then Totales(2) += Lreports.Dbh.Item(10, y).Value
            If IsNumeric(Lreports.Dbh.Item(11, y).Value) Then Totales(3) += Lreports.Dbh.Item(11, y).Value
            If IsNumeric(Lreports.Dbh.Item(13, y).Value) Then Totales(4) += Lreports.Dbh.Item(13, y).Value
            If IsNumeric(Lreports.Dbh.Item(14, y).Value) Then Totales(5) += Lreports.Dbh.Item(14, y).Value
        Next
        Lreports.lbl1.Text = "T. Cantidades"
        Lreports.lbl2.Text = "Sub Total " & Nmoneda
        Lreports.lbl3.Text = "Dcto Global " & Nmoneda
        Lreports.lbl4.Text = "Sub Total - Dcto Global " & Nmoneda
        Lreports.lbl5.Text = IVApais.ToString() & " " & Nmoneda
        Lreports.lbl6.Text = "Total General + " & IVApais.ToString() & " " & Nmoneda
        ' The empty Catch ends the remaining label updates and the column rewrite without any
        ' message if a formatting or lookup call throws.
        Try
            Lreports.lblp1.Text = FormatearTotalesenCantidades(My_Formati(Totales(0), 3, 1))
            Lreports.lblp2.Text = My_Formati(Totales(1), DecTot, 1)
            Lreports.lblp3.Text = My_Formati(Totales(2), DecTot, 1)
            Lreports.lblp4.Text = My_Formati(Totales(3), DecTot, 1)
            Lreports.lblp5.Text = My_Formati(Totales(4), DecTot, 1)
            Lreports.lblp6.Text = My_Formati(Totales(5), DecTot, 1)

            ' After totalling, numeric codes in column 2 are replaced in place by the text from
            ' DevolverDepartayMarcaSTR. Cells that already hold text fail IsNumeric and are left
            ' alone on a later run. Column 2 is not part of the totals, so the rewrite does not
            ' change them.
            For y = 0 To Lreports.Dbh.RowCount - 1
                If IsNumeric(Lreports.Dbh.Item(2, y).Value) = True Then
                    Dim d As String
                    d = DevolverDepartayMarcaSTR(0, Val(Lreports.Dbh.Item(2, y).Value))
                    Lreports.Dbh.Item(2, y).Value = d
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Works only on the first 20 rows. It totals quantity in column 5 and gross amount in column
    ''' 6, and colours rows 0 to 5 green, 6 to 10 blue and 11 to 19 gray. From the same rows it
    ''' computes the mean, median and mode of the quantity.
    ''' </summary>
    Private Sub Suma_Inf_Prod20Vendidos(ByVal nmoneda As String)
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim y As Integer
        Dim Totales(4) As Double
        Lreports.BorrarAqui()
        Dim moda As Double = 0
        Dim modaCont As Integer = 0
        Dim CantArr(Lreports.Dbh.Rows.Count) As Double
        For y = 0 To Lreports.Dbh.Rows.Count - 1
            ' Leaves y equal to the number of rows used: with 30 rows the loop stops at y = 20,
            ' and with 12 rows it ends at y = 12. The mean and median below rely on this.
            If y >= 20 Then Exit For
            Dim cantT As Double = 0
            If IsNumeric(Lreports.Dbh.Item(5, y).Value) Then cantT = Lreports.Dbh.Item(5, y).Value
            Totales(0) += cantT
            If IsNumeric(Lreports.Dbh.Item(6, y).Value) Then Totales(1) += Lreports.Dbh.Item(6, y).Value
            If y < 6 Then ColorearUnaLinea(Lreports.Dbh, y, Color.LightGreen)
            If y > 5 And y < 11 Then ColorearUnaLinea(Lreports.Dbh, y, Color.LightBlue)
            If y > 10 And y < 21 Then ColorearUnaLinea(Lreports.Dbh, y, Color.LightGray)
            'Buscando la moda
            Dim ciclos As Integer = 0
            ' Counts how many of the first 20 rows share this row's quantity. Because the
            ' comparison is strictly greater, ties keep the value found first: quantities 5, 3, 5,
            ' 3 give a mode of 5 with a count of 2.
            For n As Integer = 0 To Lreports.Dbh.Rows.Count - 1
                If n >= 20 Then Exit For
                Dim cant2 As Double = 0
                If IsNumeric(Lreports.Dbh.Item(5, n).Value) Then cant2 = Lreports.Dbh.Item(5, n).Value
                If cantT = cant2 Then
                    ciclos += 1
                End If
            Next
            If ciclos > modaCont Then
                modaCont = ciclos
                moda = cantT
            End If
            'Fin de Buscando la moda
        Next
        Lreports.lbl1.Text = "Estadistica"
        Lreports.lbl2.Text = "Total Cantidades"
        Lreports.lbl3.Text = "Total Bruto " & nmoneda
        Lreports.lbl4.Text = "Media estadística"
        Lreports.lbl5.Text = "Mediana estadística"
        Lreports.lbl6.Text = "Moda estadística"
        Dim numDecCant As Integer = 0
        If Totales(0) > 0 Then numDecCant = 3
        Lreports.lblp1.Text = "20 Items"
        Lreports.lblp2.Text = My_Formati(Totales(0), 3, 1)
        Lreports.lblp3.Text = My_Formati(Totales(1), DecTot, 1)
        Try
            ' Mean is the total quantity over the rows used, for example 60 / 20 = 3.
            Lreports.lblp4.Text = My_Formati(Totales(0) / y, 3, 1)
            'calculando la mediana
            Dim numeroPar As Double = (y Mod 2)
            Dim posClave As Integer = 0
            Dim med As Double = 0
            'Listas ordenadas   1,2   ó  1,2,3,4
            If numeroPar = 0 Then
                If y < 2 Then
                    If IsNumeric(Lreports.Dbh.Item(5, 0).Value) Then med = Lreports.Dbh.Item(5, 0).Value
                Else
                    posClave = y / 2
                    Dim pos2 As Double = If(IsNumeric(Lreports.Dbh.Item(5, posClave - 1).Value), CDbl(Lreports.Dbh.Item(5, posClave - 1).Value), 0.0)
                    Dim pos3 As Double = If(IsNumeric(Lreports.Dbh.Item(5, posClave).Value), CDbl(Lreports.Dbh.Item(5, posClave).Value), 0.0)
                    Dim sumaAuxiliar As Double = (pos2 + pos3) / 2
                    med = sumaAuxiliar
                End If
            Else    'Si no es par, está ordenada  1,2,3  ó 1,2,3,4,5
                ' For an odd count the middle row is taken directly: y = 5 gives row 2.
                posClave = (y - 1) / 2  'Posición central
                If IsNumeric(Lreports.Dbh.Item(5, posClave).Value) Then med = Lreports.Dbh.Item(5, posClave).Value
            End If
            ' When no quantity repeats, each count is 1 and the mode is shown as 0.
            If modaCont <= 1 Then moda = 0
            Lreports.lblp5.Text = My_Formati(med, 3, 1)
            Lreports.lblp6.Text = My_Formati(moda, 3, 1)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sums the quantity in column 3 and the cost as column 4 times column 3 per row; for example 2
    ''' units at 7.5 add 15. Only column 4 is checked for a number, and column 3 goes through CDbl
    ''' as it is.
    ''' </summary>
    Private Sub SumaProd_aj_Ing()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim y As Integer
        Dim Totales(18) As Double
        Lreports.BorrarAqui()
        For y = 0 To Lreports.Dbh.Rows.Count - 1
            If IsNumeric(Lreports.Dbh.Item(3, y).Value) Then Totales(0) += Lreports.Dbh.Item(3, y).Value
            If IsNumeric(Lreports.Dbh.Item(4, y).Value) Then Totales(1) += CDbl(Lreports.Dbh.Item(4, y).Value) * CDbl(Lreports.Dbh.Item(3, y).Value)
        Next
        Lreports.lbl1.Text = "Cantidades."
        Lreports.lbl2.Text = "Total Costo " & Mone.ToString()
        Lreports.lblp1.Text = FormatearTotalesenCantidades(My_Formati(Totales(0), 3, 0))
        Lreports.lblp2.Text = My_Formati(Totales(1), DecTot, 1)
    End Sub

End Class
