' Sums the rows loaded in the Lreports grid (Dbh) for four report layouts and writes captions and
' totals into its paired lbl/lblp labels. Each routine returns at once when the grid has no rows.
' Otherwise it calls BorrarAqui before summing, so it must run after the grid is filled. Cells
' that fail IsNumeric add nothing to a total. Columns are addressed through the CNLREP or
' CNLREPPSAL indices.
Partial Public Class ReportsAll


#Region "Suma Tots"


    Private Sub SumarRepLotes()
        If Lreports.Dbh.RowCount = 0 Then Return
        Dim Con As Integer
        ' Slot 0 holds all stock, slots 1–3 hold row counts per status, and slots 4–6 hold stock
        ' per status.
        Dim Tots(10) As Double
        Lreports.BorrarAqui()
        For Con = 0 To Lreports.Dbh.Rows.Count - 1
            ' PXP is reset for each row. A row with a non-numeric stot still counts toward its
            ' status but adds 0 stock; for example, a "Vencido" row with a blank stot raises
            ' Tots(3) by 1 and Tots(6) by 0.
            Dim PXP As Double = 0
            If IsNumeric(Lreports.Dbh(CNLREP.stot, Con).Value) Then
                PXP = Lreports.Dbh(CNLREP.stot, Con).Value
                Tots(0) += PXP
            End If

            ' The status match is an exact string comparison. A row matching none of the three
            ' statuses is counted in lblp1 but in no status count, so lblp2–lblp4 can add up to
            ' less than lblp1.
            If Lreports.Dbh(CNLREP.Estatus, Con).Value = "Correcto" Then
                Tots(1) += 1
                Tots(4) += PXP
            End If
            If Lreports.Dbh(CNLREP.Estatus, Con).Value = "Por Vencer" Then
                Tots(2) += 1
                Tots(5) += PXP
            End If
            If Lreports.Dbh(CNLREP.Estatus, Con).Value = "Vencido" Then
                Tots(3) += 1
                Tots(6) += PXP
            End If

        Next
        Lreports.lbl1.Text = "Lotes Listados"
        Lreports.lbl2.Text = "Lotes Correctos "
        Lreports.lbl3.Text = "Lotes por Vencer"
        Lreports.lbl4.Text = "Lotes Vencidos"

        Lreports.lbl6.Text = "Existencias Totales"
        Lreports.lbl7.Text = "Existencias Correctas "
        Lreports.lbl8.Text = "Existencias por Vencer"
        Lreports.lbl9.Text = "Existencias Vencidas"

        ' This is the row count rather than a sum, so every row is included whatever its status.
        Lreports.lblp1.Text = Lreports.Dbh.Rows.Count
        Lreports.lblp2.Text = Tots(1)
        Lreports.lblp3.Text = Tots(2)
        Lreports.lblp4.Text = Tots(3)

        ' The stock totals are assigned as raw Doubles, without My_Formati or DecTot.
        Lreports.lblp6.Text = Tots(0)
        Lreports.lblp7.Text = Tots(4)
        Lreports.lblp8.Text = Tots(5)
        Lreports.lblp9.Text = Tots(6)

    End Sub


    Private Sub SumaRepGerencValorizado()
        If Lreports.Dbh.RowCount = 0 Then Return
        Dim Con As Integer

        Dim Tots(8) As Double
        Lreports.BorrarAqui()
        For Con = 0 To Lreports.Dbh.Rows.Count - 1
            ' The stot and stot2 totals are summed independently and are captioned as Mone and
            ' Monex1 amounts below.
            If IsNumeric(Lreports.Dbh(CNLREP.stot, Con).Value) Then
                Tots(0) += Lreports.Dbh(CNLREP.stot, Con).Value
            End If
            If IsNumeric(Lreports.Dbh(CNLREP.stot2, Con).Value) Then
                Tots(1) += Lreports.Dbh(CNLREP.stot2, Con).Value
            End If

        Next
        Lreports.lblmor.Text = ""
        Lreports.lbl1.Text = "Productos Listados"

        Lreports.lbl2.Text = "Total en " & Mone.ToString
        Lreports.lbl3.Text = "Total en " & Monex1.ToString

        Lreports.lblp1.Text = Lreports.Dbh.Rows.Count
        Lreports.lblp2.Text = My_Formati(Tots(0), DecTot, 1)
        Lreports.lblp3.Text = My_Formati(Tots(1), DecTot, 1)

    End Sub


    Private Sub SumaRepClientesAll()
        If Lreports.Dbh.RowCount = 0 Then Return
        Dim Con As Integer

        Dim Tots(4) As Double
        Lreports.BorrarAqui()
        For Con = 0 To Lreports.Dbh.Rows.Count - 1
            If IsNumeric(Lreports.Dbh(CNLREP.stot, Con).Value) Then
                Tots(0) += Lreports.Dbh(CNLREP.stot, Con).Value
            End If
            If IsNumeric(Lreports.Dbh(CNLREP.stot2, Con).Value) Then
                Tots(1) += Lreports.Dbh(CNLREP.stot2, Con).Value
            End If
        Next


        ' The Monex1 and Monex2 captions and values are written only when that currency's text is
        ' non-empty. Otherwise this routine leaves those labels untouched.
        Lreports.lbl1.Text = "Total Saldo a Favor " & Mone.ToString
        If Monex1.ToString <> "" Then
            Lreports.lbl2.Text = "Total Saldo a Favor " & Monex1.ToString
        End If
        If Monex2.ToString <> "" Then
            Lreports.lbl3.Text = "Total Saldo a Favor " & Monex2.ToString
        End If

        Lreports.lbl4.Text = "Total Deuda " & Mone.ToString
        If Monex1.ToString <> "" Then
            Lreports.lbl5.Text = "Total Deuda " & Monex1.ToString
        End If

        If Monex2.ToString <> "" Then
            Lreports.lbl6.Text = "Total Deuda " & Monex2.ToString
        End If

        ' The favour balance (stot) is shown in Mone. The same total is then converted for each
        ' extra currency through PriceInDifMoneyDownS, using the rate returned by
        ' DevMonedaValorcambioDeCobroDBL.
        Lreports.lblp1.Text = My_Formati(Tots(0), DecTot, 1)
        If Monex1.ToString <> "" Then
            Lreports.lblp2.Text = My_Formati(PriceInDifMoneyDownS(Tots(0), DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 1)
        End If
        If Monex2.ToString <> "" Then
            Lreports.lblp3.Text = My_Formati(PriceInDifMoneyDownS(Tots(0), DevMonedaValorcambioDeCobroDBL(Monex2.ToString)), DecTot, 1)
        End If


        ' The debt total (stot2) is converted in the same way as the favour balance.
        Lreports.lblp4.Text = My_Formati(Tots(1), DecTot, 1)
        If Monex1.ToString <> "" Then
            Lreports.lblp5.Text = My_Formati(PriceInDifMoneyDownS(Tots(1), DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 1)
        End If
        If Monex2.ToString <> "" Then
            Lreports.lblp6.Text = My_Formati(PriceInDifMoneyDownS(Tots(1), DevMonedaValorcambioDeCobroDBL(Monex2.ToString)), DecTot, 1)
        End If

    End Sub

    ''' <summary>
    ''' Nmonedax only names the currency in the sales caption. tqty sums quantities and tsel sums
    ''' sold amounts.
    ''' </summary>
    Private Sub SumaRepProdgetsSeals(Nmonedax As String)
        If Lreports.Dbh.RowCount = 0 Then Return
        Dim Con As Integer

        Dim Tots(4) As Double
        Lreports.BorrarAqui()
        For Con = 0 To Lreports.Dbh.Rows.Count - 1
            If IsNumeric(Lreports.Dbh(CNLREPPSAL.tqty, Con).Value) Then
                Tots(0) += Lreports.Dbh(CNLREPPSAL.tqty, Con).Value
            End If
            If IsNumeric(Lreports.Dbh(CNLREPPSAL.tsel, Con).Value) Then
                Tots(1) += Lreports.Dbh(CNLREPPSAL.tsel, Con).Value
            End If
        Next


        ' The quantity total is shown unformatted, while the sold amount is formatted with DecTot.
        Lreports.lblp1.Text = Tots(0)
        Lreports.lbl1.Text = "Total Salidas "


        Lreports.lbl2.Text = "Total Vendido " & Nmonedax
        Lreports.lblp2.Text = My_Formati(Tots(1), DecTot, 1)


    End Sub

#End Region


End Class
