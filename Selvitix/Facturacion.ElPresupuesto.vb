Imports System.Drawing.Printing
Imports Selvitix.ModMain


Partial Public Class Facturacion
    ''' <summary>
    ''' PrintPage handler that draws one page per call. ItemsImpresos, ItemsActuales, Cory and CorX
    ''' live outside this method and carry the position from page to page. HasMorePages is set at
    ''' the end.
    ''' </summary>
    Private Sub ElpresuPuesto(sender As Object, ev As PrintPageEventArgs)
        ' Tv1 holds the tax rate looked up for an item's column 6. A value above zero prints as a
        ' number, and zero or less prints "(E)".
        Dim Tv1 As Double
        Dim tc, d As String
        ' For each row, tp starts as column 4 and imarg1 as column 5, and ppounit1 copies tp.
        ' These stay as read unless a discount applies, in which case p10, p5, ppounit1 and imarg1
        ' are recomputed from column 16.
        Dim tp, p5, p10, ppounit1, imarg1 As Double
        Dim b11 As Font
        ' These two steps set the vertical rhythm of the page. dejarespacio spaces the header
        ' rows, and altoprecios spaces the item rows and their wrapped or lot lines.
        Dim dejarespacio, altoprecios As Integer

        Dim format As New StringFormat
        Dim atik0 As String
        ' b11 starts as 8-point bold and is replaced before each block that needs another size or
        ' weight.
        b11 = New Font("Arial", 8, FontStyle.Bold)

        ' Row gap follows the header font size, e.g. Plt_Opciones(47) = 9 gives 17.
        dejarespacio = Plt_Opciones(47) + 8
        ' Item line height follows the item font size, e.g. 8 gives 15.
        altoprecios = Plt_Opciones(48) + 7

        ' f is passed with rectangles, so text wraps inside the box width. Because of NoClip, text
        ' can also run below the box height instead of being cut off.
        Dim f As New StringFormat(StringFormatFlags.NoClip)
        f.Alignment = StringAlignment.Near

        ' Text drawn with format ends at the given X. That is how labels sit just left of their
        ' values and how amounts line up on their right edge.
        format.Alignment = StringAlignment.Far

        ' Top offset is 20 units per step of Plt_Opciones(17).
        Cory = Plt_Opciones(17) * 20
        ' CorX is passed to TituloFactura and later shifts the barcode. It is set back to 0 after
        ' the last page.
        CorX = ev.MarginBounds.Left - 70
        ' The returned value replaces Cory, so the body starts wherever TituloFactura leaves off.
        ' The offset from Plt_Opciones(17) only serves as its input.
        Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))
        ' CargarConfDefault sets Plt_Opciones(8) to 1. When it is 1, the document number line is
        ' drawn at a fixed 10-point size, ending at X = Plt_Opciones(23).
        If Plt_Opciones(8) = 1 Then
            Cory += dejarespacio
            b11 = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString("Presupuesto " & PedNum1, b11, Brushes.Black, Plt_Opciones(23), Cory, format)
        End If


        Cory += dejarespacio
        ' The date uses the configurable header size Plt_Opciones(47) and ends at the same X as
        ' the number line above.
        b11 = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ev.Graphics.DrawString("Fecha: " & FechaEmite1.ToString, b11, Brushes.Black, Plt_Opciones(23), Cory, format)

        Cory += dejarespacio
        Dim altoluegoCliente As Integer = Cory
        Dim alto2 As Integer = Cory

        ' In the client block, labels are right-aligned to end at Plt_Opciones(22) + 75 and values
        ' start at + 80, leaving a 5-unit gap between them.
        Cory += 2
        ev.Graphics.DrawString(ClienteSTR.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 75, Cory, format)
        ev.Graphics.DrawString(Clinti1.ToString, New Font("Arial", Plt_Opciones(47) + 1, FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 80, Cory)

        Cory += 15
        ' The label on this row is 3 points above the header size and its value 1 point above.
        ' With a header size of 8 they print at 11 and 9.
        ev.Graphics.DrawString(IDpais.ToString, New Font("Arial", CInt(Val(Plt_Opciones(47)) + 3), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 75, Cory, format)
        ev.Graphics.DrawString(Cii1.ToString, New Font("Arial", Plt_Opciones(47) + 1, FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80, Cory)
        ' An empty vendedor1 equals Nothing in this comparison, so the seller pair is skipped.
        ' Otherwise it uses a second label/value pair at + 325/+ 330 on the same row.
        If vendedor1.ToString <> Nothing Then
            ev.Graphics.DrawString("Vendedor:", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 325, Cory, format)
            ev.Graphics.DrawString(vendedor1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 330, Cory)
        End If

        Cory += 19
        ' The address and phone labels and values use one point below the header size, so a header
        ' size of 9 prints them at 8.
        ev.Graphics.DrawString("Dirección:", New Font("Arial", CInt(Val(Plt_Opciones(47)) - 1), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 75, Cory, format)
        ' The address box is two font-sizes tall and spans from the value column to
        ' Plt_Opciones(23), so long addresses wrap once.
        Dim PosicionX As New Rectangle(Plt_Opciones(22) + 80, Cory, Val(Plt_Opciones(23)) - Val(Plt_Opciones(22) + 80), Val(Plt_Opciones(47)) * 2)
        ev.Graphics.DrawString(Diri1.ToString, New Font("Arial", CInt(Val(Plt_Opciones(47)) - 1), FontStyle.Regular), Brushes.Black, PosicionX, f)

        ' The phone row sits 20 below the address row whether or not the address wrapped. The
        ' address box is Plt_Opciones(47) * 2 tall, for example 9 gives 18, so a wrapped second
        ' line fits in that gap.
        Cory += 20
        ev.Graphics.DrawString("Teléfono:", New Font("Arial", CInt(Val(Plt_Opciones(47)) - 1), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 75, Cory, format)
        ev.Graphics.DrawString(Tili1.ToString, New Font("Arial", CInt(Val(Plt_Opciones(47)) - 1), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80, Cory)

        ' With the default Plt_Opciones(18) of 1 and a header size of 8, the three steps here add
        ' 5 + 16 + 16 = 37 before the headings.
        Cory += 5
        ' Plt_Opciones(18) adds blank rows before the column headings.
        Cory += (16 * Plt_Opciones(18))
        Cory += (dejarespacio * Plt_Opciones(18))

        ' Each heading uses the same Plt_Opciones X index and the same on/off flag as its column's
        ' values in the item loop, so headings and values line up. Change both together.
        b11 = New Font("Arial", Plt_Opciones(48), FontStyle.Bold)

        ev.Graphics.DrawString("Cantidad", b11, Brushes.Black, Plt_Opciones(33), Cory, format)
        If Plt_Opciones(27) = 1 Then
            ev.Graphics.DrawString("Código", b11, Brushes.Black, Plt_Opciones(34), Cory)
        End If

        ev.Graphics.DrawString("Descripción", b11, Brushes.Black, Plt_Opciones(35), Cory)
        If Plt_Opciones(29) = 1 Then
            ev.Graphics.DrawString(GarantiaCampo.ToString, b11, Brushes.Black, Plt_Opciones(36), Cory)
        End If
        If Plt_Opciones(30) = 1 Then
            ev.Graphics.DrawString("Precio " & MonedaSe.ToString, b11, Brushes.Black, Plt_Opciones(37), Cory, format)
        End If
        ' The discount column is keyed to Plt_Opciones(50), which CargarConfDoc resets to 0 when
        ' above 1. Its X is Plt_Opciones(51).
        If Plt_Opciones(50) = 1 Then
            ev.Graphics.DrawString("Descuento", b11, Brushes.Black, Plt_Opciones(51), Cory, format)
        End If
        ' The two extra price columns appear only when MonedaSe matches Mone. The same test guards
        ' the per-item values taken from LTmonedaCH in the loop.
        If MonedaSe.ToString = Mone.ToString Then
            If Plt_Opciones(12) = 1 Then
                ev.Graphics.DrawString("Precio " & Monex1.ToString, b11, Brushes.Black, Plt_Opciones(14), Cory, format)
            End If
            If Plt_Opciones(13) = 1 Then
                ev.Graphics.DrawString("Precio " & Monex2.ToString, b11, Brushes.Black, Plt_Opciones(15), Cory, format)
            End If
        End If


        If Plt_Opciones(31) = 1 Then
            ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, b11, Brushes.Black, Plt_Opciones(38), Cory, format)
        End If

        If Plt_Opciones(32) = 1 Then
            ev.Graphics.DrawString(IVApais.ToString, b11, Brushes.Black, Plt_Opciones(39), Cory, format)
        End If
        ' The headings advance by a fixed 15 whatever the item font size is.
        Cory += 15


        ' Drawn at a fixed spot on every page before the items, so item text prints over the
        ' light-gray notice.
        Dim rectF3 As New Rectangle(70, 500, ev.MarginBounds.Width + 100, 50)
        ' The notice is drawn inside rectF3 with f, so it wraps within MarginBounds.Width + 100
        ' and may run below the 50-unit height.
        ev.Graphics.DrawString("PRESUPUESTO NO VÁLIDO COMO FACTURA - SIN DERECHO A CREDITO FISCAL", New Font("Arial", 20, FontStyle.Bold), Brushes.LightGray, rectF3, f)
        ' ItemsActuales counts the lines used on this page, including wrap and lot lines, up to
        ' MaxItems. ItemsImpresos is the Objtt row index. Row MaximoTotal is still printed,
        ' because the loop stops only once the index passes it.
        Do While ItemsActuales < MaxItems
            If ItemsImpresos > MaximoTotal Then
                Exit Do
            End If

            ' The bold heading font is replaced by the regular item font at the start of each row.
            b11.Dispose()
            b11 = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)

            ' Rows whose quantity is zero or negative print only code, description, warranty and
            ' lot. CDbl throws if column 0 is not numeric.
            If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                ' atik0 is cleared for every row, so one row's unit text never carries into the
                ' next.
                atik0 = ""
                ' CargarConfDefault resets Plt_Opciones(49) to 0 only for "PR". A loaded file can
                ' still turn it on.
                If Plt_Opciones(49) = 1 Then
                    atik0 = "  " & Objtt(7, ItemsImpresos).Value
                    ' Column 10 above 1 switches the unit text from column 7 to column 9.
                    If Val(Objtt(10, ItemsImpresos).Value) > 1 Then
                        atik0 = "  " & Objtt(9, ItemsImpresos).Value
                    End If
                End If
                ' The quantity and its suffix are right-aligned together, so a longer suffix
                ' pushes the quantity to the left.
                ev.Graphics.DrawString(Objtt(0, ItemsImpresos).Value & atik0, b11, Brushes.Black, Plt_Opciones(33), Cory, format)
            End If

            If Plt_Opciones(27) = 1 Then
                ' The code column shows at most the first 15 characters of column 1.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Objtt(1, ItemsImpresos).Value, 15), b11, Brushes.Black, Plt_Opciones(34), Cory)
            End If
            ' d stays empty unless Plt_Opciones(10) is 1 and both columns 14 and 15 have text. For
            ' example, "7" and "B" give "Lote # 7-B".
            d = ""
            If Plt_Opciones(10) = 1 Then
                If CStr(Objtt(14, ItemsImpresos).Value) <> "" And CStr(Objtt(15, ItemsImpresos).Value) <> "" Then
                    d = "Lote # " & Objtt(14, ItemsImpresos).Value & "-" & Objtt(15, ItemsImpresos).Value
                End If
            End If

            Dim LocalVV2 As String = ""
            ' The prefix counts toward the description length, so it can force a wrap.
            If Not Ltrue And LdemoX <> 2 Then '***  Version de prueba
                LocalVV2 = "VERSIÓN DEMOSTRATIVA "
            End If

            Dim Local1strim As String
            Local1strim = LocalVV2 & Objtt(2, ItemsImpresos).Value
            ' Only the exact words "total" and "TOTAL" are masked, and a casing such as "Total"
            ' passes unchanged. The first line is then cut to Plt_Opciones(42) characters. The
            ' second line is taken from Local1strim without this masking.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Local1strim.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42)), b11, Brushes.Black, Plt_Opciones(35), Cory)

            ' Descriptions longer than Plt_Opciones(42) wrap onto one more line, and anything past
            ' twice that width is not printed. With width 40 and length 95, characters 1-40 and
            ' 41-80 print and 81-95 are dropped.
            If Local1strim.Length > Plt_Opciones(42) Then
                ' A wrapped description uses one more line of the page budget and moves Cory down
                ' first. The warranty, prices, subtotal and tax for that row are therefore drawn
                ' on the second line.
                ItemsActuales += 1
                Cory += altoprecios
                ev.Graphics.DrawString(Mid(Local1strim, (Plt_Opciones(42) + 1), Plt_Opciones(42)), b11, Brushes.Black, Plt_Opciones(35), Cory)
            End If


            If Plt_Opciones(29) = 1 Then
                ' Column 11 is drawn at Plt_Opciones(36) under the same flag that shows its
                ' heading.
                ev.Graphics.DrawString(Objtt(11, ItemsImpresos).Value, b11, Brushes.Black, Plt_Opciones(36), Cory)
            End If

            If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                tp = Objtt(4, ItemsImpresos).Value
                ppounit1 = tp
                imarg1 = Objtt(5, ItemsImpresos).Value
                If Plt_Opciones(30) = 1 Then
                    ev.Graphics.DrawString(My_Formati(tp, DecTot, 1), b11, Brushes.Black, Plt_Opciones(37), Cory, format)
                End If


                If IsNumeric(Objtt(16, ItemsImpresos).Value) Then
                    ' Example: tp 100, column 16 = 10 and quantity 3 give p5 10, ppounit1 90 and
                    ' imarg1 270, before any rounding My_Formati applies. tc joins the percentage
                    ' and the net unit price.
                    If Plt_Opciones(50) = 1 And CDbl(Objtt(16, ItemsImpresos).Value) > 0 Then
                        p10 = Objtt(16, ItemsImpresos).Value
                        p5 = My_Formati(((tp) * p10 / 100), DecTot, 0)
                        ppounit1 = My_Formati(tp - p5, DecTot, 0)
                        tc = My_Formati(Objtt(16, ItemsImpresos).Value, DecTot, 1) & "%   " & My_Formati(ppounit1, DecTot, 1)
                        imarg1 = My_Formati(ppounit1 * CDbl(Objtt(0, ItemsImpresos).Value), DecTot, 0)
                        b11.Dispose()
                        ' The discount text uses half the item size plus 2. CInt rounds halves to
                        ' even, so 8 gives 4 + 2 = 6 and 9 gives 4.5 → 4 + 2 = 6.
                        b11 = New Font("Arial", CInt(Val(Plt_Opciones(48)) / 2) + 2, FontStyle.Regular)
                        ev.Graphics.DrawString(tc, b11, Brushes.Black, Plt_Opciones(51), Cory, format)
                    End If
                End If

                ' These values are computed from ppounit1, so they include any discount applied
                ' above.
                If MonedaSe.ToString = Mone.ToString Then
                    If Plt_Opciones(12) = 1 Then
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString), ppounit1, Monex1.ToString), DecTot, 1), b11, Brushes.Black, Plt_Opciones(14), Cory, format)
                    End If
                    If Plt_Opciones(13) = 1 Then
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), ppounit1, Monex2.ToString), DecTot, 1), b11, Brushes.Black, Plt_Opciones(15), Cory, format)
                    End If
                End If
                ' The regular item font is restored so the subtotal and tax are not drawn at the
                ' smaller discount size.
                b11.Dispose()
                b11 = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)

                If Plt_Opciones(31) = 1 Then
                    ' The subtotal prints imarg1: the discounted amount when a discount applied,
                    ' otherwise column 5 as read.
                    ev.Graphics.DrawString(My_Formati(imarg1, DecTot, 1), b11, Brushes.Black, Plt_Opciones(38), Cory, format)
                End If
            End If

            If Plt_Opciones(32) = 1 Then
                If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                    Tv1 = DevTaxNowValorDbl(Objtt(6, ItemsImpresos).Value)
                    tc = "(E)"
                    ' A rate of zero or less prints "(E)" instead of a value.
                    If Tv1 > 0 Then
                        tc = My_Formati(Tv1, DecTot, 0)
                    End If
                    ev.Graphics.DrawString(tc, b11, Brushes.Black, Plt_Opciones(39), Cory, format)
                End If
            End If

            ' The lot text goes on its own extra line, cut to 90 characters, and counts against
            ' MaxItems.
            If d <> "" Then
                Cory += altoprecios
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(d, 90), b11, Brushes.Black, Plt_Opciones(35), Cory)
                ItemsActuales += 1
            End If

            ' A row with a wrapped description and a lot line uses three of the MaxItems lines but
            ' advances ItemsImpresos by only one.
            ItemsImpresos += 1


            ItemsActuales += 1
            Cory += altoprecios
        Loop

        ' Totals, messages and the barcode go only on the page where all items are done. Every
        ' other page gets the continuation note instead.
        If ItemsImpresos > MaximoTotal Then
            ' Pushes the totals down by 15 for every unused line, e.g. MaxItems 20 and
            ' ItemsActuales 12 gives 8 * 15 = 120. Item lines advance by altoprecios, so the fill
            ' matches them only when altoprecios is 15.
            Cory += (Math.Max(0, MaxItems - ItemsActuales) * 15)
            Cory += 20

            ' Plt_Opciones(4) also controls the continuation note on pages that are not the last.
            If Plt_Opciones(4) = 1 Then
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
                Cory += 20
            End If

            ' The withholding lines use their own cursor starting at the subtotal row, so they
            ' print beside the totals column without moving Cory.
            Dim PNIVA As Integer = Cory

            ' The whole totals block depends on Plt_Opciones(55). CargarConfDoc sets it to 1 when
            ' the file value is not numeric or is above 1, and the defaults also set 1.
            If Plt_Opciones(55) = 1 Then
                If RetIva > 0 Then
                    ev.Graphics.DrawString("Total Monto " & IVApais.ToString & " a Retener " & MonedaSe.ToString & "   " & My_Formati(RetIva, DecTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), PNIVA)
                    PNIVA += 18
                End If
                If RetIslr > 0 Then
                    ev.Graphics.DrawString("Total Monto ISLR a Retener " & MonedaSe.ToString & "   " & My_Formati(RetIslr, DecTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), PNIVA)
                    PNIVA += 18
                End If

                ' Labels start at Plt_Opciones(54) and amounts end at Plt_Opciones(25).
                ' CargarConfDoc keeps the label start between 13 and the amount end, otherwise
                ' resetting it to 250 less than the amount end, for example 600 gives 350.
                ev.Graphics.DrawString("Sub Total ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(My_Formati(montoSub, DecTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, format)
                Cory += 20
                ' The discount and surcharge rows print only when their totals are above zero.
                ' They use Plt_Opciones(53), which CargarConfDoc keeps within 4 to 20.
                If Tot_Desc1 > 0 Then
                    b11 = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Descuentos " & prdes1 & " % ", b11, Brushes.Black, Plt_Opciones(54), Cory)
                    b11 = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(Tot_Desc1, DecTot, 1), b11, Brushes.Black, Plt_Opciones(25), Cory, format)
                    Cory += 20
                End If
                If Tot_Recargo1 > 0 Then
                    b11 = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Recargos " & prRec1 & " % ", b11, Brushes.Black, Plt_Opciones(54), Cory)
                    b11 = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(Tot_Recargo1, DecTot, 1), b11, Brushes.Black, Plt_Opciones(25), Cory, format)
                    Cory += 20
                End If

                ev.Graphics.DrawString("Total Exento ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(My_Formati(Be, DecTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, format)
                Cory += 20
                ' The first rate row always prints, even for zero amounts. The later ones print
                ' only when B2, B3 or B4 is above zero.
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " % Sobre B.I. " & My_Formati(B1, DecTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(My_Formati(I1, DecTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, format)
                Cory += 20
                If B2 > 0 Then
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " % Sobre B.I. " & My_Formati(B2, DecTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(My_Formati(I2, DecTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, format)
                    Cory += 20
                End If
                If B3 > 0 Then
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " % Sobre B.I. " & My_Formati(B3, DecTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(My_Formati(I3, DecTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, format)
                    Cory += 20
                End If
                If B4 > 0 Then
                    ev.Graphics.DrawString("TOTAL " & DevTaxNameSTR(4) & " " & My_Formati(B4, DecTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    Cory += 20
                End If
                ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString, New Font("Arial", 14, FontStyle.Bold), Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(My_Formati(MontoApagar1, DecTot, 1), New Font("Arial", 14, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, format)

                ' Plt_Opciones(60) adds extra 20-unit gaps after the total.
                Cory += 20 * Plt_Opciones(60)

                If Plt_Opciones(56) = 1 Then
                    Cory += 20

                    ' The note box starts at Plt_Opciones(24), is Plt_Opciones(25) + 100 wide and
                    ' 40 tall. Drawn with f, longer text wraps within that width.
                    Dim OPmonto As New Rectangle(Plt_Opciones(24), Cory, Val(Plt_Opciones(25)) + 100, 40)

                    b11 = New Font("Arial", 7, FontStyle.Regular)

                    ' ColetillaTasaCambio gets all five amounts either unchanged or all passed
                    ' through PriceInDifMoneyUPS with the same rate, so they are never mixed.
                    Dim LocalM0 As Double = MontoApagar1
                    Dim LocalM1 As Double = B1
                    Dim LocalM2 As Double = I1
                    Dim LocalM3 As Double = Be
                    Dim LocalM4 As Double = LocalTaxIGTF

                    If MonedaSe.ToString <> Mone.ToString Then
                        ' The rate is fetched only while LocalVmoneda1 is 0. Once it is set, later
                        ' pages and jobs reuse it.
                        If LocalVmoneda1 = 0 Then
                            LocalVmoneda1 = DevMonedaValorcambioDeCobroDBL(MonedaSe.ToString)
                        End If

                        LocalM0 = PriceInDifMoneyUPS(MontoApagar1, LocalVmoneda1)
                        LocalM1 = PriceInDifMoneyUPS(B1, LocalVmoneda1)
                        LocalM2 = PriceInDifMoneyUPS(I1, LocalVmoneda1)
                        LocalM3 = PriceInDifMoneyUPS(Be, LocalVmoneda1)
                        LocalM4 = PriceInDifMoneyUPS(LocalTaxIGTF, LocalVmoneda1)
                    End If

                    ev.Graphics.DrawString(ColetillaTasaCambio(LocalM0, LocalM1, LocalM2, LocalM3, LocalM4), b11, Brushes.Black, OPmonto, f)

                    Cory += 20
                End If
            End If

            'Factura en letras
            If Plt_Opciones(2) = 1 Then
                Cory += 10
                ' Cory is not advanced after this line. The message below adds its own 20 before
                ' drawing.
                ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(MontoApagar1), New Font("Arial", 10, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)
            End If

            'Mensaje final

            If MensajePre.ToString <> Nothing Then
                Cory += 20
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(MensajePre.ToString, 100), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)
                ' The message is split into two 100-character lines, and text past 200 characters
                ' is not printed.
                If MensajePre.Length > 100 Then
                    Cory += 18
                    ev.Graphics.DrawString(Mid(MensajePre.ToString, 101, 100), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)
                End If
            End If

            If MensajeINAlldocs.ToString <> Nothing Then
                ' The memo box defaults to one header step tall, for example 16 with a header size
                ' of 8.
                Dim altomemo = dejarespacio
                Cory += dejarespacio
                If MensajeINAlldocs.ToString.Length > 100 Then
                    ' Past 100 characters the box grows to two item lines so the wrapped text has
                    ' room.
                    altomemo = altoprecios * 2
                End If
                ' The memo box has a fixed width of 760 from Plt_Opciones(24) and is drawn with f,
                ' so the uppercased text wraps inside it.
                Dim rectF1 As New Rectangle(Plt_Opciones(24), Cory, 760, altomemo)
                ev.Graphics.DrawString(MensajeINAlldocs.ToString.ToUpper, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, rectF1, f)
                Cory += altomemo


            End If

            If Plt_Opciones(16) = 1 Then
                ' Barcode errors are ignored and the page prints without it. Cory then keeps the
                ' 20 added below but not h1.
                Try

                    Cory += 20
                    ' w and h1 are Short, but w / 2 is floating division. The offset is therefore
                    ' computed as Double and stored as Integer.
                    Dim w As Short = 100
                    Dim h1 As Short = 50
                    ' Subtracting w / 2 (50) centres the 100-wide image on that point.
                    Dim CenterImg As Integer = ev.MarginBounds.Width + 60 - (w / 2)

                    ' The image from ax.ReturnCodeBarCode128 for PedNum1 is stretched into a 100
                    ' by 50 box. Example: MarginBounds.Width 650 gives 650 + 60 - 50 = 660, added
                    ' to CorX.
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + CenterImg, Cory, w, h1)
                    Cory += h1
                Catch ex As Exception

                End Try
            End If

            Cory += Val(Plt_Opciones(21)) * 20

            ' Resets the shared counters so the next print job starts from the first item.
            ev.HasMorePages = False
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 20
        Else
            If Plt_Opciones(4) = 1 Then
                ' Because ItemsImpresos is the next zero-based row, it equals the number of rows
                ' already printed. For example, rows 0 to 11 done shows 12.
                ev.Graphics.DrawString("Items Impresos " & ItemsImpresos & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
            End If

            ' ItemsImpresos is kept, so the next page resumes at the next item row. Only the
            ' per-page line count starts over.
            ItemsActuales = 0
            Cory = 20
            ' Setting HasMorePages to True makes the PrintDocument raise PrintPage again. This
            ' method then runs for the next page and recomputes Cory from Plt_Opciones(17) at its
            ' start.
            ev.HasMorePages = True

        End If

    End Sub

End Class
