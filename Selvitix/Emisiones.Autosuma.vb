' Totals the lines of the db1 grid and writes the results to the form's labels. AutosumaEmisiones
' reads each row's quantity, price, line discount, tax slot and column 27 flag, and adds the line
' amount into one of two sets of buckets. It then applies the global discount and surcharge
' percentages to every bucket and computes tax for slots 1-3. The shared PREPARAsERIAL flag is
' reset and set again on each call. The percentage, IGTF and exchange-rate labels it reads must
' hold current values first, because the totals are derived from them.
Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Recomputes every total from scratch on each call, because all accumulators start at zero
    ''' here, so it can be rerun after any grid edit without carrying old sums.
    ''' </summary>
    Friend Sub AutosumaEmisiones()
        Dim gg As Int16
        Dim nn As Double = 0
        Dim dev1 As Double = 0
        Dim dev2 As Double = 0
        Dim dev3 As Double = 0
        Dim dev4 As Double = 0
        Dim dev5 As Double = 0
        Dim dev6 As Double = 0

        Dim prr As Double = 0
        Dim desc As Double = 0

        Dim ivana1 As Double = 0
        Dim ivana2 As Double = 0
        Dim ivana3 As Double = 0
        Dim costonet As Double = 0
        Dim devol As Double = 0

        Dim prr1a As Double = 0
        Dim prr2a As Double = 0
        Dim prr3a As Double = 0
        Dim preExen As Double = 0

        Dim aExa As Double = 0
        Dim aExb As Double = 0

        Dim recar1 As Double = 0
        Dim recar2 As Double = 0
        Dim recar3 As Double = 0
        Dim recarEx As Double = 0
        Dim recarExa As Double = 0
        Dim recarExb As Double = 0

        Dim descT1 As Double = 0
        Dim descT2 As Double = 0
        Dim descT3 As Double = 0
        Dim descTEx As Double = 0
        Dim preExenDevxIvaa As Double = 0

        Dim prrTdevxivaa1 As Double = 0
        Dim prrTdevxivaa2 As Double = 0
        Dim prrTdevxivaa3 As Double = 0
        Dim preExenDevxIva As Double = 0
        Dim aExcDevxIva As Double = 0

        Dim DColiva1 As Double = 0
        Dim DexNoivas As Double = 0

        Dim puntoMixto As String = ""
        Dim qtyDev As Integer = 0

        Dim igtf1 As Double = 0
        Dim DescIgtf As Double = 0
        Dim cantDesc As Integer = 0
        Dim cantQtyPiezas As Double = 0

        ' Reset before the loop so the flag reflects only the current rows; any row that passes
        ' the check further down sets it again.
        PREPARAsERIAL = False

        For gg = 0 To db1.Rows.Count - 1
            Dim a As Double = 0
            Dim b As Double = 0
            Dim c As Double = 0
            Dim d As Boolean = False
            Dim devin As Double = 0

            ' Non-numeric cells in columns 3, 0, 30 and 16 leave that value at zero, so a blank
            ' row adds nothing to the money buckets.
            If IsNumeric(db1.Item(3, gg).Value) Then
                a = db1.Item(3, gg).Value
            End If
            If IsNumeric(db1.Item(0, gg).Value) Then
                c = db1.Item(0, gg).Value
            End If
            If IsNumeric(db1.Item(30, gg).Value) Then
                devin = db1.Item(30, gg).Value
            End If


            If IsNumeric(db1.Item(16, gg).Value) Then
                b = db1.Item(16, gg).Value
                ' cantDesc counts the lines with a positive line discount, not the size of the
                ' discount.
                If b > 0 Then cantDesc = cantDesc + 1
            End If
            If IsNumeric(db1.Item(38, gg).Value) Then   'qtylineas
                cantQtyPiezas += CDbl(db1.Item(38, gg).Value)
            End If

            ' The line discount is applied to the unit value before it is multiplied by the
            ' quantity, rounding to DecTot at each step: price 100, discount 10 and quantity 3
            ' give 10 off, then 90, then 270.
            Dim toDelPorDescuento As Double = My_Formati(a * b / 100, DecTot, 0)
            a = My_Formati(a - toDelPorDescuento, DecTot, 0) 'descuento
            a = My_Formati(a * c, DecTot, 0)

            ' Column 4 minus the discounted line total builds up the line-discount amount shown in
            ' lbldesprotot; with column 4 at 300 and the 270 above, 30 is added.
            DescIgtf = DescIgtf + My_Formati(CDbl(db1.Item(4, gg).Value) - a, DecTot, 0)

            ' A column 27 value of 1 sends the line to the second set of buckets (ivana1-3,
            ' DColiva1, DexNoivas), which later feeds NetoDev, the tax Cdatos2 and
            ' lblTotalVentaTerceros.
            If Val(db1.Item(27, gg).Value) = 1 Then d = True


            ' The column 5 text picks the slot by matching DevTaxNameSTR 1-4 and 10 in that order,
            ' so the first equal entry wins; any other value, including an empty one, falls into
            ' the dev6/DexNoivas bucket.
            Select Case db1.Item(5, gg).Value
                Case DevTaxNameSTR(1)
                    If d = True Then
                        ivana1 = ivana1 + a
                    Else
                        dev1 = dev1 + a
                    End If


                Case DevTaxNameSTR(2)
                    If d = True Then
                        ivana2 = ivana2 + a
                    Else
                        dev2 = dev2 + a
                    End If


                Case DevTaxNameSTR(3)
                    If d = True Then
                        ivana3 = ivana3 + a
                    Else
                        dev3 = dev3 + a
                    End If


                Case DevTaxNameSTR(4)
                    If d = True Then
                        DColiva1 = DColiva1 + a
                    Else
                        dev4 = dev4 + a
                    End If

                ' Slot 10 ignores the column 27 flag. dev5 shows on lblGastosReemb and counts in
                ' NetoD and totfactura, as the sale's own total counts it.
                Case DevTaxNameSTR(10)
                    dev5 = dev5 + a
                Case Else
                    If d = True Then
                        DexNoivas = DexNoivas + a
                    Else
                        dev6 = dev6 + a
                    End If


            End Select

            ' nn and devol add up the column 0 quantities and the column 30 values, which are
            ' shown later with three decimals.
            nn = nn + c

            Dim precosto As Double = 0
            If IsNumeric(db1.Item(11, gg).Value) Then
                precosto = db1.Item(11, gg).Value
            End If
            ' Cost is column 11 times the quantity, with no line or global discount applied.
            costonet = costonet + (precosto * c)
            devol = devol + devin


            If Val(db1.Item(0, gg).Value) > 1 And Trim(db1.Item(10, gg).Value) <> Nothing Then PREPARAsERIAL = True


            ' Rows whose column 30 equals column 0 are painted light gray, and rows where it
            ' differs and is above zero are painted light coral; all other rows keep their color.
            If db1.Item(0, gg).Value = db1.Item(30, gg).Value Then
                ColorearUnaLinea(db1, gg, Color.LightGray) 'sin devolucion
            Else
                If db1.Item(30, gg).Value > 0 Then ColorearUnaLinea(db1, gg, Color.LightCoral) 'con devolucion


            End If



        Next
        prr = 0
        desc = 0
        lbllaotraMoneda.Text = ""

        If IsContribuyente = True Then lbliva.Text = Iva1 & " %" 'alicuota general


        ' Non-numeric labels leave desc and prr at zero, so the discount and surcharge passes
        ' below change nothing.
        If IsNumeric(lblPorcenDescGlogalFCT.Text) = True Then desc = lblPorcenDescGlogalFCT.Text
        If IsNumeric(lblprr.Text) = True Then prr = lblprr.Text


        ' The global discount is taken from each bucket on its own and rounded per bucket, so the
        ' sum can differ by rounding from the percentage of the grand total.
        prr1a = dev1 * desc / 100
        prr2a = dev2 * desc / 100
        prr3a = dev3 * desc / 100
        preExen = dev4 * desc / 100
        aExb = dev6 * desc / 100
        aExa = dev5 * desc / 100
        descT1 = ivana1 * desc / 100
        descT2 = ivana2 * desc / 100
        descT3 = ivana3 * desc / 100
        descTEx = DColiva1 * desc / 100
        preExenDevxIvaa = DexNoivas * desc / 100

        dev1 = My_Formati(dev1 - prr1a, DecTot, 0)
        dev2 = My_Formati(dev2 - prr2a, DecTot, 0)
        dev3 = My_Formati(dev3 - prr3a, DecTot, 0)
        dev4 = My_Formati(dev4 - preExen, DecTot, 0)
        dev6 = My_Formati(dev6 - aExb, DecTot, 0)
        dev5 = My_Formati(dev5 - aExa, DecTot, 0)
        ivana1 = My_Formati(ivana1 - descT1, DecTot, 0)
        ivana2 = My_Formati(ivana2 - descT2, DecTot, 0)
        ivana3 = My_Formati(ivana3 - descT3, DecTot, 0)
        DColiva1 = My_Formati(DColiva1 - descTEx, DecTot, 0)
        DexNoivas = My_Formati(DexNoivas - preExenDevxIvaa, DecTot, 0)


        ' The surcharge is computed on the amount that was already discounted: a bucket of 1000
        ' with desc 5 becomes 950, and prr 2 then adds 19, giving 969.
        recar1 = dev1 * prr / 100
        recar2 = dev2 * prr / 100
        recar3 = dev3 * prr / 100
        recarEx = dev4 * prr / 100
        recarExb = dev6 * prr / 100
        recarExa = dev5 * prr / 100
        prrTdevxivaa1 = ivana1 * prr / 100
        prrTdevxivaa2 = ivana2 * prr / 100
        prrTdevxivaa3 = ivana3 * prr / 100
        preExenDevxIva = DColiva1 * prr / 100
        aExcDevxIva = DexNoivas * prr / 100

        dev1 = My_Formati(dev1 + recar1, DecTot, 0)
        dev2 = My_Formati(dev2 + recar2, DecTot, 0)
        dev3 = My_Formati(dev3 + recar3, DecTot, 0)
        dev4 = My_Formati(dev4 + recarEx, DecTot, 0)
        dev6 = My_Formati(dev6 + recarExb, DecTot, 0)
        dev5 = My_Formati(dev5 + recarExa, DecTot, 0)
        ivana1 = My_Formati(ivana1 + prrTdevxivaa1, DecTot, 0)
        ivana2 = My_Formati(ivana2 + prrTdevxivaa2, DecTot, 0)
        ivana3 = My_Formati(ivana3 + prrTdevxivaa3, DecTot, 0)
        DColiva1 = My_Formati(DColiva1 + preExenDevxIva, DecTot, 0)
        DexNoivas = My_Formati(DexNoivas + aExcDevxIva, DecTot, 0)

        ' These unrounded sums feed lbldesc and lblrecarga and are added back into the subtotal.
        Dim totDesc As Double = prr1a + prr2a + prr3a + preExen + aExb + aExa
        Dim totDescT As Double = descT1 + descT2 + descT3 + descTEx + preExenDevxIvaa
        Dim totRecar As Double = recar1 + recar2 + recar3 + recarEx + recarExb + recarExa
        Dim totRecarT As Double = prrTdevxivaa1 + prrTdevxivaa2 + prrTdevxivaa3 + preExenDevxIva + aExcDevxIva


        ' Turns the rate into a fraction: 16 formats as "16,00" or "16.00", and with the separator
        ' stripped either gives "0.1600", which Val reads as 0.16. Only slots 1-3 are taxed; the
        ' other buckets carry no tax.
        Dim ivcal1 As Double = My_Formati(dev1 * (Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", ""))), DecTot, 0)
        Dim ivcal2 As Double = My_Formati(dev2 * (Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", ""))), DecTot, 0)
        Dim ivcal3 As Double = My_Formati(dev3 * (Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", ""))), DecTot, 0)
        Dim ivaExa1 As Double = My_Formati(ivana1 * (Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", ""))), DecTot, 0)
        Dim ivaExa2 As Double = My_Formati(ivana2 * (Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", ""))), DecTot, 0)
        Dim ivaExa3 As Double = My_Formati(ivana3 * (Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", ""))), DecTot, 0)

        ' Both net totals come after the global discount and include the surcharge; tax is then
        ' the sum of the three taxed slots for each set.
        Dim NetoD As Double = dev1 + dev2 + dev3 + dev4 + dev6 + dev5
        Dim NetoDev As Double = ivana1 + ivana2 + ivana3 + DColiva1 + DexNoivas
        Dim Cdatos As Double = ivcal1 + ivcal2 + ivcal3
        Dim Cdatos2 As Double = ivaExa1 + ivaExa2 + ivaExa3

        ' Sets the rate label: "Exento" for non-contributors, blank when slots 1-3 carry no tax,
        ' the single rate when only one slot is taxed, and "Var. %" otherwise, which includes the
        ' case of a negative tax amount.
        puntoMixto = "Exento"
        If IsContribuyente = True Then
            If ivcal1 = 0 And ivcal2 = 0 And ivcal3 = 0 Then
                puntoMixto = ""
            ElseIf ivcal1 > 0 And ivcal2 = 0 And ivcal3 = 0 Then
                puntoMixto = Format(Iva1, "00") & " %"
            ElseIf ivcal2 > 0 And ivcal1 = 0 And ivcal3 = 0 Then
                puntoMixto = Format(Iva2, "00") & " %"
            ElseIf ivcal3 > 0 And ivcal1 = 0 And ivcal2 = 0 Then
                puntoMixto = Format(Iva3, "00") & " %"
            Else
                'variados
                puntoMixto = "Var. %"
            End If
        End If

        lbldesc.Text = My_Formati(totDesc + totDescT, DecTot, 1)
        lblrecarga.Text = My_Formati(totRecar + totRecarT, DecTot, 1)

        lbldespro.Text = CStr(cantDesc)
        lbldesprotot.Text = My_Formati(DescIgtf, DecTot, 1)

        lblb1.Text = My_Formati(dev1, DecTot, 1)
        lblb2.Text = My_Formati(dev2, DecTot, 1)
        lblb3.Text = My_Formati(dev3, DecTot, 1)
        lblb4.Text = My_Formati(dev4, DecTot, 1)
        lblex.Text = My_Formati(dev6, DecTot, 1)
        lblGastosReemb.Text = My_Formati(dev5, DecTot, 1)

        lbli1.Text = My_Formati(ivcal1, DecTot, 1)
        lbli2.Text = My_Formati(ivcal2, DecTot, 1)
        lbli3.Text = My_Formati(ivcal3, DecTot, 1)

        lblB1T.Text = My_Formati(ivana1, DecTot, 1)
        lblb2T.Text = My_Formati(ivana2, DecTot, 1)
        lblb3T.Text = My_Formati(ivana3, DecTot, 1)
        lblb4T.Text = My_Formati(DColiva1, DecTot, 1)
        lblexT.Text = My_Formati(DexNoivas, DecTot, 1)


        lbli1T.Text = My_Formati(ivaExa1, DecTot, 1)
        lbli2T.Text = My_Formati(ivaExa2, DecTot, 1)
        lbli3T.Text = My_Formati(ivaExa3, DecTot, 1)

        lbliva.Text = puntoMixto

        lbltotcosto.Text = My_Formati(costonet, DecTot, 1)


        ' The discounts are added back onto the net buckets, so the subtotal is the amount before
        ' the global discount but after the surcharge.
        LBLSUBtotal.Text = My_Formati(NetoD + NetoDev + totDesc + totDescT, DecTot, 1)
        lblimpuestos.Text = My_Formati(Cdatos + Cdatos2, DecTot, 1)
        ' Only the buckets flagged in column 27 and their tax make up this total.
        lblTotalVentaTerceros.Text = My_Formati(NetoDev + Cdatos2, DecTot, 1)

        ' IGTF is computed only when the grid has rows and lbligtf is numeric; a negative lbligtf
        ' is rewritten as its absolute value before DevCalculoTotalIGTF reads it.
        igtf1 = 0
        If db1.RowCount > 0 Then
            If IsNumeric(lbligtf.Text) Then
                If CDbl(lbligtf.Text) < 0 Then lbligtf.Text = My_Formati(Math.Abs(CDbl(lbligtf.Text)), DecTot, 1)
                igtf1 = DevCalculoTotalIGTF(lbligtf.Text)
            End If
        End If


        ' The invoice total is both net bucket sets plus their tax plus the IGTF; with no rows or
        ' a non-numeric lbligtf the IGTF part is zero.
        Dim totfactura As Double = NetoD + Cdatos + NetoDev + Cdatos2 + igtf1


        LblShowIGTF.Text = My_Formati(igtf1, DecTot, 1)
        lblTotalVenta.Text = My_Formati(totfactura, DecTot, 1)

        lblrenglon.Text = CStr(db1.Rows.Count)


        lblrenglon.Tag = qtyDev
        lblQtyPiezas.Text = cantQtyPiezas
        lblqtydevuelto.Text = FormatearTotalesenCantidades(My_Formati(devol, 3, 0))
        lbltotalarticulos1.Text = FormatearTotalesenCantidades(My_Formati(nn, 3, 0))
        ' Both currency conversions read lblTotalVenta, so they must run after it is set above.
        lblhidemone.Text = My_Formati(LTmonedaCH(lblvtasaCambioX.Text, lblTotalVenta.Text, lblmoneda.Text), DecTot, 0)
        If PvpEnOtraMOneda = True Then
            lbllaotraMoneda.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(lblTotalVenta.Text, lbltasacambio1.Text), DecTot, 1)
        End If

    End Sub
End Class
