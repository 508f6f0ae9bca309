' Draws one page of a printed order on each PrintPage event, and marks the order in gray as not
' valid as an invoice. Each page gets the header from TituloFactura, the client block, the column
' headings and item rows taken from the grid Objtt, until the page's line budget MaxItems is used
' up. The last page adds totals, tax lines, messages and an optional barcode. The position Cory
' and the counters ItemsImpresos and ItemsActuales are class fields that persist between calls,
' and ev.HasMorePages tells the print engine whether to call again. Every x position, spacing and
' on/off switch comes from an index into Plt_Opciones.
Imports MySql.Data.MySqlClient
Imports System.Math
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.IO.Ports

Imports PrtFiscal_DevPrSeInst
Imports DTPDFiscalCOM
Imports DFiscalCOM
Partial Public Class Facturacion

    ''' <summary>
    ''' Runs once per page; it resumes at row ItemsImpresos, so that field must hold the first row
    ''' index when a print job begins, and the last-page branch puts it back to 0 for the next job.
    ''' </summary>
    Private Sub PedidoCarta(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim formatedText As New StringFormat()
        ' Header line spacing is the configured header font size plus 8; a size of 9 gives 17
        ' units between lines.
        Dim EspacioLineas As Integer = Plt_Opciones(47) + 8
        ' Item row spacing is the item font size plus 7; a size of 8 gives 15 units per row.
        Dim EspacioLineasItems As Integer = Plt_Opciones(48) + 7
        Dim Fuentee As New StringFormat(StringFormatFlags.NoClip)
        Fuentee.Alignment = StringAlignment.Near
        Dim TmpFont As New Font("Arial", 8, FontStyle.Bold)
        ' Far alignment makes the given x the right edge of the text, so labels end at a fixed
        ' point and amount columns line up on their right side.
        formatedText.Alignment = StringAlignment.Far
        ' The page starts Cory lines of 20 below the top; an option value of 3 starts at 60.
        Cory = Plt_Opciones(17) * 20
        CorX = ev.MarginBounds.Left - 70
        ' TituloFactura draws the header and returns the y just below it, which every later line
        ' builds on.
        Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))
        Cory += EspacioLineas + 5
        ' The order number line is drawn only when option 8 is 1, but the space after it is added
        ' either way, so the layout below does not shift.
        If Plt_Opciones(8) = 1 Then ev.Graphics.DrawString(Det_pago1.ToString & " # " & PedNum1, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, Plt_Opciones(23), Cory, formatedText)
        Cory += EspacioLineas
        ev.Graphics.DrawString("Fecha: " & FechaEmite1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(23), Cory, formatedText)
        Cory += EspacioLineas
        Cory += EspacioLineas
        ' Labels are right-aligned to end at x+80 and values start at x+90, leaving a fixed
        ' 10-unit gap between each label and its value.
        ev.Graphics.DrawString(ClienteSTR.ToString(), New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80, Cory, formatedText)
        ev.Graphics.DrawString(Clinti1.ToString(), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 90, Cory)
        Cory += EspacioLineas
        ev.Graphics.DrawString(IDpais.ToString & ":", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80, Cory, formatedText)
        ev.Graphics.DrawString(Cii1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 90, Cory)
        ' In Visual Basic a string compared with Nothing is compared with the empty string, so
        ' this skips the phone fields when the phone text is empty.
        If Tili1.ToString <> Nothing Then
            ev.Graphics.DrawString("Telefono:", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 250, Cory)
            ev.Graphics.DrawString(Tili1.ToString(), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 330, Cory)
        End If
        ' The seller appears only when it is non-empty and option 5 is 1, cut to 25 characters so
        ' it stays within its space.
        If vendedor1.ToString() <> Nothing And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString("Vendedor:", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 500, Cory)
            ev.Graphics.DrawString(Strings.Left(vendedor1.ToString(), 25), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 580, Cory)
        End If
        Cory += EspacioLineas
        ev.Graphics.DrawString("Dirección:", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80, Cory, formatedText)
        ' The rectangle sets the wrap width from x+90 to the right edge at option 23, two font
        ' sizes tall; with NoClip, text past that height is still drawn.
        Dim r1 As New Rectangle(Plt_Opciones(22) + 90, Cory, Val(Plt_Opciones(23)) - Val(Plt_Opciones(22) + 90), Val(Plt_Opciones(47)) * 2)
        ev.Graphics.DrawString(Diri1.ToString(), New Font("Arial", Plt_Opciones(47)), Brushes.Black, r1, Fuentee)
        ' Only the font size is added here; the next spacing step below supplies the rest of the
        ' gap after the address.
        Cory += Val(Plt_Opciones(47))
        ' okx records whether the bultos line already moved Cory down, so the transport line
        ' shares that row instead of stepping another 20.
        Dim okx As Boolean = False
        If Plt_Opciones(6) = 1 Then
            Cory += EspacioLineas
            okx = True
            If CajasBulticos1.ToString <> Nothing Then
                ev.Graphics.DrawString("Bultos: ", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Cory)
                ev.Graphics.DrawString(CajasBulticos1.ToString(), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 50, Cory)
            End If
        End If
        If Plt_Opciones(7) = 1 Then
            If okx = False Then Cory += 20
            If Transportes1.ToString <> Nothing Then
                ev.Graphics.DrawString("Transporte: ", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 130, Cory)
                ev.Graphics.DrawString(Strings.Left(Transportes1.ToString(), 50), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 230, Cory)
            End If
        End If
        Cory += EspacioLineas
        ' Option 18 adds blank header lines before the item headings; 2 with a spacing of 17 adds
        ' 34.
        Cory += EspacioLineas * Plt_Opciones(18)
        TmpFont = New Font("Arial", Plt_Opciones(48), FontStyle.Bold)
        'cantidad
        ev.Graphics.DrawString("Cantidad", TmpFont, Brushes.Black, Plt_Opciones(33), Cory, formatedText)
        If Plt_Opciones(27) = 1 Then ev.Graphics.DrawString("Código", TmpFont, Brushes.Black, Plt_Opciones(34), Cory)
        ev.Graphics.DrawString("Descripción", TmpFont, Brushes.Black, Plt_Opciones(35), Cory)
        If Plt_Opciones(29) = 1 Then ev.Graphics.DrawString(GarantiaCampo.ToString, TmpFont, Brushes.Black, Plt_Opciones(36), Cory)
        If Plt_Opciones(30) = 1 Then ev.Graphics.DrawString("Precio " & MonedaSe.ToString, TmpFont, Brushes.Black, Plt_Opciones(37), Cory, formatedText)
        If Plt_Opciones(50) = 1 Then ev.Graphics.DrawString("Descuento", TmpFont, Brushes.Black, Plt_Opciones(51), Cory, formatedText)
        ' For country code 862 the price, foreign-currency and subtotal columns are left out, here
        ' and in each item row below.
        If Not MyCodeCountry = 862 Then
            ' The two extra currency price headings appear only when the document currency matches
            ' Mone.
            If MonedaSe.ToString = Mone.ToString Then
                If Plt_Opciones(12) = 1 Then ev.Graphics.DrawString("Precio " & Monex1.ToString, TmpFont, Brushes.Black, Plt_Opciones(14), Cory, formatedText)
                If Plt_Opciones(13) = 1 Then ev.Graphics.DrawString("Precio " & Monex2.ToString, TmpFont, Brushes.Black, Plt_Opciones(15), Cory, formatedText)
            End If
            If Plt_Opciones(31) = 1 Then ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, TmpFont, Brushes.Black, Plt_Opciones(38), Cory, formatedText)
        End If
        If Plt_Opciones(32) = 1 Then ev.Graphics.DrawString(IVApais.ToString, TmpFont, Brushes.Black, Plt_Opciones(39), Cory, formatedText)
        Cory += EspacioLineasItems
        ' The watermark sits at the fixed point 70,500 and is drawn before the rows, so item text
        ' prints over the light gray.
        Dim r As New Rectangle(70, 500, (ev.MarginBounds.Width + 100), 50)
        ev.Graphics.DrawString("PEDIDO NO VÁLIDO COMO FACTURA - SIN DERECHO A CREDITO FISCAL", New Font("Arial", 20, FontStyle.Bold), Brushes.LightGray, r, Fuentee)
        ' Each PrintPage call draws one page. ItemsImpresos persists across pages and indexes
        ' Objtt. ItemsActuales counts lines used on this page and stops the loop at MaxItems. A
        ' wrapped description counts as two lines, and each serial line as one more.
        Do While ItemsActuales < MaxItems OrElse ItemsActuales = 0
            ' MaximoTotal is the last row index, inclusive. The loop test's OrElse ItemsActuales =
            ' 0 lets every page take at least one row, even when MaxItems is zero or less.
            If ItemsImpresos > MaximoTotal Then Exit Do
            ' Quantity, prices and tax are drawn only for rows with a positive quantity; other
            ' rows still print code and description.
            If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                Dim serr As String = ""
                ' With option 49, column 6 is appended to the quantity, and column 22 takes its
                ' place when column 23 is above 1.
                If Plt_Opciones(49) = 1 Then
                    serr = "  " & Objtt(6, ItemsImpresos).Value
                    If Val(Objtt(23, ItemsImpresos).Value) > 1 Then serr = "  " & Objtt(22, ItemsImpresos).Value
                End If
                ev.Graphics.DrawString(Objtt(0, ItemsImpresos).Value & serr, New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(33), Cory, formatedText)
            End If
            If Plt_Opciones(27) = 1 Then ev.Graphics.DrawString(Strings.Left(Objtt(1, ItemsImpresos).Value, 15), New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(34), Cory)
            Dim iii3 As String = ""
            ' The lot suffix is added only when both lot columns 18 and 19 are non-empty, as "
            ' Lote # a-b".
            If CStr(Objtt(18, ItemsImpresos).Value) <> "" And CStr(Objtt(19, ItemsImpresos).Value) <> "" Then iii3 = " Lote # " & Objtt(18, ItemsImpresos).Value & "-" & Objtt(19, ItemsImpresos).Value
            Dim iii4 As String = Objtt(2, ItemsImpresos).Value & iii3
            ' Only the exact forms "total" and "TOTAL" are changed to use an asterisk; "Total"
            ' stays as is. The first line holds Plt_Opciones(42) characters.
            ev.Graphics.DrawString(Strings.Left(iii4.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42)), New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(35), Cory) 'descripcion
            ' The description with its lot suffix decides the second line. The second line
            ' carries characters Plt_Opciones(42)+1 onward, at most one more width, and the rest
            ' is dropped. With a width of 40 it prints characters 41 to 80.
            If Len(iii4) > Plt_Opciones(42) Then
                ' The extra line is charged to this page's budget, but the loop checks the budget
                ' only at the top, so the last row on a page can run past MaxItems by its extra
                ' lines.
                ItemsActuales += 1
                Cory += EspacioLineasItems
                ev.Graphics.DrawString(Mid(iii4.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42) + 1, Plt_Opciones(42)), New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(35), Cory) 'descripcion
            End If
            ' After a wrap, Cory has already moved down, so warranty, prices, discount and tax
            ' print on the description's second line.
            If Plt_Opciones(29) = 1 Then ev.Graphics.DrawString(Objtt(7, ItemsImpresos).Value, New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(36), Cory) 'garantia
            If Not MyCodeCountry = 862 Then
                If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                    ' LTmonedaCH converts the grid amount using LocalVmoneda1 into the document
                    ' currency, and the pattern gives two decimals with group separators, for
                    ' example 1234.5 as 1,234.50 in a culture that uses those marks.
                    If Plt_Opciones(30) = 1 Then ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Objtt(3, ItemsImpresos).Value, MonedaSe.ToString), "#,##0.00"), New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(37), Cory, formatedText)
                    If Plt_Opciones(31) = 1 Then ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Objtt(4, ItemsImpresos).Value, MonedaSe.ToString), "#,##0.00"), New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(38), Cory, formatedText)
                    ' IsNumeric stops CDbl from failing on empty or text values. A positive
                    ' discount prints left-aligned with the "00.00" pattern, so 5 shows as 05.00.
                    If IsNumeric(Objtt(16, ItemsImpresos).Value) Then
                        If Plt_Opciones(50) = 1 And CDbl(Objtt(16, ItemsImpresos).Value) > 0 Then ev.Graphics.DrawString(Format(CDbl(Objtt(16, ItemsImpresos).Value), "00.00"), New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(51), Cory) ' Descuento
                    End If
                End If
            End If
            If Plt_Opciones(32) = 1 Then
                If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                    ' DevTaxNowValorDbl turns the row's tax column into a rate; a rate of zero or
                    ' less prints "(E)" instead of a number.
                    Dim IVADocc As Double = DevTaxNowValorDbl(Objtt(5, ItemsImpresos).Value)
                    Dim IVADocx As String = "(E)"
                    If IVADocc > 0 Then IVADocx = My_Formati(IVADocc, DecTot, 0)
                    ev.Graphics.DrawString(IVADocx, New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(39), Cory, formatedText)
                End If
            End If
            ' Serial numbers print only when both Serfact and PREPARAsERIAL are False. "#"
            ' separators become two spaces, and at most 180 characters show over two lines of 90,
            ' with the rest dropped. Each line counts toward the page budget.
            If Serfact = False And PREPARAsERIAL = False Then
                If Trim(Objtt(10, ItemsImpresos).Value) <> Nothing Then
                    Cory += EspacioLineasItems
                    ItemsActuales += 1
                    Dim ddts As String = "S/N: " & Replace(Objtt(10, ItemsImpresos).Value, "#", "  ")
                    ev.Graphics.DrawString(Strings.Left(ddts, 90), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(35), Cory) 'serial
                    If ddts.Length > 90 Then
                        Cory += EspacioLineasItems
                        ItemsActuales += 1
                        ev.Graphics.DrawString(Mid(ddts, 91, 90), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(35), Cory) 'serial
                    End If
                End If
            End If
            ' ItemsImpresos moves to the next grid row and the row itself uses one more line of
            ' the page budget.
            ItemsImpresos += 1
            ItemsActuales += 1
            Cory += EspacioLineasItems
        Loop
        ' This branch draws the last page. It runs once ItemsImpresos passes MaximoTotal,
        ' otherwise the else branch asks for another page.
        If ItemsImpresos > MaximoTotal Then
            ' Pushes the totals down to where a full page of rows would end, so they sit at the
            ' same height on every document; with MaxItems 20, 12 lines used and a spacing of 15,
            ' that adds 120. Math.Max keeps an overfull page from moving them up.
            Cory += Math.Max(0, MaxItems - ItemsActuales) * EspacioLineasItems
            ' At this point ItemsImpresos equals MaximoTotal + 1, which is the number of rows
            ' processed.
            If Plt_Opciones(4) = 1 Then ev.Graphics.DrawString("Total Items " & ItemsImpresos, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory) 'total de items
            ' Option 55 switches on the whole totals block. Inside it, the payment line also needs
            ' option 1 and EtipoDoc equal to 0.
            If Plt_Opciones(55) = 1 Then
                If Plt_Opciones(1) = 1 Then
                    If EtipoDoc = 0 Then
                        Cory += EspacioLineas
                        ' The payment text wraps in a 30-unit-high box whose width shrinks as the
                        ' totals column at option 25 moves right.
                        Dim r3 As New Rectangle(Plt_Opciones(24), Cory, 800 - Val(Plt_Opciones(25)) + 50, 30)
                        ev.Graphics.DrawString("Pagado en: " & MontosPagos1.ToString(), New Font("Arial", 6, FontStyle.Bold), Brushes.Black, r3, Fuentee)
                        Cory += 22
                    End If
                End If
                ' Totals are skipped for country code 862, just as the price columns were.
                If Not MyCodeCountry = 862 Then
                    Cory += EspacioLineas
                    ev.Graphics.DrawString("Sub Total ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, formatedText)
                    Cory += EspacioLineas
                    ev.Graphics.DrawString("Descuentos " & prdes1 & " % ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, formatedText)

                    Cory += EspacioLineas
                    ev.Graphics.DrawString("Recargos " & prRec1 & " % ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, formatedText)

                    Cory += EspacioLineas
                    ' Each of the exempt and taxed base lines prints only when its amount is
                    ' positive, and Cory moves only for lines drawn, so missing rates leave no
                    ' gap.
                    If Be > 0 Then
                        ev.Graphics.DrawString("Total Exento ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                        ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, formatedText)
                        Cory += EspacioLineas
                    End If
                    If B1 > 0 Then
                        ' Each tax line shows the rate and the converted base on the left and the
                        ' converted tax amount I1, I2 or I3 right-aligned in the totals column.
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " % Sobre B.I. " & Format(LTmonedaCH(LocalVmoneda1, B1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                        ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, I1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, formatedText)
                        Cory += EspacioLineas
                    End If
                    If B2 > 0 Then
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " % Sobre B.I. " & Format(LTmonedaCH(LocalVmoneda1, B2, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                        ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, I2, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, formatedText)
                        Cory += EspacioLineas
                    End If
                    If B3 > 0 Then
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " % Sobre B.I. " & Format(LTmonedaCH(LocalVmoneda1, B3, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                        ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, I3, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, formatedText)
                        Cory += EspacioLineas
                    End If

                    If B4 > 0 Then
                        ' The fourth base line shows only the tax name from DevTaxNameSTR(4) and
                        ' the base, with no tax amount beside it.
                        ev.Graphics.DrawString("B.I. " & DevTaxNameSTR(4) & " " & Format(LTmonedaCH(LocalVmoneda1, B4, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                        Cory += EspacioLineas
                    End If

                    ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString, New Font("Arial", 14, FontStyle.Bold), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 14, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, formatedText)
                    ' Option 60 sets the gap after the total in steps of 20; a value of 0 puts the
                    ' next line right on top of the total's row.
                    Cory += 20 * Plt_Opciones(60)
                    If Plt_Opciones(2) = 1 Then
                        ' Num2Text writes the converted amount due in words, after the currency
                        ' name.
                        ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString)), New Font("Arial", 9, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory) 'monto en letras
                        Cory += EspacioLineas
                    End If
                End If

            End If

            ' This message depends only on option 2 and a non-empty text, so it prints even when
            ' the totals block is switched off.
            If Plt_Opciones(2) = 1 And mensajeNuevo1.ToString <> Nothing Then
                ev.Graphics.DrawString(mensajeNuevo1.ToString, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
                Cory += EspacioLineas
            End If
            If MensajeEnFacturayNotas.ToString <> Nothing Then
                Dim NDlen As Integer = EspacioLineas
                ' Notes longer than 100 characters get a box two item rows tall so they can wrap
                ' to a second line.
                If MensajeEnFacturayNotas.ToString.Length > 100 Then NDlen = EspacioLineasItems * 2
                Dim r2 As New Rectangle(Plt_Opciones(24), Cory, 760, NDlen)
                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, r2, Fuentee)
                Cory += NDlen
            End If
            ' StrDup draws a line of 60 underscores for handwritten remarks.
            ev.Graphics.DrawString("Observaciones: " & StrDup(60, "_"), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)
            Cory += EspacioLineas
            If Plt_Opciones(16) = 1 Then
                ' Any failure while building or drawing the barcode is caught and ignored, so the
                ' page still finishes without it.
                Try
                    Cory += EspacioLineas
                    Dim ancw As Int16 = 100
                    Dim axncw As Int16 = 50
                    ' Centers the 100-wide Code128 image: with a margin width of 700 this is
                    ' (760/2) - 50 = 330, added to CorX.
                    Dim MasXi As Integer = ((ev.MarginBounds.Width + 60) / 2) - (ancw / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + MasXi, Cory, ancw, axncw)
                    Cory += axncw
                Catch ex As Exception
                End Try
            End If
            Cory += Val(Plt_Opciones(21)) * 20
            ' Both counters are reset and HasMorePages is set to False, which ends the job and
            ' lets the next print start from row 0.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 20
            ev.HasMorePages = False
        Else
            ' On a page that is not the last, ItemsImpresos keeps its value so the next call
            ' resumes at the next row, and only the per-page counter is cleared.
            If Plt_Opciones(4) = 1 Then ev.Graphics.DrawString("Items Impresos " & ItemsImpresos & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory) 'total de items
            ItemsActuales = 0
            Cory = 20
            ev.HasMorePages = True
        End If
    End Sub


End Class
