' Prints one page of a quotation from a PrintPage event, drawing with GDI+ onto ev.Graphics, so it
' runs once for each printed page. Layout comes from Plt_Opciones: some entries switch sections or
' columns on, and others give X positions, font sizes or counts of blank lines. Each page draws
' the header through TituloFactura, a boxed client block, a column heading row, the watermark and
' as many rows of the Objtt grid as fit. The class fields ItemsImpresos, ItemsActuales, Cory and
' CorX carry state from one page call to the next. If the rows run out, the page also prints the
' totals, words and barcode, resets that state and ends the job. Otherwise it sets HasMorePages,
' and the next call resumes at the next unprinted row.
Partial Public Class Facturacion

    Private Sub ElpresuPuestoB(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim Tt As New System.Drawing.StringFormat()
        Dim Titulos1 As New Font("Arial", 8, FontStyle.Bold)
        ' Header line height is the header font size plus 8. For example, option 47 = 9 gives 17
        ' pixels between header lines.
        Dim Altolin As Integer = Plt_Opciones(47) + 8
        ' Item row height is the item font size (option 48) plus 7. It is used for every
        ' description, lot and padding row in the table.
        Dim AltolinC As Integer = Plt_Opciones(48) + 7
        Dim sfx As New StringFormat(StringFormatFlags.NoClip)
        sfx.Alignment = StringAlignment.Near
        ' Any X passed together with Tt is the right edge of the text. Labels drawn at column 22 +
        ' 75 therefore end there, and values drawn from column 22 + 80 leave a 5 pixel gap after
        ' them.
        Tt.Alignment = StringAlignment.Far
        ' The page starts option 17 blank lines of 20 pixels each from the top. For example,
        ' option 17 = 3 starts at Y 60.
        Cory = Plt_Opciones(17) * 20
        ' CorX is the left edge of every box on the page. The right edge is always
        ' MarginBounds.Width + 140, so box widths are computed as that minus CorX.
        CorX = ev.MarginBounds.Left - 70
        ' TituloFactura draws the company header and returns the Y where the next content must
        ' start, so Cory continues from that value.
        Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, Microsoft.VisualBasic.Val(Plt_Opciones(9)), Microsoft.VisualBasic.Val(Plt_Opciones(40)), Microsoft.VisualBasic.Val(Plt_Opciones(41)), Microsoft.VisualBasic.Val(Plt_Opciones(44)))
        If Plt_Opciones(8) = 1 Then
            Cory += Altolin
            Titulos1 = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString("Presupuesto " & PedNum1, Titulos1, Brushes.Black, Plt_Opciones(23), Cory, Tt)
        End If
        Cory += Altolin
        Titulos1 = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ev.Graphics.DrawString("Fecha: " & FechaEmite1.ToString, Titulos1, Brushes.Black, Plt_Opciones(23), Cory, Tt)
        Cory += Altolin
        ' Keeps the top of the client block so the gray frame drawn after it can enclose all its
        ' lines.
        Dim Cory1 As Integer = Cory
        Cory += 2
        ev.Graphics.DrawString(ClienteSTR.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 75, Cory, Tt)
        ev.Graphics.DrawString(Clinti1.ToString, New Font("Arial", Plt_Opciones(47) + 1, FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 80, Cory)
        Cory += 15
        ev.Graphics.DrawString(IDpais.ToString, New Font("Arial", CSng(Microsoft.VisualBasic.Val(Plt_Opciones(47)) + 3), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 75, Cory, Tt)
        ev.Graphics.DrawString(Cii1.ToString, New Font("Arial", Plt_Opciones(47) + 1, FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80, Cory)
        If vendedor1.ToString <> Nothing Then
            ev.Graphics.DrawString("Vendedor:", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 325, Cory, Tt)
            ev.Graphics.DrawString(vendedor1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 330, Cory)
        End If
        Cory += 19
        ev.Graphics.DrawString("Dirección:", New Font("Arial", CSng(Microsoft.VisualBasic.Val(Plt_Opciones(47)) - 1), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 75, Cory, Tt)
        ' The address is laid out in a rectangle that runs from the value column to the X in
        ' option 23, so long text wraps at that width. The height is twice the font size, and with
        ' NoClip any wrapped text beyond that height is still drawn.
        Dim rectF1 As New Rectangle(Plt_Opciones(22) + 80, Cory, Microsoft.VisualBasic.Val(Plt_Opciones(23)) - Microsoft.VisualBasic.Val(Plt_Opciones(22) + 80), Microsoft.VisualBasic.Val(Plt_Opciones(47)) * 2)
        ev.Graphics.DrawString(Diri1.ToString, New Font("Arial", CSng(Microsoft.VisualBasic.Val(Plt_Opciones(47)) - 1), FontStyle.Regular), Brushes.Black, rectF1, sfx)
        Cory += 20
        ev.Graphics.DrawString("Teléfono:", New Font("Arial", CSng(Microsoft.VisualBasic.Val(Plt_Opciones(47)) - 1), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 75, Cory, Tt)
        ev.Graphics.DrawString(Tili1.ToString, New Font("Arial", CSng(Microsoft.VisualBasic.Val(Plt_Opciones(47)) - 1), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80, Cory)
        Cory += 5
        ' The client box always has a fixed height of 70, whatever the address length or whether
        ' the seller line is present.
        Dim Altor As Integer = 70
        Dim myPen As Pen = New Pen(System.Drawing.Color.Gray, 1)
        ev.Graphics.DrawRectangle(myPen, CorX, Cory1, ev.MarginBounds.Width + 140 - CorX, Altor)
        ' The gap between the client box and the table is option 18 header lines.
        Cory += (Altolin * Plt_Opciones(18))
        ' From here, Cory1 marks the top of the heading row for its frame.
        Cory1 = Cory
        Titulos1 = New Font("Arial", Plt_Opciones(48), FontStyle.Bold)
        ev.Graphics.DrawString("Cantidad", Titulos1, Brushes.Black, Plt_Opciones(33), Cory, Tt)
        If Plt_Opciones(27) = 1 Then ev.Graphics.DrawString("Código", Titulos1, Brushes.Black, Plt_Opciones(34), Cory)
        ev.Graphics.DrawString("Descripción", Titulos1, Brushes.Black, Plt_Opciones(35), Cory)
        If Plt_Opciones(29) = 1 Then
            ev.Graphics.DrawString(GarantiaCampo.ToString, Titulos1, Brushes.Black, Plt_Opciones(36), Cory)
        End If
        If Plt_Opciones(30) = 1 Then
            ev.Graphics.DrawString("Precio " & MonedaSe.ToString, Titulos1, Brushes.Black, Plt_Opciones(37), Cory, Tt)
        End If
        If Plt_Opciones(50) = 1 Then
            ev.Graphics.DrawString("Descuento", Titulos1, Brushes.Black, Plt_Opciones(51), Cory, Tt)
        End If
        ' The two extra price columns appear only when the document currency MonedaSe matches
        ' Mone. The same test guards the per-row values further down, so headings and values stay
        ' aligned.
        If MonedaSe.ToString = Mone.ToString Then
            If Plt_Opciones(12) = 1 Then
                ev.Graphics.DrawString("Precio " & Monex1.ToString, Titulos1, Brushes.Black, Plt_Opciones(14), Cory, Tt)
            End If
            If Plt_Opciones(13) = 1 Then
                ev.Graphics.DrawString("Precio " & Monex2.ToString, Titulos1, Brushes.Black, Plt_Opciones(15), Cory, Tt)
            End If
        End If
        If Plt_Opciones(31) = 1 Then
            ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, Titulos1, Brushes.Black, Plt_Opciones(38), Cory, Tt)
        End If
        If Plt_Opciones(32) = 1 Then
            ev.Graphics.DrawString(IVApais.ToString, Titulos1, Brushes.Black, Plt_Opciones(39), Cory, Tt)
        End If
        Altor = Altolin + 5
        ' The heading frame starts 5 pixels above the text so the text sits inside it.
        ev.Graphics.DrawRectangle(myPen, CorX, Cory1 - 5, ev.MarginBounds.Width + 140 - CorX, Altor)
        Dim LineaHorizontal As New Pen(System.Drawing.Color.Gray, 2)
        Cory += 20
        ' Cory1 now marks the top of the item rows, which the frames and lines drawn after the
        ' loop use.
        Cory1 = Cory
        ' The watermark is drawn before the rows at a fixed spot, (70, 500), in light gray, so the
        ' item text prints over it.
        Dim rectF22 As New Rectangle(70, 500, ev.MarginBounds.Width + 100, 50)
        ev.Graphics.DrawString("PRESUPUESTO NO VÁLIDO COMO FACTURA - SIN DERECHO A CREDITO FISCAL", New Font("Arial", 20, FontStyle.Bold), Brushes.LightGray, rectF22, sfx)
        Dim AcuAlto1 As Integer = 0
        ' ItemsActuales counts lines used on this page, including wrapped descriptions and lot
        ' lines, and MaxItems is how many fit. ItemsImpresos is the Objtt row index and runs on
        ' across pages.
        While ItemsActuales < MaxItems
            ' Rows 0 to MaximoTotal are printed, and the loop stops once the index passes that
            ' last row. The test at the end of the loop body relies on the same condition to
            ' detect the final page.
            If ItemsImpresos > MaximoTotal Then Exit While
            Titulos1 = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
            ' Rows with a quantity of 0 or less print no quantity, price, subtotal or tax, only
            ' their description. This lets plain text rows sit inside the table.
            If Objtt(0, ItemsImpresos).Value > 0 Then
                Dim Valor2 As String = ""
                ' With option 49 on, a unit text follows the quantity, taken from column 7. Column
                ' 9 is used instead when column 10 is greater than 1.
                If Plt_Opciones(49) = 1 Then
                    Valor2 = "  " & Objtt(7, ItemsImpresos).Value
                    If Microsoft.VisualBasic.Val(Objtt(10, ItemsImpresos).Value) > 1 Then
                        Valor2 = "  " & Objtt(9, ItemsImpresos).Value
                    End If
                End If
                ev.Graphics.DrawString(Objtt(0, ItemsImpresos).Value & Valor2, Titulos1, Brushes.Black, Plt_Opciones(33), Cory, Tt)
            End If
            If Plt_Opciones(27) = 1 Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Objtt(1, ItemsImpresos).Value, 15), Titulos1, Brushes.Black, Plt_Opciones(34), Cory)
            End If
            Dim Lotes As String = ""
            If Plt_Opciones(10) = 1 Then
                If Objtt(14, ItemsImpresos).Value <> "" And Objtt(15, ItemsImpresos).Value <> "" Then
                    Lotes = "Lote # " & Objtt(14, ItemsImpresos).Value & "-" & Objtt(15, ItemsImpresos).Value
                End If
            End If
            Dim Pieza1 As String = ""
            If Not Ltrue And LdemoX <> 2 Then
                Pieza1 = "VERSIÓN DEMOSTRATIVA "
            End If
            Dim ValorDes As String = Pieza1 & Objtt(2, ItemsImpresos).Value
            ' The first description line is cut to option 42 characters, and "total"/"TOTAL" are
            ' replaced in it. A longer text gets one more line. For example, with option 42 = 40
            ' and 95 characters, characters 41 to 80 go on the second line and the rest is not
            ' printed. That extra line also counts against page capacity.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(ValorDes.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42)), Titulos1, Brushes.Black, Plt_Opciones(35), Cory)
            If ValorDes.Length > Plt_Opciones(42) Then
                ItemsActuales += 1
                Cory += AltolinC
                ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(ValorDes, Plt_Opciones(42) + 1, Plt_Opciones(42)), Titulos1, Brushes.Black, Plt_Opciones(35), Cory)
            End If
            If Plt_Opciones(29) = 1 Then
                ev.Graphics.DrawString(Objtt(11, ItemsImpresos).Value, Titulos1, Brushes.Black, Plt_Opciones(36), Cory)
            End If
            ' Price comes from column 4 and the subtotal from column 5. Both are replaced below
            ' when a line discount applies.
            If Objtt(0, ItemsImpresos).Value > 0 Then
                Dim Precio As Double = Objtt(4, ItemsImpresos).Value
                Dim MontoUnitDespuesDesc As Double = Precio
                Dim ValSubtotal As Double = Objtt(5, ItemsImpresos).Value
                If Plt_Opciones(30) = 1 Then
                    ev.Graphics.DrawString(My_Formati(Precio, DecTot, 1), Titulos1, Brushes.Black, Plt_Opciones(37), Cory, Tt)
                End If
                If IsNumeric(Objtt(16, ItemsImpresos).Value) Then
                    ' A line discount recomputes the unit price and the subtotal. For example,
                    ' price 100, discount 15 and quantity 3 give a unit price of 85 and a subtotal
                    ' of 255. The percentage and net price are drawn in a smaller font, half of
                    ' option 48 plus 2.
                    If Plt_Opciones(50) = 1 And Objtt(16, ItemsImpresos).Value > 0 Then
                        Dim Des As Double = Objtt(16, ItemsImpresos).Value
                        Dim TotalDesc As Double = My_Formati(Precio * Des / 100, DecTot, 0)
                        MontoUnitDespuesDesc = My_Formati(Precio - TotalDesc, DecTot, 0)
                        Dim ValDes As String = My_Formati(Objtt(16, ItemsImpresos).Value, DecTot, 1) & "%   " & My_Formati(MontoUnitDespuesDesc, DecTot, 1)
                        ValSubtotal = My_Formati(MontoUnitDespuesDesc * Objtt(0, ItemsImpresos).Value, DecTot, 0)
                        ' This smaller font is still active for the foreign price columns just
                        ' below. It is reset to the normal size before the subtotal.
                        Titulos1 = New Font("Arial", CInt(Microsoft.VisualBasic.Val(Plt_Opciones(48)) / 2) + 2, FontStyle.Regular)
                        ev.Graphics.DrawString(ValDes, Titulos1, Brushes.Black, Plt_Opciones(51), Cory, Tt)
                    End If
                End If
                ' Foreign prices are converted from the discounted unit price, using each
                ' currency's collection rate from DevMonedaValorcambioDeCobroDBL.
                If MonedaSe.ToString = Mone.ToString Then
                    If Plt_Opciones(12) = 1 Then
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString()), MontoUnitDespuesDesc, Monex1.ToString()), DecTot, 1), Titulos1, Brushes.Black, Plt_Opciones(14), Cory, Tt)
                    End If
                    If Plt_Opciones(13) = 1 Then
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString()), MontoUnitDespuesDesc, Monex2.ToString()), DecTot, 1), Titulos1, Brushes.Black, Plt_Opciones(15), Cory, Tt)
                    End If
                End If
                Titulos1 = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
                If Plt_Opciones(31) = 1 Then
                    ev.Graphics.DrawString(My_Formati(ValSubtotal, DecTot, 1), Titulos1, Brushes.Black, Plt_Opciones(38), Cory, Tt)
                End If
            End If
            If Plt_Opciones(32) = 1 Then
                If Objtt(0, ItemsImpresos).Value > 0 Then
                    ' The tax rate comes from DevTaxNowValorDbl for the row's column 5 value. A
                    ' rate of 0 is shown as "(E)".
                    Dim Aliva As Double = DevTaxNowValorDbl(Objtt(5, ItemsImpresos).Value)
                    Dim txt As String = "(E)"
                    If Aliva > 0 Then
                        txt = My_Formati(Aliva, DecTot, 0)
                    End If
                    ev.Graphics.DrawString(txt, Titulos1, Brushes.Black, Plt_Opciones(39), Cory, Tt)
                End If
            End If
            ' The lot text goes on its own row below the description and uses up one more line of
            ' the page.
            If Lotes <> "" Then
                Cory += AltolinC
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Lotes, 90), Titulos1, Brushes.Black, Plt_Opciones(35), Cory)
                ItemsActuales += 1
            End If
            ' ItemsImpresos moves to the next grid row, and ItemsActuales counts the row's base
            ' line. AcuAlto1 adds to the table height so the frame can be drawn later.
            ItemsImpresos += 1
            ItemsActuales += 1
            Cory += AltolinC
            AcuAlto1 += AltolinC
        End While
        ' This is the final page, because all rows up to MaximoTotal have been drawn.
        If ItemsImpresos > MaximoTotal Then
            ' The table is padded with blank rows to full page capacity so the frame keeps the
            ' same height on every page. For example, MaxItems 30 and 12 used lines add 18 ×
            ' AltolinC.
            Dim Faltantes As Integer = Math.Max(0, MaxItems - ItemsActuales)
            Cory += (Faltantes * AltolinC)
            AcuAlto1 += CInt(Faltantes * AltolinC)
            ev.Graphics.DrawRectangle(myPen, CorX, Cory1 - 5, ev.MarginBounds.Width + 140 - CorX, AcuAlto1 + 5)
            ev.Graphics.DrawLine(LineaHorizontal, CorX, Cory1 - 5, ev.MarginBounds.Width + 140, Cory1 - 5)
            ev.Graphics.DrawLine(LineaHorizontal, CorX, Cory, ev.MarginBounds.Width + 140, Cory)
            Cory += 20
            If Plt_Opciones(4) = 1 Then
                ev.Graphics.DrawString("Total Items " & CStr(ItemsImpresos), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
                Cory += 20
            End If
            Cory1 = Cory
            ' Posi1 is a separate Y for the retention lines in the left column (option 24). They
            ' start at the same height as the totals, which go down the right columns (labels at
            ' option 54, amounts right-aligned at option 25).
            Dim Posi1 As Integer = Cory
            ' Option 55 switches the whole totals block on or off.
            If Plt_Opciones(55) = 1 Then
                If RetIva > 0 Then
                    ev.Graphics.DrawString("Total Monto " & IVApais.ToString & " a Retener " & MonedaSe.ToString & "   " & My_Formati(RetIva, DecTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Posi1)
                    Posi1 += 18
                End If
                If RetIslr > 0 Then
                    ev.Graphics.DrawString("Total Monto ISLR a Retener " & MonedaSe.ToString & "   " & My_Formati(RetIslr, DecTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Posi1)
                    Posi1 += 18
                End If
                Cory += 5
                ev.Graphics.DrawString("Sub Total ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(My_Formati(montoSub, DecTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, Tt) ' Colum B
                Cory += 20
                If Tot_Desc1 > 0 Then
                    Titulos1 = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Descuentos " & prdes1 & " % ", Titulos1, Brushes.Black, Plt_Opciones(54), Cory)
                    Titulos1 = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(Tot_Desc1, DecTot, 1), Titulos1, Brushes.Black, Plt_Opciones(25), Cory, Tt) ' Colum B
                    Cory += 20
                End If
                If Tot_Recargo1 > 0 Then
                    Titulos1 = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Recargos " & prRec1 & " % ", Titulos1, Brushes.Black, Plt_Opciones(54), Cory)
                    Titulos1 = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(Tot_Recargo1, DecTot, 1), Titulos1, Brushes.Black, Plt_Opciones(25), Cory, Tt) ' Colum B
                    Cory += 20
                End If
                ev.Graphics.DrawString("Total Exento ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(My_Formati(Be, DecTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, Tt) ' Colum B
                Cory += 20
                ' The first tax band is always printed, even when its base is zero. The second and
                ' third bands and the exempt base B4 print only when their base is positive.
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " % Sobre B.I. " & My_Formati(B1, DecTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(My_Formati(I1, DecTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, Tt) ' Colum B
                Cory += 20
                If B2 > 0 Then
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " % Sobre B.I. " & My_Formati(B2, DecTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(My_Formati(I2, DecTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, Tt) ' Colum B
                    Cory += 20
                End If
                If B3 > 0 Then
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " % Sobre B.I. " & My_Formati(B3, DecTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(My_Formati(I3, DecTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, Tt) ' Colum B
                    Cory += 20
                End If
                If B4 > 0 Then
                    ev.Graphics.DrawString("B.I. " & DevTaxNameSTR(4) & " " & My_Formati(B4, DecTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    Cory += 20
                End If
                ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString, New Font("Arial", 14, FontStyle.Bold), Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(My_Formati(MontoApagar1, DecTot, 1), New Font("Arial", 14, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, Tt)
                Cory += 20
                ' The totals frame spans from Cory1, where the totals block started, down to the
                ' current Y.
                AcuAlto1 = Cory - Cory1
                ev.Graphics.DrawRectangle(myPen, CorX, Cory1, ev.MarginBounds.Width + 140 - CorX, AcuAlto1 + 5)
                Cory += 5
                ' Option 60 adds that many 20 pixel blank lines after the totals frame.
                Cory += (20 * Plt_Opciones(60))
                If Plt_Opciones(56) = 1 Then
                    Cory += 20
                    Dim rectF1_1 As New Rectangle(Plt_Opciones(24), Cory, Plt_Opciones(25) + 100, 40)
                    Titulos1 = New Font("Arial", 7, FontStyle.Regular)
                    Dim ValorConImpuesto As Double = MontoApagar1
                    Dim ValorBaseMasI1 As Double = B1
                    Dim ValorImpu1 As Double = I1
                    Dim ValorBaseMasE As Double = Be
                    Dim Valoigtf As Double = LocalTaxIGTF
                    ' When the document currency differs from Mone, the amounts in the
                    ' exchange-rate note are converted first. The rate is looked up only while
                    ' LocalVmoneda1 is 0 and is then kept in that field.
                    If MonedaSe.ToString() <> Mone.ToString Then
                        If LocalVmoneda1 = 0 Then
                            LocalVmoneda1 = DevMonedaValorcambioDeCobroDBL(MonedaSe.ToString())
                        End If
                        ValorConImpuesto = PriceInDifMoneyUPS(MontoApagar1, LocalVmoneda1)
                        ValorBaseMasI1 = PriceInDifMoneyUPS(B1, LocalVmoneda1)
                        ValorImpu1 = PriceInDifMoneyUPS(I1, LocalVmoneda1)
                        ValorBaseMasE = PriceInDifMoneyUPS(Be, LocalVmoneda1)
                        Valoigtf = PriceInDifMoneyUPS(LocalTaxIGTF, LocalVmoneda1)
                    End If
                    ev.Graphics.DrawString(ColetillaTasaCambio(ValorConImpuesto, ValorBaseMasI1, ValorImpu1, ValorBaseMasE, Valoigtf), Titulos1, Brushes.Black, rectF1_1, sfx)
                    Cory += 20
                End If
            End If
            Cory += 10
            If Plt_Opciones(2) = 1 Then
                Cory += 10
                ' Option 2 adds the amount due written out in words by Num2Text.
                ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(MontoApagar1), New Font("Arial", 10, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)
            End If
            ' The closing message prints up to 200 characters, split into two lines of 100.
            If MensajePre.ToString <> Nothing Then
                Cory += 20
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(MensajePre.ToString, 100), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)
                If MensajePre.Length > 100 Then
                    Cory += 18
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(MensajePre.ToString, 101, 100), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)
                End If
            End If
            If Plt_Opciones(16) = 1 Then
                Try
                    Cory += 20
                    Dim W3 As Short = 100
                    Dim H3 As Short = 50
                    ' This centers a 100 × 50 barcode across the page. For example, Width 650
                    ' gives C3 = 325 + 30 − 50 = 305, which is added to CorX.
                    Dim C3 As Integer = ((ev.MarginBounds.Width + 60) / 2) - (W3 / 2)
                    ' Any exception from building or drawing the barcode is caught and ignored, so
                    ' the rest of the page and the job still finish.
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + C3, Cory, W3, H3)
                    Cory += H3
                Catch ex As Exception

                End Try
            End If
            ' Option 21 adds trailing blank lines of 20 pixels each.
            Cory += Microsoft.VisualBasic.Val(Plt_Opciones(21)) * 20
            ' The shared counters and position are reset so the next print job starts again from
            ' the first row.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 20
            ev.HasMorePages = False
        Else
            ' On a continuing page the frame covers only the rows drawn so far. No padding is
            ' added.
            ev.Graphics.DrawRectangle(myPen, CorX, Cory1 - 5, ev.MarginBounds.Width + 140 - CorX, AcuAlto1 + 5)
            ev.Graphics.DrawLine(LineaHorizontal, CorX, Cory1 - 5, ev.MarginBounds.Width + 140, Cory1 - 5)
            ev.Graphics.DrawLine(LineaHorizontal, CorX, Cory, ev.MarginBounds.Width + 140, Cory)
            Cory += 5
            If Plt_Opciones(4) = 1 Then
                ' This shows the number of items printed so far.
                ev.Graphics.DrawString("Items Impresos " & CStr(ItemsImpresos) & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
            End If
            ' Only the per-page line count is reset. ItemsImpresos is kept, so the next PrintPage
            ' call continues from the first row not yet printed.
            ItemsActuales = 0
            Cory = 20
            ev.HasMorePages = True
        End If
    End Sub
End Class
