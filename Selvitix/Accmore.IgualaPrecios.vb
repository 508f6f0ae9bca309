' Provides bulk cost and price editing for the product grid dbchargue, plus a stock check that
' decides whether a product can be deleted. The menu handlers edit no data: each returns when the
' grid is empty, calls limpiarLocal, stores a mode text in lblqueencontre, sometimes opens
' txtfilt1/txtfilt2 for input, and enables timer tlcheck. The two grid functions act on rows whose
' first cell is checked. They rewrite the cost in columns 5/8 and the prices in columns 9, 11, 13,
' 15 and 17, then recompute columns 10 to 18 from the cost with DevPorcent. Column 23 scales
' between the cost and the fifth price.
Partial Public Class Accmore
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the connection opens, the product's quantity columns add up to zero
    ''' or less, and neither RevisarinComb nor RevisarInProduce reports a hit. A failed connection
    ''' or any exception returns False, so an error never marks a product as deletable.
    ''' </summary>
    Friend Function VerivicarSiProductoElimino(ByVal bfind As String) As Boolean
        ' Works on the shared connection CoN and the shared MyCommand/MyAdapter, so it returns
        ' before touching them if the connection cannot be opened.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            VerivicarSiProductoElimino = False : Exit Function
        End If
        Dim Suma As Double
        Dim Den As Short
        ' A fresh table on each call keeps rows from an earlier query on the shared objects out of
        ' Rows(0).
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pden,pexiste,pdeposito1,pdeposito2,pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10,pcomprometido,pproduce,papartado,pinventarioinicial,pentradasx,psalidasx,pajustadox,pproducido,pinproduce FROM productos where pcode=@pcode;"
        ' MyCommand is shared, so an @pcode left from an earlier call would otherwise stay beside
        ' the new one.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@pcode", bfind)
        MyAdapter.SelectCommand = MyCommand
        ' Den starts at 0, so when no product row is found, Den <> 1 still holds and the
        ' combination check runs.
        Den = 0
        Try
            Dim busco As Integer = 0
            MyAdapter.Fill(MyData)
            ' With no matching row, Suma stays 0 and busco stays 0, so a missing product falls
            ' through to the two helper checks instead of failing.
            If MyData.Rows.Count > 0 Then
                ' The columns are added, not checked one by one, so a negative column can cancel a
                ' positive one: pexiste 5 with pajustadox -5 gives 0, which counts as no stock. An
                ' empty field converts through CType and throws, and the Catch then returns False.
                Suma = CDbl(Reemplazardecimales(My_Formati(CType(MyData.Rows(0).Item("pinventarioinicial").ToString, Double), 3))) + CDbl(Reemplazardecimales(My_Formati(CType(MyData.Rows(0).Item("pexiste").ToString, Double), 3))) + CDbl(Reemplazardecimales(My_Formati(CType(MyData.Rows(0).Item("pdeposito1").ToString, Double), 3))) + Reemplazardecimales(My_Formati(CType(MyData.Rows(0).Item("pdeposito2").ToString, Double), 3)) + Reemplazardecimales(My_Formati(CType(MyData.Rows(0).Item("pdeposito3").ToString, Double), 3)) + Reemplazardecimales(My_Formati(CType(MyData.Rows(0).Item("pdeposito4").ToString, Double), 3)) + Reemplazardecimales(My_Formati(CType(MyData.Rows(0).Item("pdeposito5").ToString, Double), 3)) + Reemplazardecimales(My_Formati(CType(MyData.Rows(0).Item("pdeposito6").ToString, Double), 3)) + Reemplazardecimales(My_Formati(CType(MyData.Rows(0).Item("pdeposito7").ToString, Double), 3)) + Reemplazardecimales(My_Formati(CType(MyData.Rows(0).Item("pdeposito8").ToString, Double), 3)) + Reemplazardecimales(My_Formati(CType(MyData.Rows(0).Item("pdeposito9").ToString, Double), 3)) + Reemplazardecimales(My_Formati(CType(MyData.Rows(0).Item("pdeposito10").ToString, Double), 3)) + Reemplazardecimales(My_Formati(CType(MyData.Rows(0).Item("pcomprometido").ToString, Double), 3)) + Reemplazardecimales(My_Formati(CType(MyData.Rows(0).Item("pproduce").ToString, Double), 3)) + Reemplazardecimales(My_Formati(CType(MyData.Rows(0).Item("papartado").ToString, Double), 3)) + Reemplazardecimales(My_Formati(CType(MyData.Rows(0).Item("pentradasx").ToString, Double), 3)) + Reemplazardecimales(My_Formati(CType(MyData.Rows(0).Item("psalidasx").ToString, Double), 3)) + Reemplazardecimales(My_Formati(CType(MyData.Rows(0).Item("pajustadox").ToString, Double), 3)) + Reemplazardecimales(My_Formati(CType(MyData.Rows(0).Item("pproducido").ToString, Double), 3)) + Reemplazardecimales(My_Formati(CType(MyData.Rows(0).Item("pinproduce").ToString, Double), 3))
                ' Val turns an empty or non-numeric pden into 0 instead of throwing.
                Den = CType(Val(MyData.Rows(0).Item("pden").ToString), Short)
                If Suma > 0 Then busco += 1
            End If
            ' The connection is closed before the helper checks, which are called without CoN.
            CN_Close(CoN)
            ' The helpers run only when the stock sum found nothing. Any positive result at any
            ' stage makes busco nonzero and the result False.
            If busco = 0 Then
                ' A pden of exactly 1 skips RevisarinComb. The text "<> 4" is passed to it as
                ' given.
                If Den <> 1 Then
                    If RevisarinComb(bfind, "<> 4") Then busco += 1
                End If
                If RevisarInProduce(bfind) Then busco += 1
            End If
            If busco = 0 Then
                VerivicarSiProductoElimino = True
            Else
                VerivicarSiProductoElimino = False
            End If
        Catch ex As Exception
            ' Closing here as well keeps CoN from staying open when Fill or a conversion throws.
            CN_Close(CoN)
            VerivicarSiProductoElimino = False
        End Try
    End Function
    ''' <summary>
    ''' Sets only the mode text and starts tlcheck. No input box is opened for this mode.
    ''' </summary>
    Private Sub ToolStripMenuItem19_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem19.Click
        If Me.dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Impuestos PP"
        Me.tlcheck.Enabled = True
    End Sub

    Private Sub AjustarPreciosDeCostoAMonedaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuajustacostomonedasx.Click
        If Me.dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "AjustarCostosNoMigrados"
        Me.tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Returns how many checked rows were visited, not how many were changed. The cost is rewritten
    ''' only for rows in currency ab whose cost exceeds the first price.
    ''' </summary>
    Function ReemplazarMonedaensoloCostos(ab As String) As Integer
        Dim neto As String
        Dim imp1 As Double
        Dim ImporteDiv As Double
        Dim ImporteMonto As Double
        Dim PrecioyTasa As Double
        Dim MontoyTasa As Double
        Dim valoriva As Double
        Dim pp1 As Double
        Dim pp2 As Double
        Dim pp3 As Double
        Dim pp4 As Double
        Dim pp5 As Double
        ReemplazarMonedaensoloCostos = 0
        For Each Rw As DataGridViewRow In Me.dbchargue.Rows
            ' Cells(0) holds the row's check mark, and unchecked rows are skipped entirely.
            If Rw.Cells(0).Value Then
                neto = Rw.Cells(3).Value
                ' Only rows already in currency ab go on. The next line writes the same value back
                ' into column 3.
                If neto = ab Then
                    Rw.Cells(3).Value = ab
                    ' Non-numeric entries in columns 5, 6 and 7 are forced to 0 so the CDbl calls
                    ' below cannot throw on them.
                    If Not IsNumeric(Rw.Cells(5).Value) Then Rw.Cells(5).Value = 0
                    ' A zero or negative cost in column 5 is replaced by the value in column 8
                    ' before any comparison.
                    If CDbl(Rw.Cells(5).Value) <= 0 Then Rw.Cells(5).Value = Rw.Cells(8).Value
                    imp1 = CDbl(Rw.Cells(5).Value)
                    If Not IsNumeric(Rw.Cells(6).Value) Then Rw.Cells(6).Value = 0
                    PrecioyTasa = CDbl(Rw.Cells(6).Value)
                    If Not IsNumeric(Rw.Cells(7).Value) Then Rw.Cells(7).Value = 0
                    MontoyTasa = CDbl(Rw.Cells(7).Value)
                    ' Only the first three tax names map to a rate. The fourth name, unknown names
                    ' and YesIva off all give 0, which makes the divisor used below equal to 1.
                    If YesIva Then
                        If Rw.Cells(4).Value = DevTaxNameSTR(1) Then
                            valoriva = Iva1
                        Else
                            If Rw.Cells(4).Value = DevTaxNameSTR(2) Then
                                valoriva = Iva2
                            Else
                                If Rw.Cells(4).Value = DevTaxNameSTR(3) Then
                                    valoriva = Iva3
                                Else
                                    If Rw.Cells(4).Value = DevTaxNameSTR(4) Then
                                        valoriva = 0
                                    Else
                                        valoriva = 0
                                    End If
                                End If
                            End If
                        End If
                    Else
                        valoriva = 0
                    End If
                    ' Going through Format "0.00" and back to Double rounds each price to two
                    ' decimals before it is compared or divided.
                    pp1 = Format(CDbl(Rw.Cells(9).Value), "0.00")
                    pp2 = Format(CDbl(Rw.Cells(11).Value), "0.00")
                    pp3 = Format(CDbl(Rw.Cells(13).Value), "0.00")
                    pp4 = Format(CDbl(Rw.Cells(15).Value), "0.00")
                    pp5 = Format(CDbl(Rw.Cells(17).Value), "0.00")
                    ' The cost conversion and margin recalculation happen only when the cost is
                    ' above the first price. Otherwise the row keeps its values but is still
                    ' counted below.
                    If imp1 > pp1 Then
                        imp1 = PriceInDifMoneyDownS(imp1, DevMonedaValorcambioInternaDBL(ab))
                        ' Columns 6 and 7 are percentages added on top of the converted cost. For
                        ' example, imp1 100 with 10 and 5 gives 10 and 5, for a total of 115
                        ' before rounding.
                        ImporteDiv = My_Formati(imp1 * PrecioyTasa / 100, DecTot, 0)
                        ImporteMonto = My_Formati(imp1 * MontoyTasa / 100, DecTot, 0)
                        PrecioyTasa = My_Formati(imp1 + ImporteDiv + ImporteMonto, DecTot, 0)
                        ' Column 23 scales the total for the fifth price. A total of 115 with
                        ' column 23 at 12 gives 1380.
                        MontoyTasa = PrecioyTasa * CDbl(Rw.Cells(23).Value)
                        Rw.Cells(5).Value = My_Formati(imp1, DecTot, 1)
                        Rw.Cells(8).Value = My_Formati(PrecioyTasa, DecTot, 1)
                        ' The divisor is built as text from the tax rate. For a rate of 16, "16.00"
                        ' or "16,00" loses its dot or comma, and "1." and "1600" give 1.16 under
                        ' either separator; 12.5 gives 1.125, and a rate of 0 gives 1.
                        Dim ValoreG As Double = pp1 / Val("1." & Replace(Replace(Format(valoriva, "00.00"), ",", ""), ".", ""))
                        Rw.Cells(10).Value = My_Formati(DevPorcent(PrecioyTasa, ValoreG), DecTot, 1)
                        ValoreG = pp2 / Val("1." & Replace(Replace(Format(valoriva, "00.00"), ",", ""), ".", ""))
                        Rw.Cells(12).Value = My_Formati(DevPorcent(PrecioyTasa, ValoreG), DecTot, 1)
                        ValoreG = pp3 / Val("1." & Replace(Replace(Format(valoriva, "00.00"), ",", ""), ".", ""))
                        Rw.Cells(14).Value = My_Formati(DevPorcent(PrecioyTasa, ValoreG), DecTot, 1)
                        ValoreG = pp4 / Val("1." & Replace(Replace(Format(valoriva, "00.00"), ",", ""), ".", ""))
                        Rw.Cells(16).Value = My_Formati(DevPorcent(PrecioyTasa, ValoreG), DecTot, 1)
                        ValoreG = pp5 / Val("1." & Replace(Replace(Format(valoriva, "00.00"), ",", ""), ".", ""))
                        ' Only the fifth margin is measured against the scaled total MontoyTasa.
                        ' The first four use PrecioyTasa.
                        Rw.Cells(18).Value = My_Formati(DevPorcent(MontoyTasa, ValoreG), DecTot, 1)
                        ' Margins below zero are shown as 0, so a price under cost shows no
                        ' negative percentage.
                        If CDbl(Rw.Cells(10).Value) < 0 Then Rw.Cells(10).Value = 0
                        If CDbl(Rw.Cells(12).Value) < 0 Then Rw.Cells(12).Value = 0
                        If CDbl(Rw.Cells(14).Value) < 0 Then Rw.Cells(14).Value = 0
                        If CDbl(Rw.Cells(16).Value) < 0 Then Rw.Cells(16).Value = 0
                        If CDbl(Rw.Cells(18).Value) < 0 Then Rw.Cells(18).Value = 0
                    End If
                End If
                ' Counted for every checked row, including rows in another currency and rows whose
                ' cost was not above the first price.
                ReemplazarMonedaensoloCostos = ReemplazarMonedaensoloCostos + 1
            End If
        Next
    End Function
    Private Sub CambiarTipoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CambiarTipoToolStripMenuItem.Click
        If Me.dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Cambiar Unidad de Medida"
        txtfilt1.ReadOnly = False : lblaa1.Text = "<" : lblaa1.Text = "Tipo a Buscar" : txtfilt2.ReadOnly = False : lblaa2.Text = ">" : lblaa2.Text = "Tipo a Reemplazar"
        txtfilt1.Focus() : Me.tlcheck.Enabled = True
    End Sub
    Private Sub chktodos_CheckedChanged(sender As Object, e As EventArgs) Handles chktodos.CheckedChanged
        ' Acting only while the checkbox has focus means that setting Checked from code does not
        ' re-mark every row.
        If Not Me.chktodos.Focused Then Exit Sub
        MarcarlosToditos(Me.chktodos.Checked)
    End Sub
    ''' <summary>
    ''' Writes the given value into column 0 of every row, marked or not, which is the check column
    ''' the grid functions test.
    ''' </summary>
    Sub MarcarlosToditos(ntrue As Boolean)
        Dim i As Integer
        For i = 0 To Me.dbchargue.RowCount - 1
            Me.dbchargue(0, i).Value = ntrue
        Next
    End Sub

    Private Sub AjustarLosCostosPorRecoversióndividirEntreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AjustarLosCostosPorRecoversióndividirEntreToolStripMenuItem.Click
        If Me.dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "AjustarCostoentre"
        ' This mode takes a single value from txtfilt1, and txtfilt2 stays as limpiarLocal left
        ' it.
        txtfilt1.ReadOnly = False : lblaa1.Text = "Valor"
        txtfilt1.Focus() : Me.tlcheck.Enabled = True
    End Sub

    Private Sub DefinirPrecioIgualAOtroPrecioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefinirPrecioIgualAOtroPrecioToolStripMenuItem.Click
        If Me.dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Precio Igual a Precio X"
        ' Each label is assigned twice, so only the second text ("Precio a Igualar", "Precio de
        ' Reemplazo") is shown.
        txtfilt1.ReadOnly = False : lblaa1.Text = "<" : lblaa1.Text = "Precio a Igualar" : txtfilt2.ReadOnly = False : lblaa2.Text = ">" : lblaa2.Text = "Precio de Reemplazo"
        txtfilt1.Focus() : Me.tlcheck.Enabled = True
        MsgBox("Para igualar un precio x por otro precio; debe escribir el numero de precio a igualar por el numero de precio de reemplazo.", MsgBoxStyle.Information, "Igualar Precio X por Precio X")
    End Sub
    ''' <summary>
    ''' Copies price number Epr2 into price slot Epr1 for each checked row, then rewrites all five
    ''' prices and all five margins. The return value counts the checked rows.
    ''' </summary>
    Function IgualaLosPrecios(Epr1 As Short, Epr2 As Short) As Integer
        Dim PrecioMonto As Double
        Dim valoriva As Double
        Dim pp1 As Double
        Dim pp2 As Double
        Dim pp3 As Double
        Dim pp4 As Double
        Dim pp5 As Double
        Dim pmonto As Double
        Dim ValoreGs As Double
        IgualaLosPrecios = 0
        ' The bar's maximum is the grid's row count because the value advances once for every row,
        ' checked or not.
        pb1.Maximum = Me.dbchargue.RowCount : pb1.Value = 0
        For Each Rw As DataGridViewRow In Me.dbchargue.Rows
            If Rw.Cells(0).Value Then
                If YesIva Then
                    If Rw.Cells(4).Value = DevTaxNameSTR(1) Then
                        valoriva = Iva1
                    Else
                        If Rw.Cells(4).Value = DevTaxNameSTR(2) Then
                            valoriva = Iva2
                        Else
                            If Rw.Cells(4).Value = DevTaxNameSTR(3) Then
                                valoriva = Iva3
                            Else
                                If Rw.Cells(4).Value = DevTaxNameSTR(4) Then
                                    valoriva = 0
                                Else
                                    valoriva = 0
                                End If
                            End If
                        End If
                    End If
                Else
                    valoriva = 0
                End If
                ' The cost from column 8 is the base for all five margins. pmonto scales it by
                ' column 23 for the fifth price.
                PrecioMonto = My_Formati(CDbl(Rw.Cells(8).Value), DecTot, 0)
                pmonto = PrecioMonto * CDbl(Rw.Cells(23).Value)
                ' Each price is rounded to two decimals here, so even an unchanged price is
                ' written back rounded.
                pp1 = Format(CDbl(Rw.Cells(9).Value), "0.00")
                pp2 = Format(CDbl(Rw.Cells(11).Value), "0.00")
                pp3 = Format(CDbl(Rw.Cells(13).Value), "0.00")
                pp4 = Format(CDbl(Rw.Cells(15).Value), "0.00")
                pp5 = Format(CDbl(Rw.Cells(17).Value), "0.00")

                ' Prices 1 to 4 share one scale and price 5 is scaled by column 23. Copying from 5
                ' divides and copying into 5 multiplies: Epr1 2 and Epr2 5 with pp5 240 and column
                ' 23 at 12 gives pp2 20.
                If Epr1 = 1 Then
                    If Epr2 = 1 Then
                        ' Equal numbers, or numbers outside 1 to 5, leave the prices as they are,
                        ' but the row is still rewritten and counted.
                        pp1 = pp1
                    ElseIf Epr2 = 2 Then
                        pp1 = pp2
                    ElseIf Epr2 = 3 Then
                        pp1 = pp3
                    ElseIf Epr2 = 4 Then
                        pp1 = pp4
                    ElseIf Epr2 = 5 Then
                        pp1 = pp5 / CDbl(Rw.Cells(23).Value)
                    End If
                ElseIf Epr1 = 2 Then
                    If Epr2 = 1 Then
                        pp2 = pp1
                    ElseIf Epr2 = 2 Then
                        pp2 = pp2
                    ElseIf Epr2 = 3 Then
                        pp2 = pp3
                    ElseIf Epr2 = 4 Then
                        pp2 = pp4
                    ElseIf Epr2 = 5 Then
                        pp2 = pp5 / CDbl(Rw.Cells(23).Value)
                    End If
                ElseIf Epr1 = 3 Then
                    If Epr2 = 1 Then
                        pp3 = pp1
                    ElseIf Epr2 = 2 Then
                        pp3 = pp2
                    ElseIf Epr2 = 3 Then
                        pp3 = pp3
                    ElseIf Epr2 = 4 Then
                        pp3 = pp4
                    ElseIf Epr2 = 5 Then
                        pp3 = pp5 / CDbl(Rw.Cells(23).Value)
                    End If
                ElseIf Epr1 = 4 Then
                    If Epr2 = 1 Then
                        pp4 = pp1
                    ElseIf Epr2 = 2 Then
                        pp4 = pp2
                    ElseIf Epr2 = 3 Then
                        pp4 = pp3
                    ElseIf Epr2 = 4 Then
                        pp4 = pp4
                    ElseIf Epr2 = 5 Then
                        pp4 = pp5 / CDbl(Rw.Cells(23).Value)
                    End If
                ElseIf Epr1 = 5 Then
                    If Epr2 = 1 Then
                        pp5 = pp1 * CDbl(Rw.Cells(23).Value)
                    ElseIf Epr2 = 2 Then
                        pp5 = pp2 * CDbl(Rw.Cells(23).Value)
                    ElseIf Epr2 = 3 Then
                        pp5 = pp3 * CDbl(Rw.Cells(23).Value)
                    ElseIf Epr2 = 4 Then
                        pp5 = pp4 * CDbl(Rw.Cells(23).Value)
                    ElseIf Epr2 = 5 Then
                        pp5 = pp5
                    End If
                End If
                ' All five prices are written back, not just the target slot, so every one ends up
                ' formatted by My_Formati with DecTot.
                Rw.Cells(9).Value = My_Formati(pp1, DecTot, 1)
                Rw.Cells(11).Value = My_Formati(pp2, DecTot, 1)
                Rw.Cells(13).Value = My_Formati(pp3, DecTot, 1)
                Rw.Cells(15).Value = My_Formati(pp4, DecTot, 1)
                Rw.Cells(17).Value = My_Formati(pp5, DecTot, 1)
                '======================================================
                ValoreGs = pp1 / Val("1." & Replace(Replace(Format(valoriva, "00.00"), ",", ""), ".", ""))
                Rw.Cells(10).Value = My_Formati(DevPorcent(PrecioMonto, ValoreGs), DecTot, 1)
                ValoreGs = pp2 / Val("1." & Replace(Replace(Format(valoriva, "00.00"), ",", ""), ".", ""))
                Rw.Cells(12).Value = My_Formati(DevPorcent(PrecioMonto, ValoreGs), DecTot, 1)
                ValoreGs = pp3 / Val("1." & Replace(Replace(Format(valoriva, "00.00"), ",", ""), ".", ""))
                Rw.Cells(14).Value = My_Formati(DevPorcent(PrecioMonto, ValoreGs), DecTot, 1)
                ValoreGs = pp4 / Val("1." & Replace(Replace(Format(valoriva, "00.00"), ",", ""), ".", ""))
                Rw.Cells(16).Value = My_Formati(DevPorcent(PrecioMonto, ValoreGs), DecTot, 1)
                ValoreGs = pp5 / Val("1." & Replace(Replace(Format(valoriva, "00.00"), ",", ""), ".", ""))
                ' The fifth margin uses the scaled cost pmonto, matching the column 23 scale of
                ' price 5.
                Rw.Cells(18).Value = My_Formati(DevPorcent(pmonto, ValoreGs), DecTot, 1)

                ' Negative margins are clamped to 0, as in the currency function.
                If CDbl(Rw.Cells(10).Value) < 0 Then Rw.Cells(10).Value = 0
                If CDbl(Rw.Cells(12).Value) < 0 Then Rw.Cells(12).Value = 0
                If CDbl(Rw.Cells(14).Value) < 0 Then Rw.Cells(14).Value = 0
                If CDbl(Rw.Cells(16).Value) < 0 Then Rw.Cells(16).Value = 0
                If CDbl(Rw.Cells(18).Value) < 0 Then Rw.Cells(18).Value = 0
                IgualaLosPrecios = IgualaLosPrecios + 1
            End If
            ' Advanced for every row, including unchecked ones, so the bar tracks rows visited,
            ' not rows changed.
            pb1.Value += 1
        Next
        ' Setting the bar to Maximum at the end leaves it full even if the row count changed
        ' during the loop.
        pb1.Value = pb1.Maximum
    End Function
    Private Sub MnuGanSobreGan_Click(sender As Object, e As EventArgs) Handles MnuGanSobreGan.Click
        If Me.dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Aumentar monto a % de Ganancia - todos los precios"
        ' The first label text is overwritten, so the prompt about the amount to add to the margin
        ' is what the user sees in front of txtfilt1.
        txtfilt1.ReadOnly = False : lblaa1.Text = "%" : lblaa1.Text = "Escriba el monto a sumar a ganancia"
        txtfilt1.Focus() : Me.tlcheck.Enabled = True
    End Sub
    Private Sub txtfilt2_Click(sender As Object, e As EventArgs) Handles txtfilt2.Click

    End Sub
End Class
