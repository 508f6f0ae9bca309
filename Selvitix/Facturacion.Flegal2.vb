' Draws one page of a configurable invoice, credit note or debit note as a print handler, and is
' called again while it sets HasMorePages. Layout comes from the Plt_Opciones array: some entries
' are on/off switches for sections and columns, others are x positions, font sizes and line
' counts. It draws the title block and customer header, then the item rows from the Objtt grid,
' then the totals. The form-level counters ItemsImpresos, ItemsActuales and Cory carry state
' between pages. On the last page it also draws the tax lines, messages and an optional barcode,
' then resets the counters.
Imports DTPDFiscalCOM.ClassDNFiscalV
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports ZXing
Imports Selvitix.clsMain

Partial Public Class Facturacion
    Inherits Form

    ''' <summary>
    ''' Called once per page. ItemsImpresos must keep its value between calls so the next page
    ''' resumes at the next Objtt row. It is set to 0 only after the last page.
    ''' </summary>
    Private Sub Flegal2(ByVal sender As Object,
           ByVal ev As PrintPageEventArgs)

        ' sf aligns text to the far side, so each x passed with it is the right edge of the text;
        ' amounts and the title line are right-aligned this way.
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Far
        Dim fnt6 As New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        Dim Fuente As Font
        ' sf3 starts text at the near edge of a rectangle, and NoClip lets text run past that
        ' rectangle's bounds; it is used for the wrapped address, the exchange-rate note and the
        ' long message.
        Dim sf3 As New StringFormat(StringFormatFlags.NoClip)
        sf3.Alignment = StringAlignment.Near

        ' Salt is the header and totals line step and Salt2 the item-row step; each is its font
        ' size plus 4. For example, size 8 gives a step of 12.
        Dim Salt, Salt2 As Integer

        Salt = Plt_Opciones(47) + 4
        Salt2 = Plt_Opciones(48) + 4

        ' The page starts a number of header line steps down from the top, set by option 17: 3
        ' lines at Salt 12 start at y = 36.
        Cory = Plt_Opciones(17) * Salt
        ' Content begins 70 units left of the left margin; the frames below start at CorX - 2.
        CorX = ev.MarginBounds.Left - 70

        ' TituloFactura draws the title area and returns the y where the header continues, so Cory
        ' must be taken from its result.
        Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))

        Dim XC As Integer
        ' XC records the top of the header frame, which is drawn once Cory reaches the end of the
        ' header.
        XC = Cory + 2

        '*******************************************************************************************************************

        If Plt_Opciones(0) = 1 Then ev.Graphics.DrawString("Serie " & NserieLocal.ToString(), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(23), Cory, sf)

        Dim titDatos, tit, tit2, kiu As String
        Dim rectF As Rectangle

        Cory += Salt
        titDatos = ""
        If Plt_Opciones(11) = 1 Then
            titDatos = Plt_Datos(1)
        End If
        tit = ModMain.DocSTR.ToString & " "
        tit2 = ModMain.NFacturaGeneral

        ' EtipoDoc 1 or 2 picks the credit or debit note title and number. Any other value prints
        ' the document as a regular invoice.
        If EtipoDoc = 1 Then
            tit = "Nota de Crédito " & titDatos
            tit2 = ModMain.NCreditoGeneral
        ElseIf EtipoDoc = 2 Then
            tit = "Nota de Débito " & titDatos
            tit2 = ModMain.NDebitogeneral
        Else
            tit = ModMain.DocSTR.ToString & " " & titDatos
            tit2 = ModMain.NFacturaGeneral
        End If

        ' Zero-pads numeric document numbers to the width in option 19: width 8 turns "125" into
        ' "00000125". Non-numeric numbers are left as they are.
        If Plt_Opciones(19) > 0 And IsNumeric(tit2) Then
            tit2 = Format(Val(tit2), StrDup(Plt_Opciones(19), "0"))
        End If

        Dim LocalControlFisc As String = ""
        'Local Nro Control Fiscal en Vzla
        If ModMain.UsingDigInvoice And ModMain.NControlft <> "" Then
            LocalControlFisc = "    Nro. Control: " & ModMain.NControlft
            Dim cosar As Integer = Cory - Salt
            Fuente = New Font("Arial", 8, FontStyle.Italic)
            ev.Graphics.DrawString("Documento procesado mediante " & ModMain.ImpFact.ToString(), Fuente, Brushes.Gray, Plt_Opciones(23), cosar, sf)
        End If

        If Plt_Opciones(8) = 1 Then ev.Graphics.DrawString(tit & tit2 & LocalControlFisc, New Font("Arial", 12, FontStyle.Bold), Brushes.Black, Plt_Opciones(23), Cory, sf)

        Fuente = New System.Drawing.Font("Arial", 8, FontStyle.Bold)

        ' Leaves a blank line step between the title and the payment or linked-document line.
        Cory += Salt * 2
        kiu = NdocAfectado1.ToString
        ' The affected document number gets the same zero padding as the title number.
        If Plt_Opciones(19) > 0 And IsNumeric(kiu) Then kiu = Format(Val(kiu), StrDup(Plt_Opciones(19), "0"))

        ' Invoices show payment terms, with a due date only for credit sales. Notes instead name
        ' the document they are linked to, with its number and date.
        If EtipoDoc = 0 Then
            If Cond_pago1 = True Then
                ev.Graphics.DrawString("Condición de Pago: CREDITO,    Fecha Emisión: " & FechaEmite1.ToString() & ",    Fecha Vencimiento: " & FechaVence1.ToString(), New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(23), Cory, sf)
            Else
                ev.Graphics.DrawString("Condición de Pago: CONTADO,    Fecha Emisión: " & FechaEmite1.ToString(), New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(23), Cory, sf)
            End If
        Else
            ev.Graphics.DrawString(tit & " Vinculada a la " & ModMain.DocSTR.ToString() & " " & kiu & ", de Fecha: " & FechaAfecta1.ToString(), New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(23), Cory, sf)
        End If

        Cory += Salt
        ' Header labels sit at the x in option 22 and their values 90 units to the right, in bold.
        ev.Graphics.DrawString(ModMain.ClienteSTR.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Cory)
        ev.Graphics.DrawString(Clinti1.ToString(), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 90, Cory)
        Cory += Salt
        ev.Graphics.DrawString(ModMain.IDpais.ToString & ":", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Cory)
        ev.Graphics.DrawString(Cii1.ToString(), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 90, Cory)

        ' In Visual Basic, comparing a string to Nothing with = treats Nothing as the empty
        ' string, so an empty phone number is also skipped.
        If Not Tili1.ToString() = Nothing Then
            ev.Graphics.DrawString("Telefono:", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 250, Cory)
            ev.Graphics.DrawString(Tili1.ToString(), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 330, Cory)
        End If

        ' The seller appears only when present and option 5 is on; it is cut to 25 characters to
        ' fit before the right side.
        If Not vendedor1.ToString() = Nothing And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString("Vendedor:", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 500, Cory)
            ev.Graphics.DrawString(Strings.Left(vendedor1.ToString(), 25), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 580, Cory)
        End If

        Cory += Salt
        ev.Graphics.DrawString("Dirección:", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Cory)

        ' The address box runs from the value column to the x in option 23, with a height of twice
        ' the header font size, so a long address wraps inside it instead of running off the line.
        rectF = New Rectangle(Plt_Opciones(22) + 90, Cory, Val(Plt_Opciones(23)) - Val(Plt_Opciones(22) + 90), Val(Plt_Opciones(47)) * 2)

        ev.Graphics.DrawString(Diri1.ToString(), New Font("Arial", Plt_Opciones(47)), Brushes.Black, rectF, sf3)

        If Plt_Opciones(6) = 1 Then
            ' Packages print only on invoices (EtipoDoc 0), even when option 6 is on.
            If Not CajasBulticos1.ToString() = "" And EtipoDoc = 0 Then
                Cory += Salt
                ev.Graphics.DrawString("Bultos: ", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Cory)
                ev.Graphics.DrawString(CajasBulticos1.ToString(), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 50, Cory)
            End If
        End If

        If Plt_Opciones(7) = 1 Then
            If Not Transportes1.ToString() = Nothing Then
                Cory += Salt
                ev.Graphics.DrawString("Transporte: ", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 130, Cory)
                ' The transport name is cut to 50 characters.
                ev.Graphics.DrawString(Strings.Left(Transportes1.ToString(), 50), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 230, Cory)
            End If
        End If

        Cory += Salt

        ' Draws the frame around the whole header, from XC down to the current Cory and 140 units
        ' wider than the margin width.
        If Plt_Opciones(58) = 1 Then ev.Graphics.DrawRectangle(Pens.Black, CorX - 2, XC, ev.MarginBounds.Width + 140, Cory - XC)

        ' Option 18 sets how many blank header steps separate the header from the item table.
        Cory += (Salt * Plt_Opciones(18))
        ' The column header row prints only when option 69 is 0. Each column's x and on/off switch
        ' match those used for the row values below.
        If Plt_Opciones(69) = 0 Then
            ev.Graphics.DrawString("Cantidad", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(33), Cory, sf)
            If Plt_Opciones(27) = 1 Then ev.Graphics.DrawString("Código", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(34), Cory)
            ev.Graphics.DrawString("Descripción", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(35), Cory)
            If Plt_Opciones(29) = 1 Then ev.Graphics.DrawString(ModMain.GarantiaCampo.ToString(), New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(36), Cory)
            If Plt_Opciones(30) = 1 Then ev.Graphics.DrawString("Precio " & MonedaSe.ToString(), New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(37), Cory, sf)

            ' Columns in the two extra currencies appear only when the document's currency is the
            ' local one in ModMain.Mone.
            If MonedaSe.ToString() = ModMain.Mone.ToString() Then
                If Plt_Opciones(12) = 1 Then ev.Graphics.DrawString("Precio " & ModMain.Monex1.ToString(), fnt6, Brushes.Black, Plt_Opciones(14), Cory, sf)
                If Plt_Opciones(13) = 1 Then ev.Graphics.DrawString("Precio " & ModMain.Monex2.ToString().ToString(), fnt6, Brushes.Black, Plt_Opciones(15), Cory, sf)
            End If

            If Plt_Opciones(31) = 1 Then ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString(), New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(38), Cory, sf)
            If Plt_Opciones(50) = 1 Then ev.Graphics.DrawString("Dcto", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(51), Cory)
            If Plt_Opciones(32) = 1 Then ev.Graphics.DrawString(ModMain.IVApais.ToString(), New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(39), Cory, sf)

            Cory += Salt2
        End If

        ' ItemsActuales counts lines used on this page, including wrapped descriptions, lot lines
        ' and serial lines. ItemsImpresos is the next Objtt row to print. The loop stops when the
        ' page is full or after row MaximoTotal is printed, so MaximoTotal is the last row index.
        While ItemsActuales < MaxItems
            If ItemsImpresos > MaximoTotal Then Exit While

            Fuente = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
            ' Rows whose first column is not above zero print only code, description and the
            ' guarantee column. That leaves them as text lines with no quantity, prices or tax.
            If Objtt(0, ItemsImpresos).Value > 0 Then
                Dim Loteproduc As String
                Loteproduc = ""
                If Plt_Opciones(49) = 1 Then
                    Loteproduc = "  " & Objtt(6, ItemsImpresos).Value

                    ' When column 23 is above 1, the text from column 22 replaces column 6 as the
                    ' suffix after the quantity.
                    If Val(Objtt(23, ItemsImpresos).Value) > 1 Then
                        Loteproduc = "  " & Objtt(22, ItemsImpresos).Value
                    End If
                End If
                ev.Graphics.DrawString(Objtt(0, ItemsImpresos).Value & Loteproduc, Fuente, Brushes.Black, Plt_Opciones(33), Cory, sf)
            End If

            If Plt_Opciones(27) = 1 Then
                ev.Graphics.DrawString(Strings.Left(Objtt(1, ItemsImpresos).Value, 15), Fuente, Brushes.Black, Plt_Opciones(34), Cory)
            End If

            Dim lot, STDescrip As String
            lot = ""
            If Plt_Opciones(10) = 1 Then
                ' The lot line is built only when both lot fields are non-empty. It prints below
                ' the description and takes one row of page capacity.
                If Objtt(18, ItemsImpresos).Value <> "" And Objtt(19, ItemsImpresos).Value <> "" Then
                    lot = "Lote # " & Objtt(18, ItemsImpresos).Value & "-" & Objtt(19, ItemsImpresos).Value
                End If
            End If
            STDescrip = Objtt(2, ItemsImpresos).Value
            ' The description is cut to the option 42 width. Any "total" or "TOTAL" inside it is
            ' printed as "t*tal" or "T*TAL".
            ev.Graphics.DrawString(Strings.Left(STDescrip.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42)), Fuente, Brushes.Black, Plt_Opciones(35), Cory)

            If Plt_Opciones(29) = 1 Then
                ev.Graphics.DrawString(Objtt(7, ItemsImpresos).Value, New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(36), Cory)
            End If

            If Objtt(0, ItemsImpresos).Value > 0 Then
                ' Unit price (column 3) and subtotal (column 4) are converted with LTmonedaCH into
                ' the document currency using LocalVmoneda1, then formatted with two decimals.
                If Plt_Opciones(30) = 1 Then ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Objtt(3, ItemsImpresos).Value, MonedaSe.ToString()), "#,##0.00"), New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(37), Cory, sf)

                If MonedaSe.ToString() = ModMain.Mone.ToString() Then
                    ' The same unit price is converted at each extra currency's collection rate
                    ' and formatted with ModMain.DecTot decimals.
                    If Plt_Opciones(12) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(ModMain.DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString()), Objtt(3, ItemsImpresos).Value, ModMain.Monex1.ToString()), ModMain.DecTot, 1), New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(14), Cory, sf)
                    If Plt_Opciones(13) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(ModMain.DevMonedaValorcambioDeCobroDBL(ModMain.Monex2.ToString()), Objtt(3, ItemsImpresos).Value, ModMain.Monex2.ToString()), ModMain.DecTot, 1), New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(15), Cory, sf)
                End If

                If Plt_Opciones(31) = 1 Then ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Objtt(4, ItemsImpresos).Value, MonedaSe.ToString()), "#,##0.00"), New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(38), Cory, sf)

                If IsNumeric(Objtt(16, ItemsImpresos).Value) Then
                    ' The discount shows only when numeric and above zero, formatted as two digits
                    ' and two decimals, such as 05.00.
                    If Plt_Opciones(50) = 1 And Objtt(16, ItemsImpresos).Value > 0 Then ev.Graphics.DrawString(Format(CDbl(Objtt(16, ItemsImpresos).Value), "00.00"), New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(51), Cory)
                End If
            End If

            If Plt_Opciones(32) = 1 Then
                If Objtt(0, ItemsImpresos).Value > 0 Then
                    If Plt_Opciones(32) = 1 Then
                        Dim Valimpuesto As Double
                        Dim StringImpuesto As String
                        ' The tax rate is looked up from the row's tax code in column 5. A rate of
                        ' zero or less prints "(E)" instead of a number.
                        Valimpuesto = ModMain.DevTaxNowValorDbl(Objtt(5, ItemsImpresos).Value)
                        StringImpuesto = "(E)"
                        If Valimpuesto > 0 Then StringImpuesto = ModMain.My_Formati(Valimpuesto, ModMain.DecTot, 0)
                        ev.Graphics.DrawString(StringImpuesto, New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(39), Cory, sf)
                    End If
                End If
            End If

            ' Descriptions longer than the width print one extra line with the next chunk. With
            ' width 40 and 95 characters, characters 41 to 80 go on the second line and the rest
            ' are not printed. The extra line uses one unit of page capacity.
            If STDescrip.Length > Plt_Opciones(42) Then
                ItemsActuales += 1
                Cory += Salt2
                ev.Graphics.DrawString(Mid(STDescrip.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42) + 1, Plt_Opciones(42)), Fuente, Brushes.Black, Plt_Opciones(35), Cory)
            End If

            If lot <> "" Then
                Cory += Salt2
                ev.Graphics.DrawString(Strings.Left(lot, 90), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(35), Cory)
                ItemsActuales += 1
            End If

            ' Serial numbers print only when both flags are off. Each "#" in the stored value is
            ' shown as two spaces to separate the serials.
            If Not Serfact And Not PREPARAsERIAL Then
                If Not Trim(Objtt(10, ItemsImpresos).Value) = Nothing Then
                    Cory += Salt2
                    ev.Graphics.DrawString("S/N: " & Replace(Objtt(10, ItemsImpresos).Value, "#", "  "), New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(35), Cory)
                    ItemsActuales += 1
                End If
            End If

            ' Advancing ItemsImpresos is what moves the next call to the next row. ItemsActuales
            ' also grows by one for the row's main line.
            ItemsImpresos += 1
            ItemsActuales += 1

            Cory += Salt2
        End While

        ' The discount coupon line is drawn after the rows on every page, not only the last,
        ' whenever CuponDesco is non-empty.
        If Not CuponDesco.ToString() = "" Then
            ev.Graphics.DrawString(Strings.Left(CuponDesco.ToString(), 90), Fuente, Brushes.Black, Plt_Opciones(35), Cory)
            Cory += Salt2
        End If

        ' True only when every row up to MaximoTotal has been printed, which makes this the final
        ' page.
        If ItemsImpresos > MaximoTotal Then
            ' Pads the unused rows so the totals start at the same height on every final page.
            ' With MaxItems 20, 12 lines used and Salt2 10, the totals move 80 units down.
            Cory += Math.Max(0, MaxItems - ItemsActuales) * Salt2
            ' XC now marks the top of the totals frame, which is drawn at the end of this block.
            XC = Cory - 1

            ' ItemsImpresos now equals MaximoTotal + 1, which is the row count: rows 0 to 4 print
            ' "Total Items 5".
            If Plt_Opciones(4) = 1 Then ev.Graphics.DrawString("Total Items " & ItemsImpresos, New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)

            ' Option 55 turns the whole totals block on or off, including the totals frame.
            If Plt_Opciones(55) = 1 Then

                If Plt_Opciones(1) = 1 Then
                    If EtipoDoc = 0 Then
                        Cory += Salt
                        ' The payment breakdown prints only on invoices and only when option 1 is
                        ' on, in a small fixed 6-point font.
                        ev.Graphics.DrawString("Pagado en: " & MontosPagos1.ToString(), New Font("Arial", 6, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
                    End If
                End If

                Cory += Salt
                ev.Graphics.DrawString("Sub Total ", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString()), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, sf)

                Cory += Salt
                ev.Graphics.DrawString("Descuentos " & prdes1 & " % ", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString()), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, sf)

                Cory += Salt
                ' The surcharge line and its extra step appear only when the surcharge percentage
                ' is above zero.
                If prRec1 > 0 Then
                    ev.Graphics.DrawString("Recargos " & prRec1 & " % ", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString()), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, sf)
                    Cory += Salt
                End If

                If Plt_Opciones(59) > 0 Then

                    If MonedaSe.ToString() = ModMain.Mone.ToString() Then
                        ' The totals in the extra currencies use their own y, con, starting at the
                        ' current line at the left x in option 24. They sit beside the right-side
                        ' totals and do not move Cory. The second currency goes 15 units below the
                        ' first.
                        Dim con As Integer = Cory
                        Dim fntpg As Font = New System.Drawing.Font("Arial", 7, FontStyle.Bold)

                        If Plt_Opciones(12) = 1 And ModMain.Monex1.ToString() <> "" Then
                            ev.Graphics.DrawString("Total en " & ModMain.Monex1.ToString() & " " & My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString()), MontoApagar1, ModMain.Monex1.ToString()), ModMain.DecTot, 1), fntpg, Brushes.Black, Plt_Opciones(24), con)
                            con += 15
                        End If

                        If Plt_Opciones(13) = 1 And ModMain.Monex2.ToString() <> "" Then
                            ev.Graphics.DrawString("Total en " & ModMain.Monex2.ToString() & " " & My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(ModMain.Monex2.ToString()), MontoApagar1, ModMain.Monex2.ToString()), ModMain.DecTot, 1), fntpg, Brushes.Black, Plt_Opciones(24), con)
                        End If

                    End If

                End If

                ' Exempt base (Be), then the first tax rate with its base B1 and tax I1. The
                ' second and third rates print only when their bases are above zero.
                ev.Graphics.DrawString("Total Exento ", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString()), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, sf)

                Cory += Salt
                ev.Graphics.DrawString(ModMain.IVApais.ToString() & " " & ModMain.Iva1 & " % Sobre B.I. " & Format(LTmonedaCH(LocalVmoneda1, B1, MonedaSe.ToString()), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, I1, MonedaSe.ToString()), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, sf)

                Cory += Salt
                If B2 > 0 Then
                    ev.Graphics.DrawString(ModMain.IVApais.ToString() & " " & ModMain.Iva2 & " % Sobre B.I. " & Format(LTmonedaCH(LocalVmoneda1, B2, MonedaSe.ToString()), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, I2, MonedaSe.ToString()), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, sf)
                    Cory += Salt
                End If

                If B3 > 0 Then
                    ev.Graphics.DrawString(ModMain.IVApais.ToString() & " " & ModMain.Iva3 & " % Sobre B.I. " & Format(LTmonedaCH(LocalVmoneda1, B3, MonedaSe.ToString()), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, I3, MonedaSe.ToString()), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, sf)
                    Cory += Salt
                End If

                'Imp extra exento
                If B4 > 0 Then
                    ' The fourth tax shows only its base, with no tax amount, and only when that
                    ' base is above zero.
                    ev.Graphics.DrawString("B.I. " & ModMain.DevTaxNameSTR(4) & " " & Format(LTmonedaCH(LocalVmoneda1, B4, MonedaSe.ToString()), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    Cory += Salt
                End If

                ' When the IGTF base is above zero, a TOTAL without that tax prints first. That
                ' figure is MontoApagar1 minus DevCalculoTotalIGTF of the base: if the total is
                ' 1030 and the function returns 30, it shows 1000. Next come the base and the tax
                ' amount, then the full total below. The label's percentage is fixed text.
                If LocalTaxIGTF > 0 Then

                    ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString(), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagar1 - DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString()), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, sf)

                    Cory += Salt
                    ev.Graphics.DrawString("BASE IMP. IGTF AL 03 % " & Format(LTmonedaCH(LocalVmoneda1, LocalTaxIGTF, MonedaSe.ToString()), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString()), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, sf)

                    Cory += Salt
                End If

                ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString(), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString()), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, sf)

                ' Option 60 adds that many blank steps after the final total.
                Cory += Salt * Plt_Opciones(60)

                If Plt_Opciones(56) = 1 Then
                    Cory += Salt

                    ' The exchange-rate note wraps inside a 40-unit-high box. Cory then advances
                    ' by a fixed 23, not by a line step.
                    rectF = New Rectangle(Plt_Opciones(24), Cory, Val(Plt_Opciones(25)) + 100, 40)
                    Fuente = New Font("Arial", 7, FontStyle.Regular)

                    ev.Graphics.DrawString(ColetillaTasaCambio(MontoApagar1, B1, I1, Be, LocalTaxIGTF), Fuente, Brushes.Black, rectF, sf3)
                    Cory += 23
                End If

                If Plt_Opciones(2) = 1 Then
                    Cory += Salt
                    ' Prints the total in words, converted into the document currency first.
                    ev.Graphics.DrawString("Son " & MonedaSe.ToString() & " " & Num2Text(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString())), New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)
                End If

                If Plt_Opciones(57) = 1 Then
                    Cory += Salt * 2
                    Fuente = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString("Responsable: _____________________________________________", Fuente, Brushes.Black, Plt_Opciones(24), Cory)
                End If

                ' Closes the totals frame from XC to the current Cory. It uses the same switch and
                ' width as the header frame.
                If Plt_Opciones(58) = 1 Then ev.Graphics.DrawRectangle(Pens.Black, CorX - 2, XC, ev.MarginBounds.Width + 140, Cory - XC)

            End If

            ' The dynamic fiscal message and the following message use a fixed 15-unit step
            ' instead of Salt.
            If Not ModMain.FisMsgDynamic.ToString() = Nothing Then
                Cory += 15
                Fuente = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(ModMain.FisMsgDynamic.ToString(), Fuente, Brushes.Black, Plt_Opciones(24), Cory)
            End If

            Dim Leyendalibre As String
            ' The free-form legend is drawn at CorX, the left content edge, rather than at the
            ' option 24 x.
            Leyendalibre = DevolverLeyendaformlIbreVzla()
            If Leyendalibre <> "" Then
                Cory += Salt
                Fuente = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(Leyendalibre, Fuente, Brushes.Black, CorX, Cory)
            End If

            If Not mensajeNuevo1.ToString() = Nothing Then
                Cory += 15
                ev.Graphics.DrawString(mensajeNuevo1.ToString(), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
            End If

            If Not ModMain.MensajeEnFacturayNotas.ToString = Nothing Then
                Dim heig As Integer
                heig = Salt
                ' Messages over 100 characters get a box two item rows high, so they wrap to a
                ' second line; Cory advances by that height.
                If ModMain.MensajeEnFacturayNotas.ToString.Length > 100 Then heig = Salt2 * 2
                Dim rectVenta As Rectangle = New Rectangle(Plt_Opciones(24), Cory, 760, heig)
                ev.Graphics.DrawString(ModMain.MensajeEnFacturayNotas.ToString, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, rectVenta, sf3)
                Cory += heig
            End If

            If Plt_Opciones(16) = 1 Then
                Try
                    Cory += Salt
                    ' The barcode for PedNum1 is drawn 100 by 50 units, 20 units right of CorX.
                    ' Any exception while building or drawing it leaves the page without the
                    ' barcode, and printing continues.
                    Dim w As Int16 = 100, h As Int16 = 50, margenX As Integer = 20
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + margenX, Cory, w, h)
                    Cory += h
                Catch ex As Exception
                End Try
            End If

            ' Resetting the counters lets the next print job start again from the first row and
            ' the top of the page.
            ItemsImpresos = 0
            ItemsActuales = 0

            CorX = 0
            Cory = 0
            ' Ends the print job; the handler is not called again.
            ev.HasMorePages = False
        Else
            ' Intermediate pages get a note with the running row count and a "continues" line
            ' instead of the totals.
            If Plt_Opciones(4) = 1 Then
                Cory += Salt
                ev.Graphics.DrawString("Items Impresos " & ItemsImpresos & ",  Continua en la siguiente página ", New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
            End If

            ' ItemsActuales and Cory restart for the next page, but ItemsImpresos keeps its value
            ' so the next call resumes at the following row.
            ItemsActuales = 0
            Cory = 0
            ' Tells the print system to call this handler again for another page.
            ev.HasMorePages = True
        End If

    End Sub

End Class
