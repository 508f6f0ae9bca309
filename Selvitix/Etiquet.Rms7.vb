' Draws price labels for the rows of the Db1 grid, as a page handler for a print job. Each pass of
' the loop lays out one label from top to bottom: an optional title and company line, a barcode,
' up to three chosen text lines (code, description, reference or a stack of price blocks) and a
' date, all moving one vertical cursor down the page. The form-level fields linea and PorActual
' pick the current row and copy, so a row repeats as many times as its quantity column asks.
' ItemsActuales caps the labels on one page and ItemsImpresos caps the whole job, and HasMorePages
' makes the next page resume from the same row and copy.
Imports System.Drawing.Printing
Imports System.Text

Partial Public Class Etiquet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once per printed page. The labels on a page stack downward because Marginy is never
    ''' reset inside the loop, so each label starts where the previous one ended.
    ''' </summary>
    Private Sub Rms7(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim Marginx, Marginy As Integer
        Dim sformat2 As New StringFormat
        Dim sformat As New StringFormat(StringFormatFlags.NoClip)
        Dim sformatcenter As New StringFormat(StringFormatFlags.NoClip)

        ' The starting font is Arial 8. Each later section disposes the current font before
        ' creating a new one at its own size, and the last font is disposed once the loop ends.
        Dim sfont As New Font("Arial", 8, FontStyle.Regular)

        ' Every text call below passes sformatcenter, and that format is set to Near, so label
        ' text is left-aligned inside its rectangle.
        sformat2.Alignment = StringAlignment.Far
        sformat.Alignment = StringAlignment.Center
        sformatcenter.Alignment = StringAlignment.Near

        ' Marginx and Marginy are the cursor for the current drawing position. They are Integer,
        ' so each Single height added from GetHeight is rounded when it is assigned.
        Marginx = 2
        Marginy = 2

        Dim vrcambio, conivas, precio_final, stsplit() As String, pricing, intemoneda, combo1, combo2, combo3, combo4 As String, ponmoneda As Boolean
        Dim pricex, pricex1, pricex2, especial, preciomayor As Double
        Dim textoprecio2, textoespecial, textomayor, preciomayorx, especialx, precio_finalpricing, precio_finalpricingx As String
        Dim porcentaje As Double
        Dim tasaoRef As String

        vrcambio = txtprex.Text & " " & lblhidemoneda.Text

        ' With maxItems 4 and maximoTotal 10, the pages hold 4, 4 and 2 labels. The loop stops
        ' early when the page cap is reached, and stops for good when the job cap is reached.
        While ItemsActuales < maxItems And ItemsImpresos < maximoTotal

            ' The title is drawn again at the top of every label, not just once per page, with its
            ' point size taken from nuoferta.
            If chktitulo.CheckState = CheckState.Checked Then
                Dim firstpositionimpreso As Integer = Val(nuoferta.Value)
                sfont.Dispose()
                sfont = New Font("Arial", firstpositionimpreso, FontStyle.Bold)
                ev.Graphics.DrawString(txtmensoferta.Text, sfont, Brushes.Black, New Rectangle(Marginx, Marginy, Vwidth, firstpositionimpreso), sformatcenter)
                Marginy += sfont.GetHeight(ev.Graphics)
            End If
            ' Picks the tax rate whose name matches column 6 of the current row. A name that
            ' matches none of the three gives 0.
            If Db1.Item(6, linea).Value = DevTaxNameSTR(1) Then
                porcentaje = Iva1
            ElseIf Db1.Item(6, linea).Value = DevTaxNameSTR(2) Then
                porcentaje = Iva2
            ElseIf Db1.Item(6, linea).Value = DevTaxNameSTR(3) Then
                porcentaje = Iva3
            Else
                porcentaje = 0
            End If
            intemoneda = "(E)"
            pricex = 0
            pricex1 = 0
            pricex2 = 0
            especial = 0
            preciomayor = 0
            ' Columns 2, 7, 8, 9 and 10 hold the five prices. A cell that is not numeric leaves
            ' its price at 0, which hides that price block further down.
            If IsNumeric(Db1.Item(2, linea).Value) Then pricex = Db1.Item(2, linea).Value
            If IsNumeric(Db1.Item(7, linea).Value) Then pricex1 = Db1.Item(7, linea).Value
            If IsNumeric(Db1.Item(8, linea).Value) Then pricex2 = Db1.Item(8, linea).Value
            If IsNumeric(Db1.Item(9, linea).Value) Then especial = Db1.Item(9, linea).Value
            If IsNumeric(Db1.Item(10, linea).Value) Then preciomayor = Db1.Item(10, linea).Value
            tasaoRef = Db1.Item(11, linea).Value
            ' Appending ";;;" guarantees at least four parts, so indexes 0 to 2 always exist. For
            ' example, "6;12" splits into "6", "12", "" and more blanks, which gives combo1
            ' "Precio x (6)" and combo2 "Precio x (12)", while combo3 stays empty because Val("")
            ' is 0.
            stsplit = Split(Db1.Item(11, linea).Value & ";;;", ";")
            combo1 = ""
            combo2 = ""
            combo3 = ""
            combo4 = ""
            If Val(stsplit(0)) > 0 Then combo1 = "" & "Precio x (" & stsplit(0) & ")"
            If Val(stsplit(1)) > 0 Then combo2 = "" & "Precio x (" & stsplit(1) & ")"
            ' The pack caption (combo3) is shown later with the price from column 10, while combo1
            ' and combo2 go with columns 7 and 8.
            If Val(stsplit(2)) > 0 Then combo3 = "" & "Precio Pack (" & stsplit(2) & ")"
            ' Every text below is cleared for each label, so an empty string reliably means "do
            ' not draw this block" for the current row.
            pricing = ""
            conivas = ""
            textoprecio2 = ""
            textoespecial = ""
            textomayor = ""
            precio_finalpricingx = ""
            precio_final = ""
            preciomayorx = ""
            especialx = ""
            precio_finalpricing = ""
            ponmoneda = False
            ' The second-currency line appears only when the option is checked and lblmoneda shows
            ' the same text as Mone.
            If chkotrasmonedas.CheckState = CheckState.Checked Then
                If lblmoneda.Text = Mone.ToString Then ponmoneda = True
            End If

            If pricex > 0 Then
                If YesIva = True Then
                Else
                    pricing = Val(pricing) * Format(porcentaje, "00.00")  ''obtener el ivanumero real'dejarlo aqui
                End If
                ' Each shown price is built the same way: txtprex, then lblhidemoneda, then the
                ' amount formatted by My_Formati with DecTot.
                pricing = txtprex.Text & " " & lblhidemoneda.Text & " " & My_Formati(pricex, DecTot, 1)
                ' When the second currency is on, a converted amount is made here from the
                ' exchange value of Monex1. It is drawn on its own line under the matching price.
                If ponmoneda = True Then precio_finalpricingx = txtnameotrmone.Text & " " & PriceInDifMoneyDownS(pricex, DevMonedaValorcambioInternaDBL(Monex1.ToString))
            End If
            If pricex1 > 0 Then
                If YesIva = True Then
                Else
                    conivas = Val(conivas) * Format(porcentaje, "00.00")  ''obtener el ivanumero real'dejarlo aqui
                End If
                conivas = txtprex.Text & " " & lblhidemoneda.Text & " " & My_Formati(pricex1, DecTot, 1)
                If ponmoneda = True Then precio_final = txtnameotrmone.Text & " " & PriceInDifMoneyDownS(pricex1, DevMonedaValorcambioInternaDBL(Monex1.ToString))
            End If
            If pricex2 > 0 Then
                If YesIva = True Then
                Else
                    textoprecio2 = Val(textoprecio2) * Format(porcentaje, "00.00")  ''obtener el ivanumero real'dejarlo aqui
                End If
                textoprecio2 = txtprex.Text & " " & lblhidemoneda.Text & " " & My_Formati(pricex2, DecTot, 1)
                If ponmoneda = True Then preciomayorx = txtnameotrmone.Text & " " & PriceInDifMoneyDownS(pricex2, DevMonedaValorcambioInternaDBL(Monex1.ToString))
            End If
            If especial > 0 Then
                If YesIva = True Then
                Else
                    textoespecial = Val(textoespecial) * Format(porcentaje, "00.00")  ''obtener el ivanumero real'dejarlo aqui
                End If
                textoespecial = txtprex.Text & " " & lblhidemoneda.Text & " " & My_Formati(especial, DecTot, 1)
                If ponmoneda = True Then especialx = txtnameotrmone.Text & " " & PriceInDifMoneyDownS(especial, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                ' Column 9 gets the fixed caption "Precio Especial" whenever it holds a positive
                ' price.
                combo4 = "Precio Especial"
            End If
            If preciomayor > 0 Then
                If YesIva = True Then
                Else
                    textomayor = Val(textomayor) * Format(porcentaje, "00.00")  ''obtener el ivanumero real'dejarlo aqui
                End If
                textomayor = txtprex.Text & " " & lblhidemoneda.Text & " " & My_Formati(preciomayor, DecTot, 1)
                If ponmoneda = True Then precio_finalpricing = txtnameotrmone.Text & " " & PriceInDifMoneyDownS(preciomayor, DevMonedaValorcambioInternaDBL(Monex1.ToString))
            End If
            ' These arrays are recreated for each label. Slot 3 of liniali is never filled, so it
            ' stays Nothing; in VB, Nothing compares equal to "", so the loop below skips it,
            ' along with any line whose checkbox is off.
            Dim Texto As New StringBuilder
            Dim liniali(3) As String
            Dim tamlinea(3) As Integer
            ' Each checked line stores the text chosen for it (a keyword such as "Codigo" or
            ' "Precio") and its point size from the matching numeric control.
            If chkl1.CheckState = CheckState.Checked Then
                liniali(0) = txtli1.Text
                tamlinea(0) = Convert.ToInt32(NuLinea1.Value)

            End If
            If chkl2.CheckState = CheckState.Checked Then
                liniali(1) = txtli2.Text
                tamlinea(1) = Convert.ToInt32(nu2.Value)
            End If
            If chkl3.CheckState = CheckState.Checked Then
                liniali(2) = txtli3.Text
                tamlinea(2) = Convert.ToInt32(nu3.Value)

            End If
            ' The company box is twice the height of the font in use at this point. That is Arial
            ' 8, or the title font when the title is on.
            Dim defaudsplit As Integer = sfont.GetHeight(ev.Graphics) * 2
            Dim stylenegrill As FontStyle
            If chkdatos.CheckState = CheckState.Checked Then
                Dim firstpositionimpreso As Integer = Val(NuDatosEmpresa.Value)
                sfont.Dispose()
                sfont = New Font("Arial", firstpositionimpreso, FontStyle.Regular)
                ev.Graphics.DrawString(NombreEmpresa.ToString & " " & RifEmpresa.ToString, sfont, Brushes.Black, New Rectangle(Marginx, Marginy, Vwidth - 10, defaudsplit), sformatcenter)
                ' The company line takes two line heights, leaving a blank gap before the barcode.
                Marginy += sfont.GetHeight(ev.Graphics) * 2
            End If

            ' Linear barcodes are stretched to the label width minus 20 and a height of 50.
            sizecodeW = Vwidth - 20
            sizecodeH = 50
            If chkbarra.CheckState = CheckState.Checked Then
                If ComboBox1.Text = "Code39" Then
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode39(Db1.Item(0, linea).Value, False), Marginx, Marginy, sizecodeW, sizecodeH)
                ElseIf ComboBox1.Text = "Ean13" Then
                    ' EAN-13 is drawn only for a numeric code of at least 13 characters. For
                    ' example, "12345" falls back to Code128.
                    If Not IsNumeric(Db1.Item(0, linea).Value) Or CStr(Db1.Item(0, linea).Value).Length < 13 Then
                        ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(Db1.Item(0, linea).Value, False), Marginx, Marginy, sizecodeW, sizecodeH)
                    Else
                        ev.Graphics.DrawImage(ax.ReturnCodeBarEan13(Db1.Item(0, linea).Value), Marginx, Marginy, sizecodeW, sizecodeH)
                    End If
                ElseIf ComboBox1.Text = "Qr" Then
                    ' The QR image is a 50×50 square. It moves the cursor by its own height here,
                    ' and then by the same 40 that the other barcode types use.
                    ev.Graphics.DrawImage(ax.ReturnCodeBarQR(Db1.Item(0, linea).Value), Marginx, Marginy, sizecodeH, sizecodeH)
                    Marginy = Marginy + sizecodeH
                Else
                    ' Any other selection is drawn as Code128, and the combo box is set to show
                    ' that type.
                    ComboBox1.Text = "Code128"
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(Db1.Item(0, linea).Value, False), Marginx, Marginy, sizecodeW, sizecodeH)
                End If
                ' Every barcode type advances the cursor by a fixed 40.
                Marginy += 40
            End If
            ' This flag is declared inside the loop, so it starts False for every label. A
            ' "Precio" line sets it for that line only.
            Dim yrecprecio As Boolean = False
            For j As Integer = 0 To UBound(liniali)
                If liniali(j) <> "" Then
                    yrecprecio = False
                    ' The line text is matched exactly against four keywords. "Codigo" prints the
                    ' code from column 0, "Descripción" prints column 1, "Referencia" prints up to
                    ' 30 characters of column 4, and "Precio" switches to the price stack.
                    If liniali(j) = "Codigo" Then
                        Texto.Length = 0
                        Texto.Append("Código: " & Db1.Item(0, linea).Value)
                        stylenegrill = FontStyle.Bold
                    ElseIf liniali(j) = "Descripción" Then
                        Texto.Length = 0
                        Texto.Append(Db1.Item(1, linea).Value)
                        stylenegrill = FontStyle.Regular
                    ElseIf liniali(j) = "Referencia" Then
                        Texto.Length = 0
                        Texto.Append("Ref: " & Strings.Left(Db1.Item(4, linea).Value, 30))
                        stylenegrill = FontStyle.Regular
                    ElseIf liniali(j) = "Precio" Then
                        yrecprecio = True
                        stylenegrill = FontStyle.Bold
                    End If
                    ' Each line gets its own font at the size set for it, in bold for code and
                    ' price and regular otherwise.
                    sfont.Dispose()
                    sfont = New Font("Arial", tamlinea(j), stylenegrill)
                    ' A plain text line takes one line height. The price stack instead advances
                    ' through its blocks as it draws them.
                    If yrecprecio = False Then
                        ev.Graphics.DrawString(Texto.ToString, sfont, Brushes.Black, New Rectangle(Marginx, Marginy, Vwidth - 10, sfont.GetHeight(ev.Graphics)), sformatcenter)
                        Marginy += sfont.GetHeight(ev.Graphics)
                    Else
                        ' The price stack prints up to five blocks in a fixed order: the base
                        ' price, then columns 7, 8, 9 and 10. Each block shows an optional caption
                        ' and the price, an optional converted amount, then a gap of one line
                        ' height plus 5 and a horizontal rule.
                        If pricing <> "" Then
                            ev.Graphics.DrawString(pricing, sfont, Brushes.Black, New Rectangle(Marginx, Marginy, Vwidth - 10, sfont.GetHeight(ev.Graphics)), sformatcenter)
                            If precio_finalpricingx <> "" Then
                                Marginy += sfont.GetHeight(ev.Graphics)
                                ev.Graphics.DrawString(precio_finalpricingx, sfont, Brushes.Black, New Rectangle(Marginx, Marginy, Vwidth - 10, sfont.GetHeight(ev.Graphics)), sformatcenter)
                                Marginy += sfont.GetHeight(ev.Graphics)
                            End If
                            ' The rule is drawn at the new cursor position, so the next block
                            ' starts right on top of it.
                            Marginy += sfont.GetHeight(ev.Graphics) + 5
                            ev.Graphics.DrawLine(Pens.Black, Marginx, Marginy, Vwidth - 10, Marginy)
                        End If
                        ' The caption and price share this pattern: with a caption, the caption
                        ' takes one line and the price is drawn below it; without one, the price
                        ' takes the caption's place.
                        If conivas <> "" Then
                            If combo1 <> "" Then
                                ev.Graphics.DrawString(combo1, sfont, Brushes.Black, New Rectangle(Marginx, Marginy, Vwidth - 10, sfont.GetHeight(ev.Graphics)), sformatcenter)
                                Marginy += sfont.GetHeight(ev.Graphics)
                                ev.Graphics.DrawString(conivas, sfont, Brushes.Black, New Rectangle(Marginx, Marginy, Vwidth - 10, sfont.GetHeight(ev.Graphics)), sformatcenter)

                            Else
                                ev.Graphics.DrawString(conivas, sfont, Brushes.Black, New Rectangle(Marginx, Marginy, Vwidth - 10, sfont.GetHeight(ev.Graphics)), sformatcenter)
                            End If
                            If precio_final <> "" Then
                                Marginy += sfont.GetHeight(ev.Graphics)
                                ev.Graphics.DrawString(precio_final, sfont, Brushes.Black, New Rectangle(Marginx, Marginy, Vwidth - 10, sfont.GetHeight(ev.Graphics)), sformatcenter)

                            End If
                            Marginy += sfont.GetHeight(ev.Graphics) + 5
                            ev.Graphics.DrawLine(Pens.Black, Marginx, Marginy, Vwidth - 10, Marginy)
                        End If
                        ' Column 8 price block, captioned by the second value from column 11.
                        If textoprecio2 <> "" Then
                            If combo2 <> "" Then
                                ev.Graphics.DrawString(combo2, sfont, Brushes.Black, New Rectangle(Marginx, Marginy, Vwidth - 10, sfont.GetHeight(ev.Graphics)), sformatcenter)
                                Marginy += sfont.GetHeight(ev.Graphics)
                                ev.Graphics.DrawString(textoprecio2, sfont, Brushes.Black, New Rectangle(Marginx, Marginy, Vwidth - 10, sfont.GetHeight(ev.Graphics)), sformatcenter)

                            Else
                                ev.Graphics.DrawString(textoprecio2, sfont, Brushes.Black, New Rectangle(Marginx, Marginy, Vwidth - 10, sfont.GetHeight(ev.Graphics)), sformatcenter)
                            End If
                            If preciomayorx <> "" Then
                                Marginy += sfont.GetHeight(ev.Graphics)
                                ev.Graphics.DrawString(preciomayorx, sfont, Brushes.Black, New Rectangle(Marginx, Marginy, Vwidth - 10, sfont.GetHeight(ev.Graphics)), sformatcenter)
                            End If
                            Marginy += sfont.GetHeight(ev.Graphics) + 5
                            ev.Graphics.DrawLine(Pens.Black, Marginx, Marginy, Vwidth - 10, Marginy)
                        End If
                        ' Special-price block from column 9, always captioned "Precio Especial"
                        ' when shown.
                        If textoespecial <> "" Then
                            If combo4 <> "" Then
                                ev.Graphics.DrawString(combo4, sfont, Brushes.Black, New Rectangle(Marginx, Marginy, Vwidth - 10, sfont.GetHeight(ev.Graphics)), sformatcenter)
                                Marginy += sfont.GetHeight(ev.Graphics)
                                ev.Graphics.DrawString(textoespecial, sfont, Brushes.Black, New Rectangle(Marginx, Marginy, Vwidth - 10, sfont.GetHeight(ev.Graphics)), sformatcenter)

                            Else
                                ev.Graphics.DrawString(textoespecial, sfont, Brushes.Black, New Rectangle(Marginx, Marginy, Vwidth - 10, sfont.GetHeight(ev.Graphics)), sformatcenter)
                            End If
                            If especialx <> "" Then
                                Marginy += sfont.GetHeight(ev.Graphics)
                                ev.Graphics.DrawString(especialx, sfont, Brushes.Black, New Rectangle(Marginx, Marginy, Vwidth - 10, sfont.GetHeight(ev.Graphics)), sformatcenter)
                            End If
                            Marginy += sfont.GetHeight(ev.Graphics) + 5
                            ev.Graphics.DrawLine(Pens.Black, Marginx, Marginy, Vwidth - 10, Marginy)
                        End If
                        ' Column 10 price block, captioned with the pack size from the third value
                        ' of column 11.
                        If textomayor <> "" Then
                            If combo3 <> "" Then
                                ev.Graphics.DrawString(combo3, sfont, Brushes.Black, New Rectangle(Marginx, Marginy, Vwidth - 10, sfont.GetHeight(ev.Graphics)), sformatcenter)
                                Marginy += sfont.GetHeight(ev.Graphics)
                                ev.Graphics.DrawString(textomayor, sfont, Brushes.Black, New Rectangle(Marginx, Marginy, Vwidth - 10, sfont.GetHeight(ev.Graphics)), sformatcenter)

                            Else
                                ev.Graphics.DrawString(textomayor, sfont, Brushes.Black, New Rectangle(Marginx, Marginy, Vwidth - 10, sfont.GetHeight(ev.Graphics)), sformatcenter)
                            End If
                            If precio_finalpricing <> "" Then
                                Marginy += sfont.GetHeight(ev.Graphics)
                                ev.Graphics.DrawString(precio_finalpricing, sfont, Brushes.Black, New Rectangle(Marginx, Marginy, Vwidth - 10, sfont.GetHeight(ev.Graphics)), sformatcenter)
                            End If
                            Marginy += sfont.GetHeight(ev.Graphics) + 5
                            ev.Graphics.DrawLine(Pens.Black, Marginx, Marginy, Vwidth - 10, Marginy)
                        End If

                    End If
                End If
            Next
            ' The date font size comes from NuFecha. The date sits below every other section of
            ' the label.
            If chkfecha.CheckState = CheckState.Checked Then
                Dim firstposicionfecha As Integer = Val(NuFecha.Value)
                sfont.Dispose()
                sfont = New Font("Arial", firstposicionfecha, FontStyle.Regular)
                Dim str As String = ""
                ' Uses the first 10 characters of column 5 when it is not empty, and otherwise the
                ' date shown on the main form.
                If CStr(Db1.Item(5, linea).Value) <> "" Then
                    str = Strings.Left(Db1.Item(5, linea).Value, 10)
                Else
                    str = Main.LblFecaja.Text
                End If
                ev.Graphics.DrawString(str, sfont, Brushes.Black, New Rectangle(Marginx, Marginy, Vwidth, sfont.GetHeight(ev.Graphics)), sformatcenter)
                Marginy += sfont.GetHeight(ev.Graphics)
            End If
            ' Column 3 holds the copies wanted for the row, and PorActual counts the copies
            ' already drawn, starting at 0. With a quantity of 3, PorActual goes 0, 1, 2, and on
            ' the third copy the row advances and the counter resets.
            If PorActual >= Val(Db1.Item(3, linea).Value) - 1 Then
                linea += 1
                PorActual = 0
            Else
                PorActual += 1
            End If
            ' Both counters advance once per label, whichever copy or row it belongs to.
            ItemsImpresos += 1
            ItemsActuales += 1
        End While
        ' When the job cap is reached, both counters are cleared so a new print run starts from
        ' zero, and printing stops.
        If ItemsImpresos >= maximoTotal Then
            ItemsImpresos = 0
            ItemsActuales = 0
            Marginy = 2
            Marginx = 2
            ev.HasMorePages = False 'end job
        Else
            Marginy = Marginy + 10
            ItemsActuales = 0
            Marginy = 2
            Marginx = 2
            ' Only the per-page counter is cleared. linea, PorActual and ItemsImpresos carry over,
            ' so the next page continues with the following copy or row.
            ev.HasMorePages = True
        End If
        sfont.Dispose()

    End Sub

End Class
