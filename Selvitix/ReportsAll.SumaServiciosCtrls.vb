' Each routine totals numeric columns of the report grid `Lreports.Dbh`, clears the totals area
' with `BorrarAqui`, then writes captions into the `lblN` labels and formatted totals into the
' matching `lblpN` labels. Cells that fail `IsNumeric` are skipped, so blank or text cells add
' nothing. Each routine exits at once on an empty grid, leaving the previous labels untouched.
Imports System.Data.SqlClient
Imports System.Web.Script.Serialization
Partial Public Class ReportsAll

    ''' <summary>
    ''' Rows whose column 7 equals 1 are summed as returned ("Devuelto") into Tot(3..5); every other
    ''' row is summed as outgoing into Tot(0..2). Within each group, columns 4, 5 and 6 feed the
    ''' quantity, gross and tax totals in that order.
    ''' </summary>
    Private Sub SumaServiciosCTRLS()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim A As Integer
        Dim Tot(7) As Double
        Lreports.BorrarAqui()

        For A = 0 To Lreports.Dbh.Rows.Count - 1
            ' `Val` gives 0 for an empty or non-numeric cell, so such a row falls into the
            ' not-finished branch.
            If Val(Lreports.Dbh.Item(7, A).Value) = 1 Then
                If IsNumeric(Lreports.Dbh.Item(4, A).Value) Then Tot(3) += Lreports.Dbh.Item(4, A).Value
                If IsNumeric(Lreports.Dbh.Item(5, A).Value) Then Tot(4) += Lreports.Dbh.Item(5, A).Value
                If IsNumeric(Lreports.Dbh.Item(6, A).Value) Then Tot(5) += Lreports.Dbh.Item(6, A).Value
            Else 'No terminadas
                If IsNumeric(Lreports.Dbh.Item(4, A).Value) Then Tot(0) += Lreports.Dbh.Item(4, A).Value
                If IsNumeric(Lreports.Dbh.Item(5, A).Value) Then Tot(1) += Lreports.Dbh.Item(5, A).Value
                If IsNumeric(Lreports.Dbh.Item(6, A).Value) Then Tot(2) += Lreports.Dbh.Item(6, A).Value
            End If

        Next
        Lreports.lbl1.Text = "Salidas"
        Lreports.lbl2.Text = "Total Bruto " & Mone.ToString
        Lreports.lbl3.Text = "Total " & IVApais.ToString & " " & Mone.ToString
        Lreports.lbl4.Text = ""
        Lreports.lbl5.Text = "Devuelto"
        Lreports.lbl6.Text = "Total Bruto " & Mone.ToString
        Lreports.lbl7.Text = "Total " & IVApais.ToString & " " & Mone.ToString
        Lreports.lbl16.Text = "Tot. Salidas"
        Lreports.lbl17.Text = "Total Bruto " & Mone.ToString
        Lreports.lbl18.Text = "Total " & IVApais.ToString & " " & Mone.ToString

        ' Quantities are shown with 3 decimals, while money uses `DecTot`.
        Lreports.lblp1.Text = My_Formati(Tot(0), 3, 1)
        Lreports.lblp2.Text = My_Formati(Tot(1), DecTot, 1)
        Lreports.lblp3.Text = My_Formati(Tot(2), DecTot, 1)
        Lreports.lblp4.Text = ""
        Lreports.lblp5.Text = My_Formati(Tot(3), 3, 1)
        Lreports.lblp6.Text = My_Formati(Tot(4), DecTot, 1)
        Lreports.lblp7.Text = My_Formati(Tot(5), DecTot, 1)
        ' Net outgoing equals outgoing minus returned. For example, rows with column 4 values of 5
        ' (column 7 = 0) and 2 (column 7 = 1) show 3.
        Lreports.lblp16.Text = My_Formati(Tot(0) - Tot(3), 3, 1)
        Lreports.lblp17.Text = My_Formati(Tot(1) - Tot(4), DecTot, 1)
        Lreports.lblp18.Text = My_Formati(Tot(2) - Tot(5), DecTot, 1)
    End Sub

    ''' <summary>
    ''' Sums column 2 as a quantity and column 6 as a currency total across all rows, with no
    ''' filtering.
    ''' </summary>
    Private Sub SumaConsPropios()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim A As Integer
        Dim Tot(18) As Double
        Lreports.BorrarAqui()

        For A = 0 To Lreports.Dbh.Rows.Count - 1
            If IsNumeric(Lreports.Dbh.Item(2, A).Value) Then
                Tot(0) = Tot(0) + Lreports.Dbh.Item(2, A).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(6, A).Value) Then
                Tot(1) = Tot(1) + Lreports.Dbh.Item(6, A).Value
            End If
        Next
        Lreports.lbl1.Text = "Cantidades"
        Lreports.lbl2.Text = "Total " & Mone.ToString

        ' The quantity total is formatted with 3 decimals before it passes through
        ' `FormatearTotalesenCantidades`.
        Lreports.lblp1.Text = FormatearTotalesenCantidades(My_Formati(Tot(0), 3, 0))
        Lreports.lblp2.Text = My_Formati(Tot(1), DecTot, 1)

    End Sub

    ''' <summary>
    ''' Sums the opening, incoming, outgoing, current, checked and discrepancy columns, and counts
    ''' and highlights rows with a discrepancy.
    ''' </summary>
    Private Sub SumaAuditoriaExis()
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Dim A As Integer
        Dim Tot(8) As Double
        Lreports.BorrarAqui()

        For A = 0 To Lreports.Dbh.Rows.Count - 1
            If Lreports.Dbh.Item(3, A).Value <> DevUniMedidaStr(0) Then
                Tot(0) += 1
            End If
            If IsNumeric(Lreports.Dbh.Item(4, A).Value) Then
                Tot(1) += Lreports.Dbh.Item(4, A).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(7, A).Value) Then
                Tot(2) += Lreports.Dbh.Item(7, A).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(12, A).Value) Then
                Tot(3) += Lreports.Dbh.Item(12, A).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(18, A).Value) Then
                Tot(4) += Lreports.Dbh.Item(18, A).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(19, A).Value) Then
                Tot(5) += Lreports.Dbh.Item(19, A).Value
            End If
            If IsNumeric(Lreports.Dbh.Item(20, A).Value) Then
                Tot(6) += Lreports.Dbh.Item(20, A).Value
                ' A nonzero column 20, positive or negative, counts as one incidence and tints the
                ' row light pink; a zero value stays uncoloured.
                If Lreports.Dbh.Item(20, A).Value > 0 Or Lreports.Dbh.Item(20, A).Value < 0 Then
                    Tot(7) += 1
                    ColorearUnaLinea(Lreports.Dbh, A, Drawing.Color.LightPink)
                End If
            End If
        Next

        ' Totals show 0 decimals only when every row's column 3 matches `DevUniMedidaStr(0)`; a
        ' single differing row switches them to 3.
        Dim DecLoc As Integer
        DecLoc = 0
        If Tot(0) > 0 Then DecLoc = 3
        Lreports.lbl1.Text = "Exist.Inicial"
        Lreports.lbl2.Text = "Total Ingresos"
        Lreports.lbl3.Text = "Total Salidas"
        Lreports.lbl4.Text = "T.Exist.Actual"
        Lreports.lbl5.Text = "T.Exist.Comprobada"
        Lreports.lbl6.Text = "T.Fallido"
        Lreports.lbl8.Text = "Incidencias"

        Lreports.lblp1.Text = My_Formati(Tot(1), DecLoc, 1)
        Lreports.lblp2.Text = My_Formati(Tot(2), DecLoc, 1)
        Lreports.lblp3.Text = My_Formati(Tot(3), DecLoc, 1)
        Lreports.lblp4.Text = My_Formati(Tot(4), DecLoc, 1)
        Lreports.lblp5.Text = My_Formati(Tot(5), DecLoc, 1)
        Lreports.lblp6.Text = My_Formati(Tot(6), DecLoc, 1)
        ' The incidence count is shown without `My_Formati` formatting.
        Lreports.lblp8.Text = Tot(7)
    End Sub


End Class
