' Draws one page of a printed sales document: an invoice, a credit note or a debit note. Each page
' gets the same header: a title, the document number, optional order, seller and transport lines,
' and the customer block. The item rows then resume from the shared item index. When the index
' passes the last item, it draws the totals, taxes, foreign-currency amounts, legends and an
' optional barcode, then resets the shared counters. On any earlier page it sets HasMorePages so
' the print framework calls it again. The class fields Cory, ItemsImpresos and ItemsActuales carry
' the vertical position and item progress between these calls.
Imports TfhkaNet.IF
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ControlChars
Imports MySql.Data.Types
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Drawing
Imports System.Web.UI.WebControls
Imports System.Math
Partial Public Class Facturacion
#Region "PLANTILLAS"
    ''' <summary>
    ''' The print framework calls this once per page. Each call redraws the full header before
    ''' continuing the item list from ItemsImpresos.
    ''' </summary>
    Private Sub Flegal_Sencilla2(ByVal sender As Object, ByVal ev As Printing.PrintPageEventArgs)

        ' SF is right-aligned, so every X passed together with SF is the right edge of the text
        ' rather than its start.
        Dim SF As New StringFormat
        Dim SF7 As New Font("Arial", 8, FontStyle.Bold)
        ' SColeti centres the exchange-rate note inside its rectangle. SDescLeft left-aligns the
        ' customer address inside its rectangle.
        Dim SColeti As New StringFormat(StringFormatFlags.NoClip)
        Dim SDescLeft As New StringFormat(StringFormatFlags.NoClip)
        SColeti.Alignment = StringAlignment.Center
        SDescLeft.Alignment = StringAlignment.Near
        SF.Alignment = StringAlignment.Far

        ' The starting height is template option 17 times 20, so option 17 = 3 starts at 60.
        ' TituloFactura then draws the title and returns the new vertical position.
        Cory = Plt_Opciones(17) * 20
        Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)),
                             Val(Plt_Opciones(44)))
        ' Yi keeps the top of the header so the optional border at option 58 can span from here to
        ' the end of the header block.
        Dim Yi As Integer = Cory + 2
        ' aqui se cambian los ejes a la primera columna

        If Plt_Opciones(0) = 1 Then
            ' Moves down one line of the 8-pt bold font before the series line, so the series sits
            ' below the title.
            Cory += SF7.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Serie " & NserieLocal.ToString, New Font("Arial", 10, FontStyle.Bold), Brushes.Black,
                                   Plt_Opciones(23), Cory, SF)
        End If
        ' This extra line leaves the gap that the "processed by" note below draws back into.
        Cory += SF7.GetHeight(ev.Graphics)

        ' The text from Plt_Datos(1) is added to the document label only when option 11 is 1;
        ' otherwise the label ends with a space and nothing more.
        Dim Nfis As String = ""
        If Plt_Opciones(11) = 1 Then
            Nfis = Plt_Datos(1)
        End If

        Dim SDocSTR As String = DocSTR.ToString & " "
        Dim LasNfac As String = NFacturaGeneral

        ' EtipoDoc picks both the label and the number: 1 gives a credit note, 2 a debit note, and
        ' any other value the invoice with DocSTR as its label.
        If EtipoDoc = 1 Then
            SDocSTR = "Nota de Crédito " & Nfis
            LasNfac = NCreditoGeneral
        ElseIf EtipoDoc = 2 Then
            SDocSTR = "Nota de Débito " & Nfis
            LasNfac = NDebitogeneral
        Else
            SDocSTR = DocSTR.ToString & " " & Nfis
            LasNfac = NFacturaGeneral
        End If
        ' Option 19 is the zero-padded width: with option 19 = 8, "123" becomes "00000123". A
        ' non-numeric number is left as it is.
        If Plt_Opciones(19) > 0 And IsNumeric(LasNfac) Then
            Dim SS As String = Format(Val(LasNfac), StrDup(Plt_Opciones(19), "0"))
            LasNfac = SS
        End If
        ' The number of the affected document is padded the same way, because it appears in the
        ' note's link line further down.
        Dim LasNfacAfecta As String = NdocAfectado1.ToString
        If Plt_Opciones(19) > 0 And IsNumeric(LasNfacAfecta) Then
            Dim SS As String = Format(Val(LasNfacAfecta), StrDup(Plt_Opciones(19), "0"))
            LasNfacAfecta = SS
        End If
        Dim Descnumcontrol As String = ""
        ' The control number is appended to the document line only with digital invoicing on and a
        ' non-empty NControlft.
        If UsingDigInvoice And NControlft <> "" Then Descnumcontrol = "    Nro. Control: " & NControlft
        If UsingDigInvoice And NControlft <> "" Then
            ' The "processed by" note is drawn one 8-pt line above Cory, in the gap left by the
            ' earlier step, so it does not push the layout down. SF7 becomes italic only for this
            ' line; the next step replaces it.
            Dim YcoryC As Integer = Cory - SF7.GetHeight(ev.Graphics)
            SF7 = New Font("Arial", 8, FontStyle.Italic)
            ev.Graphics.DrawString("Documento procesado mediante " & ImpFact.ToString, SF7, Brushes.Gray,
                                   Plt_Opciones(23), YcoryC, SF)
        End If

        ' Cory advances by the 12-pt line height even when option 8 hides the document line, so
        ' the rest of the layout stays in place.
        SF7 = New Font("Arial", 12, FontStyle.Bold)
        If Plt_Opciones(8) = 1 Then
            ev.Graphics.DrawString(SDocSTR & LasNfac & Descnumcontrol, SF7, Brushes.Black, Plt_Opciones(23), Cory, SF)
        End If
        Cory += SF7.GetHeight(ev.Graphics)
        ' Option 47 is the font size shared by the order line, seller, transport, customer name,
        ' customer ID and note link line.
        SF7 = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)
        If Plt_Opciones(61) = 1 Then
            If EtipoDoc = 0 Then
                ev.Graphics.DrawString("Pedido: " & PedNum1, SF7, Brushes.Black, Plt_Opciones(23), Cory, SF)
            Else
                ev.Graphics.DrawString("N. Interno: " & PedNum1, SF7, Brushes.Black, Plt_Opciones(23), Cory, SF)
            End If
            Cory += SF7.GetHeight(ev.Graphics)
        End If
        SF7 = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ' In VB, comparing a string with Nothing treats Nothing as an empty string, so this tests
        ' for a non-empty seller name (cut to 25 characters).
        If vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString("Vendedor:" & VB.Left(vendedor1.ToString, 25), SF7, Brushes.Black, Plt_Opciones(23), Cory, SF)
            Cory += SF7.GetHeight(ev.Graphics)
        End If

        ' The transport line does not move Cory itself; the step after it always advances one line
        ' plus 1, whether or not transport was drawn.
        If Plt_Opciones(7) = 1 Then
            If Transportes1.ToString <> Nothing Then
                ev.Graphics.DrawString("Transporte: " & VB.Left(Transportes1.ToString, 50), SF7, Brushes.Black,
                                       Plt_Opciones(23), Cory, SF)
            End If
        End If
        Cory += SF7.GetHeight(ev.Graphics) + 1
        ' The customer name starts 30 pixels right of option 22 and is drawn without a format, so
        ' it is left-aligned.
        ev.Graphics.DrawString(Clinti1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, 30 + Plt_Opciones(22), Cory)
        Cory += 25
        SF7 = New Font("Arial", 6, FontStyle.Regular)
        ' The address and phone wrap inside a box two 6-pt lines tall plus 3. With option 22 = 20,
        ' the box starts at x 60 and is 780 wide.
        Dim CustomerREctangle As New Rectangle((Plt_Opciones(22) + 40), Cory, (800 - Plt_Opciones(22)), SF7.GetHeight(ev.Graphics) * 2 + 3)
        ev.Graphics.DrawString(Diri1.ToString & ". Tlf. " & Tili1.ToString, SF7, Brushes.Black, CustomerREctangle, SDescLeft)

        ' Name, address and ID rows are spaced by fixed 25-pixel steps, whatever the font sizes.
        Cory += 25
        ev.Graphics.DrawString(Cii1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22), Cory)

        SF7 = New Font("Arial", 7, FontStyle.Regular)
        ' Invoices show the payment condition with the due date; Cond_pago1 True selects CREDITO.
        ' Notes instead show a line linking them to the affected document number and date.
        If EtipoDoc = 0 Then
            If Cond_pago1 = True Then ' Es a credito
                ev.Graphics.DrawString("CREDITO,   Vence: " & FechaVence1.ToString, SF7, Brushes.Black, (Plt_Opciones(22) + 280), Cory, SF)
            Else
                ev.Graphics.DrawString("CONTADO,   Vence: " & FechaVence1.ToString, SF7, Brushes.Black, (Plt_Opciones(22) + 280), Cory, SF)
            End If
        Else
            ev.Graphics.DrawString(SDocSTR & " Vinculada a " & DocSTR.ToString & " # " & LasNfacAfecta & ", de Fecha: " & FechaAfecta1.ToString,
                                   New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Cory, SF)
        End If
        SF7 = New Font("Arial", 8, FontStyle.Bold)
        ' The issue date is right-aligned 100 pixels left of option 23, on the same row as the ID
        ' and condition.
        ev.Graphics.DrawString(FechaEmite1.ToString, SF7, Brushes.Black, Plt_Opciones(23) - 100, Cory, SF)
        Cory += 35
        SF7 = New Font("Arial", 7, FontStyle.Regular)

        ' The header border runs from Yi to the current Cory. Its width is the margin width plus
        ' 140.
        If Plt_Opciones(58) = 1 Then
            ev.Graphics.DrawRectangle(Pens.Black, CorX - 2, Yi, ev.MarginBounds.Width + 140, Cory - Yi)

        End If

        ' Option 18 adds that many blank 7-pt lines before the items. Option 69 = 0 adds 20 more
        ' pixels.
        Cory += SF7.GetHeight(ev.Graphics) * Plt_Opciones(18)
        If Plt_Opciones(69) = 0 Then Cory = Cory + 20

        ' Option 48 sets the item font. Every row step in the loop uses this font's height.
        SF7 = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
        Dim Lote As String

        ' ItemsActuales counts printed rows on this page, not items; a wrapped description, a lot
        ' line and a serial line each add an extra row. ItemsImpresos is the item index into Objtt
        ' and carries over between pages.
        While ItemsActuales < MaxItems
            ' MaximoTotal is the last item index that will be printed. The loop stops when the
            ' page row limit is reached or the index passes that last item.
            If ItemsImpresos > MaximoTotal Then Exit While
            Dim Impresionunitem As Boolean = False
            ' Column 0 is tested as a quantity. Rows at zero or below still print their
            ' description, lot and serial, but no quantity, code, prices or tax mark.
            If Objtt(0, ItemsImpresos).Value > 0 Then

                Dim SDesc As String = ""
                ' With option 49 on, the quantity is followed by column 6, or by column 22 when
                ' column 23 holds a value above 1.
                If Plt_Opciones(49) = 1 Then
                    SDesc = "  " & Objtt(6, ItemsImpresos).Value
                    If Val(Objtt(23, ItemsImpresos).Value) > 1 Then SDesc = "  " & Objtt(22, ItemsImpresos).Value
                End If
                Impresionunitem = True
                ev.Graphics.DrawString(Objtt(0, ItemsImpresos).Value & SDesc, SF7, Brushes.Black, Plt_Opciones(33), Cory,
                                       SF)

            End If
            ' The code column prints only with option 27 and only when the quantity was drawn, cut
            ' to 15 characters.
            If Plt_Opciones(27) = 1 And Impresionunitem = True Then _
                ev.Graphics.DrawString(VB.Left(Objtt(1, ItemsImpresos).Value, 15), SF7, Brushes.Black, Plt_Opciones(34), Cory)
            Lote = ""
            ' A lot line is built only when columns 18 and 19 are both non-empty, as "Lote # a-b".
            If Plt_Opciones(10) = 1 Then
                If Objtt(18, ItemsImpresos).Value <> "" And Objtt(19, ItemsImpresos).Value <> "" Then
                    Lote = "Lote # " & Objtt(18, ItemsImpresos).Value & "-" & Objtt(19, ItemsImpresos).Value
                End If
            End If
            Dim Sdes As String = Objtt(2, ItemsImpresos).Value
            ' Only the exact forms "total" and "TOTAL" are rewritten with an asterisk; mixed case
            ' such as "Total" passes unchanged, on the second row below as well.
            ev.Graphics.DrawString(VB.Left(Sdes.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42)), SF7, Brushes.Black, Plt_Opciones(35), Cory)
            ' A description longer than option 42 wraps into exactly one more row; text past twice
            ' that length is dropped. With option 42 = 30 and 70 characters, rows hold 1–30 and
            ' 31–60. Cory moves first, so the unit, prices and tax of that item print on the
            ' second row.
            If Sdes.Length > Plt_Opciones(42) Then
                ItemsActuales += 1
                Cory += SF7.GetHeight(ev.Graphics) + 1
                ev.Graphics.DrawString(Mid(Sdes.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42) + 1, Plt_Opciones(42)), SF7, Brushes.Black, Plt_Opciones(35), Cory)
            End If
            If Plt_Opciones(29) = 1 Then ev.Graphics.DrawString(Objtt(7, ItemsImpresos).Value, SF7, _
                                          Brushes.Black, Plt_Opciones(36), Cory)
            ' Prices are converted with LTmonedaCH using LocalVmoneda1 into the selected currency
            ' MonedaSe. Column 3 goes at option 37 and column 4 at option 38, both right-aligned.
            If Objtt(0, ItemsImpresos).Value > 0 Then
                If Plt_Opciones(30) = 1 Then _
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Objtt(3, ItemsImpresos).Value, MonedaSe.ToString), "#,##0.00"),
                                           SF7, Brushes.Black, Plt_Opciones(37), Cory, SF)
                ' The foreign-currency prices of column 3 are added only when the selected
                ' currency equals Mone. Each uses the rate from DevMonedaValorcambioDeCobroDBL for
                ' that currency.
                If MonedaSe.ToString = Mone.ToString Then
                    If Plt_Opciones(12) = 1 Then _
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString),
                                                                     Objtt(3, ItemsImpresos).Value, Monex1.ToString),
                                                          DecTot, 1), SF7, Brushes.Black, Plt_Opciones(14), Cory, SF)
                    If Plt_Opciones(13) = 1 Then _
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString),
                                                                     Objtt(3, ItemsImpresos).Value, Monex2.ToString), DecTot,
                                                          1), SF7, Brushes.Black, Plt_Opciones(15), Cory, SF)
                End If
                If Plt_Opciones(31) = 1 Then _
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Objtt(4, ItemsImpresos).Value, MonedaSe.ToString),
                                                  "#,##0.00"), SF7, Brushes.Black, Plt_Opciones(38), Cory, SF)

                ' Column 16 prints only when numeric and above zero, formatted "00.00": 5 prints
                ' as 05.00.
                If IsNumeric(Objtt(16, ItemsImpresos).Value) Then
                    If Plt_Opciones(50) = 1 And Objtt(16, ItemsImpresos).Value > 0 Then _
                        ev.Graphics.DrawString(Format(CDbl(Objtt(16, ItemsImpresos).Value), "00.00"),
                                               SF7, Brushes.Black, Plt_Opciones(51),
                                               Cory)
                End If

            End If
            ' The tax column shows the rate from DevTaxNowValorDbl for column 5. A rate of zero or
            ' below prints "(E)".
            If Plt_Opciones(32) = 1 Then
                If Val(Objtt(0, ItemsImpresos).Value) > 0 Then
                    Dim LaExenta As Double = DevTaxNowValorDbl(Objtt(5, ItemsImpresos).Value)
                    Dim Exenta As String = "(E)"
                    If LaExenta > 0 Then Exenta = My_Formati(LaExenta, DecTot, 0)
                    ev.Graphics.DrawString(Exenta, SF7, Brushes.Black,
                                           Plt_Opciones(39), Cory, SF)
                End If
            End If
            ' The lot row sits one line below and uses one of the page's row slots.
            If Lote <> "" Then
                Cory += SF7.GetHeight(ev.Graphics) + 1
                ev.Graphics.DrawString(VB.Left(Lote, 90), SF7, Brushes.Black, Plt_Opciones(35), Cory)
                ItemsActuales += 1
            End If

            ' Like the lot line, this serial row moves Cory down and adds to ItemsActuales. "#" in
            ' column 10 separates serials and prints as two spaces.
            If Serfact = False And PREPARAsERIAL = False Then
                If Trim(Objtt(10, ItemsImpresos).Value) <> Nothing Then
                    Cory += SF7.GetHeight(ev.Graphics) + 1
                    ItemsActuales += 1
                    ev.Graphics.DrawString("S/N: " & Replace(Objtt(10, ItemsImpresos).Value, "#", "  "), SF7, Brushes.Black,
                                           Plt_Opciones(35), Cory)
                End If


            End If
            ' Both counters advance once per item here; the extra rows for wrapping, lots and serials
            ' were already counted above.
            ItemsImpresos += 1
            ItemsActuales += 1
            Cory += SF7.GetHeight(ev.Graphics) + 1
        End While

        ' The coupon text prints after the items on every page, not only the last one.
        If CuponDesco.ToString <> "" Then
            ev.Graphics.DrawString(VB.Left(CuponDesco.ToString, 90), SF7, Brushes.Black, Plt_Opciones(35), Cory)
            Cory += SF7.GetHeight(ev.Graphics) + 1
        End If

        ' All items have been passed, so this is the last page. Unused row slots are skipped so
        ' the totals block starts at a fixed height. With MaxItems 20, 12 rows used and a 13-pixel
        ' font, Cory drops 8 × 14 = 112.
        If ItemsImpresos > MaximoTotal Then
            Cory += Max(0, MaxItems - ItemsActuales) * (SF7.GetHeight(ev.Graphics) + 1)
            ' Yi is reused as the top of the totals block, for the second border drawn near the
            ' end.
            Yi = Cory - 1
            If Plt_Opciones(4) = 1 Then

                ' The count shown is the item index counter. Rows with zero quantity are included
                ' in it.
                Cory += SF7.GetHeight(ev.Graphics) + 1
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, New Font("Arial", 8, FontStyle.Bold), Brushes.Black,
                                       Plt_Opciones(24) + 100, Cory)
            End If

            ' Option 55 gates every amount on this page: payments, amount in words, totals, taxes
            ' and the legends up to the closing border.
            If Plt_Opciones(55) = 1 Then
                If Plt_Opciones(1) = 1 Then
                    If EtipoDoc = 0 Then
                        Cory += SF7.GetHeight(ev.Graphics)
                        ev.Graphics.DrawString("Pagado en: " & MontosPagos1.ToString, New Font("Arial", 6, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
                    End If
                End If

                If Plt_Opciones(2) = 1 Then
                    Cory += SF7.GetHeight(ev.Graphics)
                    ' The grand total, converted and formatted with DecTot decimals, is passed to
                    ' Num2Text to be written out in words.
                    ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), DecTot, 0)), SF7, Brushes.Black, Plt_Opciones(24), Cory)
                End If
            End If
            Cory += SF7.GetHeight(ev.Graphics) + 5
            ' Both messages print only when non-empty, each one line lower, 100 pixels right of
            ' option 24.
            If mensajeNuevo1.ToString <> Nothing Then
                Cory += SF7.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(mensajeNuevo1.ToString, New Font("Arial", 8, FontStyle.Bold), Brushes.Black,
                                           Plt_Opciones(24) + 100, Cory)
            End If
            If MensajeEnFacturayNotas.ToString <> Nothing Then
                Cory += SF7.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString, New Font("Arial", 8, FontStyle.Regular), Brushes.Black,
                                           Plt_Opciones(24) + 100, Cory)
            End If

            Cory += SF7.GetHeight(ev.Graphics) + 10

            ' In the totals column, amounts are right-aligned at option 25 and labels sit at
            ' option 54.
            If Plt_Opciones(55) = 1 Then
                If Tot_Recargo1 > 0 Then
                    ev.Graphics.DrawString("Recargos " & prRec1 & " % ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, SF)
                    Cory += SF7.GetHeight(ev.Graphics) + 1
                End If
                If Plt_Opciones(59) > 0 Then
                    If MonedaSe.ToString = Mone.ToString Then
                        ' Foreign totals use their own Y counter, 15 pixels apart, and never move
                        ' Cory. They share rows with the subtotals that follow but sit at option
                        ' 24.
                        Dim YcoryMonex As Integer = Cory

                        Dim SWFont As New Font("Arial", 7, FontStyle.Bold)

                        If Plt_Opciones(12) = 1 And Monex1.ToString <> "" Then
                            ev.Graphics.DrawString("Total en " & Monex1.ToString & " " & My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString), MontoApagar1,
                                                                                                              Monex1.ToString),
                                                                                                    DecTot, 1), SWFont,
                                                   Brushes.Black, Plt_Opciones(24), YcoryMonex)
                            YcoryMonex = YcoryMonex + 15
                        End If

                        If Plt_Opciones(13) = 1 And Monex2.ToString <> "" Then _
                            ev.Graphics.DrawString("Total en " & Monex2.ToString & " " & My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), MontoApagar1, Monex2.ToString), DecTot, 1), SWFont,
                                                   Brushes.Black, Plt_Opciones(24), YcoryMonex)
                    End If
                End If

                ' Be is printed with its label only when above zero. The following B1 is always
                ' printed.
                If Be > 0 Then
                    ev.Graphics.DrawString("Total Exento ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, SF)
                    Cory += SF7.GetHeight(ev.Graphics) + 1
                End If
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, B1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Regular), Brushes.Black,
                                       Plt_Opciones(25), Cory, SF)
                Cory += SF7.GetHeight(ev.Graphics) + 4
                ' B2 to B4 each take a row only when above zero, so empty bases leave no gap.
                If B2 > 0 Then
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, B2, MonedaSe.ToString), "#,##0.00"),
                                           New Font("Arial", 8, FontStyle.Regular), Brushes.Black,
                                           Plt_Opciones(25), Cory, SF)
                    Cory += SF7.GetHeight(ev.Graphics) + 4
                End If
                If B3 > 0 Then
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, B3, MonedaSe.ToString), "#,##0.00"),
                                           New Font("Arial", 8, FontStyle.Regular), Brushes.Black,
                                           Plt_Opciones(25), Cory, SF)
                    Cory += SF7.GetHeight(ev.Graphics) + 4
                End If
                If B4 > 0 Then
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, B4, MonedaSe.ToString), "#,##0.00"),
                                           New Font("Arial", 8, FontStyle.Regular), Brushes.Black,
                                           Plt_Opciones(25), Cory, SF)
                    Cory += SF7.GetHeight(ev.Graphics) + 4
                End If
                ' The IGTF base line prints only when LocalTaxIGTF is above zero. Its label and
                ' amount are drawn as one right-aligned string.
                If LocalTaxIGTF > 0 Then
                    ev.Graphics.DrawString("B. I. IGTF AL 03 % " & Format(LTmonedaCH(LocalVmoneda1, LocalTaxIGTF, MonedaSe.ToString), "#,##0.00"),
                                           New Font("Arial", 8, FontStyle.Regular), Brushes.Black,
                                           Plt_Opciones(25), Cory, SF)
                    Cory += SF7.GetHeight(ev.Graphics) + 2
                End If

                ' The discount percentage sits 20 pixels right of the amount's right edge, next to
                ' the right-aligned discount total.
                If prdes1 > 0 Then
                    ev.Graphics.DrawString(prdes1 & " % ",
                                           New Font("Arial", 8, FontStyle.Regular),
                                           Brushes.Black, Plt_Opciones(25) + 20, Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), "#,##0.00"),
                                           New Font("Arial", 8, FontStyle.Bold),
                                           Brushes.Black, Plt_Opciones(25), Cory, SF)
                    Cory += SF7.GetHeight(ev.Graphics) + 4
                End If
                ' Each tax row is drawn 5 pixels below Cory, with its label Iva1–Iva3 80 pixels
                ' right of the amount's right edge.
                If I1 > 0 Then
                    ev.Graphics.DrawString(Iva1,
                                           New Font("Arial", 8, FontStyle.Regular),
                                           Brushes.Black, Plt_Opciones(25) + 80, Cory + 5)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, I1, MonedaSe.ToString), "#,##0.00"),
                                           New Font("Arial", 8, FontStyle.Bold),
                                           Brushes.Black, Plt_Opciones(25), Cory + 5, SF)
                    Cory += SF7.GetHeight(ev.Graphics) + 4
                End If
                If I2 > 0 Then
                    ev.Graphics.DrawString(Iva2,
                                           New Font("Arial", 8, FontStyle.Regular),
                                           Brushes.Black, Plt_Opciones(25) + 80, Cory + 5)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, I2, MonedaSe.ToString), "#,##0.00"),
                                           New Font("Arial", 8, FontStyle.Bold),
                                           Brushes.Black, Plt_Opciones(25), Cory + 5, SF)
                    Cory += SF7.GetHeight(ev.Graphics) + 4
                End If
                If I3 > 0 Then
                    ev.Graphics.DrawString(Iva3,
                                           New Font("Arial", 8, FontStyle.Regular),
                                           Brushes.Black, Plt_Opciones(25) + 80, Cory + 5)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, I3, MonedaSe.ToString), "#,##0.00"),
                                           New Font("Arial", 8, FontStyle.Bold),
                                           Brushes.Black, Plt_Opciones(25), Cory + 5, SF)
                    Cory += SF7.GetHeight(ev.Graphics) + 4
                End If
                If LocalTaxIGTF > 0 Then
                    ' The IGTF amount itself comes from DevCalculoTotalIGTF applied to the IGTF
                    ' base.
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), "#,##0.00"),
                                           New Font("Arial", 8, FontStyle.Bold),
                                           Brushes.Black, Plt_Opciones(25), Cory + 5, SF)
                    Cory += SF7.GetHeight(ev.Graphics) + 2
                End If

                ' The grand total is drawn 10 pixels lower in 9-pt bold without moving Cory.
                ' Option 60 then sets how many 7-pt lines to skip past it.
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), "#,##0.00"),
                                       New Font("Arial", 9, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory + 10, SF)


                Cory += SF7.GetHeight(ev.Graphics) * Plt_Opciones(60)

                If Plt_Opciones(56) = 1 Then
                    Cory += SF7.GetHeight(ev.Graphics) * 2
                    ' The exchange-rate note is centred in a box 40 high and option 25 + 100 wide.
                    ' It is built by ColetillaTasaCambio from the total, base, tax, exempt amount
                    ' and IGTF base.
                    Dim CRect As New Rectangle(Plt_Opciones(24), Cory, Val(Plt_Opciones(25)) + 100, 40)
                    SF7 = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString(ColetillaTasaCambio(MontoApagar1, B1, I1, Be, LocalTaxIGTF), SF7, Brushes.Black, CRect, SColeti)
                    Cory += 20
                End If

                ' The legend prints only when DevolverLeyendaformlIbreVzla returns text, starting
                ' at CorX in 8-pt bold.
                Dim Coj As String = DevolverLeyendaformlIbreVzla()
                If Coj <> "" Then
                    Cory += SF7.GetHeight(ev.Graphics)
                    SF7 = New Font("Arial", 8, FontStyle.Bold)
                    ev.Graphics.DrawString(Coj, SF7, Brushes.Black, CorX, Cory)
                End If

                If Plt_Opciones(57) = 1 Then
                    Cory += 22
                    SF7 = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString("Responsable: _____________________________________________", SF7, Brushes.Black, Plt_Opciones(24), Cory)
                End If

                ' This second border spans from the top of the totals block to the current Cory.
                If Plt_Opciones(58) = 1 Then
                    ev.Graphics.DrawRectangle(Pens.Black, CorX - 2, Yi, ev.MarginBounds.Width + 140, Cory - Yi)
                End If
            End If

            ' This message is drawn even when option 55 hides the amounts.
            If FisMsgDynamic.ToString <> Nothing Then
                Cory += SF7.GetHeight(ev.Graphics)
                SF7 = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(FisMsgDynamic.ToString, SF7, Brushes.Black, Plt_Opciones(24), Cory)
            End If

            ' Option 16 draws a Code 128 barcode of PedNum1, 100 by 50, centred across the margin
            ' width plus 60. For width 700 that is 380 − 50 = 330. Any failure while making or
            ' drawing it is ignored, so the page still finishes.
            If Plt_Opciones(16) = 1 Then
                Try
                    Cory += SF7.GetHeight(ev.Graphics)
                    Dim Ancho As Int16 = 100
                    Dim LArgo As Int16 = 50

                    Dim Cx As Integer = (ev.MarginBounds.Width + 60) / 2 - (Ancho / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + Cx, Cory, Ancho, LArgo)
                Catch ex As Exception

                End Try

            End If
            ' The shared counters and coordinates are cleared so the next print job starts at the
            ' first item. HasMorePages False ends this job.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 0

            ev.HasMorePages = False

        Else
            ' On an earlier page, the note shows how far the items got. Only ItemsActuales and
            ' Cory reset; ItemsImpresos stays, so the next call resumes at the next item.
            If Plt_Opciones(4) = 1 Then
                Cory += SF7.GetHeight(ev.Graphics)
                ev.Graphics.DrawString("Items Impresos " & ItemsImpresos & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
            End If
            ItemsActuales = 0
            Cory = 0
            ev.HasMorePages = True
        End If
    End Sub

#End Region

End Class
