' Renders one page of a delivery note in a PrintPage event and is called again until it sets
' HasMorePages to False. Layout comes from the Plt_Opciones array, which holds positions, font
' sizes and 1/0 switches. The running Y position Cory and the counters ItemsImpresos and
' ItemsActuales are class fields that carry state from one call to the next. Each page draws the
' header block, optional column headings, and then item rows from the grid Objtt until the page's
' line budget MaxItems is used or the last row index MaximoTotal is passed. The final page adds
' footer messages, a fixed legend and an optional barcode, then resets the counters.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Imports ZXing
Imports ZXing.Datamatrix.Internal
Imports ZXing.Datamatrix
Imports System.Math
Partial Public Class Facturacion

    Private Sub NotadeEntrega_prt1(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        ' Far alignment makes the X passed to DrawString the right edge of the text, so labels and
        ' numeric columns drawn with it line up on their right side.
        Dim stftable As New StringFormat()
        Dim dfont As New Font("Arial", 8, FontStyle.Bold)
        ' Line heights are the configured font sizes plus padding; for example, option 47 = 9
        ' gives a header line step of 17, and option 48 = 10 gives a grid row step of 17.
        Dim TextHeigh As Integer = Plt_Opciones(47) + 8
        Dim ALTURAGRID As Integer = Plt_Opciones(48) + 7
        Dim AjusteTitulosFacturas As Integer = Plt_Opciones(53) + 7
        ' Used with rectangles so long text such as the address and footer messages wraps inside a
        ' box instead of running on one line.
        Dim AjusteDescripcion1 As New StringFormat(StringFormatFlags.NoClip)
        AjusteDescripcion1.Alignment = StringAlignment.Near
        stftable.Alignment = StringAlignment.Far
        ' The top margin is option 17 counted in steps of 20, so option 17 = 2 starts drawing at Y
        ' = 40.
        Cory = Plt_Opciones(17) * 20
        CorX = ev.MarginBounds.Left - 70
        If Plt_Opciones(58) = 1 Then ev.Graphics.DrawRectangle(Pens.Black, 5, 5, ev.MarginBounds.Width + 180, ev.MarginBounds.Bottom + 50)
        If Plt_Opciones(3) = 1 Then
            ' TituloReportes draws the report heading and returns the Y where the next content may
            ' start.
            Cory = TituloReportes(ev, Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Page1, Val(Plt_Opciones(44)))
        End If
        ' Remembers the top of the header block so the optional frame drawn after the customer
        ' data can span from here down to the current Cory.
        Dim TituloSuperiorY As Integer = Cory + 2
        Cory += TextHeigh + 5

        If Plt_Opciones(8) = 1 Then
            ' Option 23 is the right edge for these header lines, because stftable right-aligns
            ' them against it.
            ev.Graphics.DrawString("Orden de Entrega # " & NNotadeEntrega, New Font("Arial", 12, FontStyle.Bold), Brushes.Black, Plt_Opciones(23), Cory, stftable)
        End If
        Cory += TextHeigh + 5
        ev.Graphics.DrawString("Fecha Emisión: " & FechaEmite1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(23), Cory, stftable)

        Cory += TextHeigh + 5
        Dim dfont1 As Font
        ' A credit sale also prints its due date; a cash sale prints only the condition.
        If Cond_pago1 Then
            ev.Graphics.DrawString("Condición de Pago: CREDITO,   Vence: " & FechaVence1.ToString, dfont, Brushes.Black, Plt_Opciones(23), Cory, stftable)
        Else
            ev.Graphics.DrawString("Condición de Pago: CONTADO", dfont, Brushes.Black, Plt_Opciones(23), Cory, stftable)
        End If
        Cory += TextHeigh

        dfont1 = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ' Each label is right-aligned ending at option 22 + 80, and its value is left-aligned from
        ' option 22 + 85, leaving a fixed 5-unit gap between them.
        ev.Graphics.DrawString(ClienteSTR.ToString, dfont1, Brushes.Black, Plt_Opciones(22) + 80, Cory, stftable)
        dfont1.Dispose()
        dfont1 = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)
        ev.Graphics.DrawString(Clinti1.ToString, dfont1, Brushes.Black, Plt_Opciones(22) + 85, Cory)

        Cory += TextHeigh
        dfont1.Dispose()
        dfont1 = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ev.Graphics.DrawString(IDpais.ToString & ":", dfont1, Brushes.Black, Plt_Opciones(22) + 80, Cory, stftable)
        dfont1.Dispose()
        dfont1 = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)
        ev.Graphics.DrawString(Cii1.ToString, dfont1, Brushes.Black, Plt_Opciones(22) + 85, Cory)

        ' incX is the label position for the next field on this line. It moves to 560 only when a
        ' phone was drawn, so the seller otherwise takes the phone's slot at 280.
        Dim incX As Integer = 280

        ' In VB a string compared with Nothing is compared as an empty string, so this test means
        ' "phone is not empty".
        If Tili1.ToString <> Nothing Then
            dfont1.Dispose()
            dfont1 = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
            ev.Graphics.DrawString("Telefono:", dfont1, Brushes.Black, Plt_Opciones(22) + incX, Cory, stftable)
            dfont1.Dispose()
            dfont1 = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)
            ev.Graphics.DrawString(Strings.Left(Tili1.ToString, 30), dfont1, Brushes.Black, Plt_Opciones(22) + (incX + 5), Cory)
            incX = 560
        End If
        ' And evaluates both sides, so vendedor1.ToString runs even when option 5 turns the seller
        ' off.
        If vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
            dfont1.Dispose()
            dfont1 = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
            ev.Graphics.DrawString("Vendedor:", dfont1, Brushes.Black, Plt_Opciones(22) + incX, Cory, stftable)
            dfont1.Dispose()
            dfont1 = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)
            ev.Graphics.DrawString(Strings.Left(vendedor1.ToString, 25), dfont1, Brushes.Black, Plt_Opciones(22) + (incX + 5), Cory)
        End If

        Cory += TextHeigh
        dfont1.Dispose()
        dfont1 = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ev.Graphics.DrawString("Dirección:", dfont1, Brushes.Black, Plt_Opciones(22) + 80, Cory, stftable)
        dfont1.Dispose()
        dfont1 = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)
        ' The address box runs from the value column to 5 units before the right edge at option
        ' 23, and is two font sizes tall so a long address wraps onto a second line.
        Dim rectF1 As New Rectangle(Plt_Opciones(22) + 85, Cory, Val(Plt_Opciones(23)) - Val((Plt_Opciones(22) + 90)), Val(Plt_Opciones(47)) * 2)
        ev.Graphics.DrawString(Diri1.ToString, New Font("Arial", Plt_Opciones(47)), Brushes.Black, rectF1, AjusteDescripcion1)
        ' Only the font size is added here, not a full line, so the next step's line advance
        ' supplies the rest of the spacing below the address.
        Cory += Val(Plt_Opciones(47))

        ' Bultos records whether option 6 already advanced to a new line. The transport block uses
        ' it to avoid adding a second advance.
        Dim Bultos As Boolean = False
        incX = 80
        If Plt_Opciones(6) = 1 Then
            Cory += TextHeigh
            Bultos = True
            ' Packages print only when a value exists and EtipoDoc is 0; when they print, incX
            ' moves to 230 so transport sits to their right on the same line.
            If CajasBulticos1.ToString <> "" And EtipoDoc = 0 Then
                dfont1.Dispose()
                dfont1 = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
                ev.Graphics.DrawString("Bultos:", dfont1, Brushes.Black, Plt_Opciones(22) + incX, Cory, stftable)
                dfont1.Dispose()
                dfont1 = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)
                ev.Graphics.DrawString(CajasBulticos1.ToString, dfont1, Brushes.Black, Plt_Opciones(22) + (incX + 5), Cory)
                incX = 230
            End If
        End If
        If Plt_Opciones(7) = 1 Then
            ' Without the packages line, transport still needs its own row, so a fixed 20 is added
            ' instead of TextHeigh.
            If Bultos = False Then Cory += 20
            If Transportes1.ToString <> Nothing Then
                dfont1.Dispose()
                dfont1 = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
                ev.Graphics.DrawString("Transporte: ", dfont1, Brushes.Black, Plt_Opciones(22) + incX, Cory, stftable)
                dfont1.Dispose()
                dfont1 = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)
                ev.Graphics.DrawString(Strings.Left(Transportes1.ToString, 50), dfont1, Brushes.Black, Plt_Opciones(22) + (incX + 5), Cory)
            End If
        End If

        Cory += TextHeigh
        If Plt_Opciones(58) = 1 Then ev.Graphics.DrawRectangle(Pens.Black, CorX - 2, TituloSuperiorY, ev.MarginBounds.Width + 145, Cory - TituloSuperiorY)
        ' Option 18 sets how many blank header-height lines separate the customer block from the
        ' item grid.
        Cory += TextHeigh * Plt_Opciones(18)
        dfont1.Dispose()
        dfont1 = New Font("Arial", Plt_Opciones(48), FontStyle.Bold)

        ' Any value of option 69 other than 0 suppresses the column headings, and the rows then
        ' start directly at Cory.
        If Plt_Opciones(69) = 0 Then
            If Plt_Opciones(26) = 1 Then
                ev.Graphics.DrawString("Cantidad", dfont1, Brushes.Black, Plt_Opciones(33), Cory, stftable)
            End If
            If Plt_Opciones(27) = 1 Then
                ev.Graphics.DrawString("Código", dfont1, Brushes.Black, Plt_Opciones(34), Cory)
            End If
            ev.Graphics.DrawString("Descripción", dfont1, Brushes.Black, Plt_Opciones(35), Cory)
            If Plt_Opciones(29) = 1 Then
                ev.Graphics.DrawString(GarantiaCampo.ToString, dfont1, Brushes.Black, Plt_Opciones(36), Cory)
            End If
            ' The price heading, like the price values below, is skipped when MyCodeCountry is
            ' 862.
            If MyCodeCountry <> 862 Then
                If Plt_Opciones(30) = 1 Then
                    ev.Graphics.DrawString("Precio " & MonedaSe.ToString, dfont1, Brushes.Black, Plt_Opciones(37), Cory, stftable)
                End If
            End If
            If Plt_Opciones(50) = 1 Then
                ev.Graphics.DrawString("Descuento", dfont1, Brushes.Black, Plt_Opciones(51), Cory, stftable)
            End If
            If Plt_Opciones(32) = 1 Then
                ev.Graphics.DrawString(IVApais.ToString, dfont1, Brushes.Black, Plt_Opciones(39), Cory, stftable)
            End If
            Cory += ALTURAGRID
        End If
        ' ItemsActuales counts printed lines on this page and ItemsImpresos is the grid row index
        ' kept across pages. The loop stops when the page budget is reached or after row index
        ' MaximoTotal has been printed.
        Do Until ItemsActuales >= MaxItems
            If ItemsImpresos > MaximoTotal Then Exit Do
            dfont1.Dispose()
            dfont1 = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
            ' CDbl of column 0 (quantity) gates the quantity, price, discount and tax cells. Rows
            ' with zero or negative quantity print only code, description and warranty.
            If CDbl(Objtt.Item(0, ItemsImpresos).Value) > 0 Then
                If Plt_Opciones(26) = 1 Then
                    Dim kmindicador As String = ""

                    ' With option 49 on, the text from column 6 is appended to the quantity, or
                    ' the text from column 22 when column 23 is greater than 1.
                    If Plt_Opciones(49) = 1 Then
                        kmindicador = "  " & Objtt.Item(6, ItemsImpresos).Value
                        If Val(Objtt.Item(23, ItemsImpresos).Value) > 1 Then
                            kmindicador = "  " & Objtt.Item(22, ItemsImpresos).Value
                        End If
                    End If

                    ev.Graphics.DrawString(Objtt.Item(0, ItemsImpresos).Value & kmindicador, dfont1, Brushes.Black, Plt_Opciones(33), Cory, stftable)
                End If
            End If
            If Plt_Opciones(27) = 1 Then
                ev.Graphics.DrawString(Strings.Left(Objtt.Item(1, ItemsImpresos).Value, 15), dfont1, Brushes.Black, Plt_Opciones(34), Cory)
            End If
            Dim Mremoto As String = ""
            If Plt_Opciones(10) = 1 Then
                If CStr(Objtt.Item(18, ItemsImpresos).Value) <> "" And CStr(Objtt.Item(19, ItemsImpresos).Value) <> "" Then Mremoto = "Lote # " & Objtt.Item(18, ItemsImpresos).Value & "-" & Objtt.Item(19, ItemsImpresos).Value
            End If
            Dim Descripcion1 As String = ""
            ' Unless Ltrue is set or LdemoX is 2, each description is prefixed with a demo marker,
            ' which also counts toward the length split below.
            If Not Ltrue And LdemoX <> 2 Then Descripcion1 = "VERSIÓN DEMOSTRATIVA "
            Dim Descripcion As String = Descripcion1 & Objtt.Item(2, ItemsImpresos).Value
            ' The replacements keep the string length unchanged, so cutting at option 42
            ' characters still lines up with the Mid continuation drawn later from the unreplaced
            ' Descripcion.
            ev.Graphics.DrawString(Strings.Left(Descripcion.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42)), dfont1, Brushes.Black, Plt_Opciones(35), Cory)

            If Plt_Opciones(29) = 1 Then
                ev.Graphics.DrawString(Objtt.Item(7, ItemsImpresos).Value, dfont1, Brushes.Black, Plt_Opciones(36), Cory)
            End If
            If CDbl(Objtt.Item(0, ItemsImpresos).Value) > 0 Then
                Dim PrecioCant As Double = Objtt.Item(3, ItemsImpresos).Value
                Dim PrecioCant1 As Double = PrecioCant
                Dim PrecioTot As Double = Objtt.Item(4, ItemsImpresos).Value
                If MyCodeCountry <> 862 Then
                    If Plt_Opciones(30) = 1 Then
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, PrecioCant, MonedaSe.ToString), DecTot, 1), dfont1, Brushes.Black, Plt_Opciones(37), Cory, stftable)
                    End If
                End If
                If IsNumeric(Objtt.Item(16, ItemsImpresos).Value) Then
                    If Plt_Opciones(50) = 1 And CDbl(Objtt.Item(16, ItemsImpresos).Value) > 0 Then
                        Dim nDescuento2 As Double = Objtt.Item(16, ItemsImpresos).Value
                        ' For example, with price 100, discount 15 and DecTot 2, KTot is 15 and
                        ' the discounted unit price is 85; with quantity 3, PrecioTot becomes 255.
                        ' Each step goes through My_Formati with DecTot decimals.
                        Dim KTot As Double = My_Formati(PrecioCant * nDescuento2 / 100, DecTot, 0)
                        PrecioCant1 = My_Formati(PrecioCant - KTot, DecTot, 0)
                        Dim descuentoStr As String = My_Formati(Objtt.Item(16, ItemsImpresos).Value, DecTot, 1) & "%   " & My_Formati(LTmonedaCH(LocalVmoneda1, PrecioCant1, MonedaSe.ToString), DecTot, 1)
                        PrecioTot = My_Formati(PrecioCant1 * CDbl(Objtt.Item(0, ItemsImpresos).Value), DecTot, 0)
                        dfont1.Dispose()
                        ' The discount cell uses half the grid font size plus 2 (10 gives 7). This
                        ' smaller font stays in dfont1 for the rest of the row until the next
                        ' iteration recreates it.
                        dfont1 = New Font("Arial", CInt(Val(Plt_Opciones(48)) / 2) + 2, FontStyle.Regular)
                        ev.Graphics.DrawString(descuentoStr, dfont1, Brushes.Black, Plt_Opciones(51), Cory, stftable)
                    End If
                End If
            End If
            If Plt_Opciones(32) = 1 Then
                If CDbl(Objtt.Item(0, ItemsImpresos).Value) > 0 Then
                    Dim imponible As Double = DevTaxNowValorDbl(Objtt.Item(5, ItemsImpresos).Value)
                    Dim impuesto As String = "(E)"
                    ' When DevTaxNowValorDbl returns zero or less for column 5, the tax cell
                    ' prints "(E)" instead of an amount.
                    If imponible > 0 Then impuesto = My_Formati(imponible, DecTot, 0)
                    ev.Graphics.DrawString(impuesto, dfont1, Brushes.Black, Plt_Opciones(39), Cory, stftable)
                End If
            End If

            ' A description longer than option 42 gets a second line with the next option-42
            ' characters, which uses one more row of the page budget. For example, with option 42
            ' = 40, a 70-character text prints characters 1–40 and then 41–70.
            If Descripcion.Length > Plt_Opciones(42) Then
                ItemsActuales += 1
                Cory += ALTURAGRID
                ev.Graphics.DrawString(Mid(Descripcion, Plt_Opciones(42) + 1, Plt_Opciones(42)), dfont1, Brushes.Black, Plt_Opciones(35), Cory)
            End If
            If Mremoto <> "" Then
                Cory += ALTURAGRID
                ev.Graphics.DrawString(Strings.Left(Mremoto, 90), dfont1, Brushes.Black, Plt_Opciones(35), Cory)
                ItemsActuales += 1
            End If
            ' Serial numbers print under the item only when both Serfact and PREPARAsERIAL are
            ' False. The "#" separators become spaces, and the text splits at 90 characters over
            ' at most two lines.
            If Serfact = False And PREPARAsERIAL = False Then
                If Trim(Objtt.Item(10, ItemsImpresos).Value) <> Nothing Then
                    Cory += ALTURAGRID
                    Dim Seriales As String = "S/N: " & Replace(Objtt.Item(10, ItemsImpresos).Value, "#", "  ")
                    ev.Graphics.DrawString(Strings.Left(Seriales, 90), dfont1, Brushes.Black, Plt_Opciones(35), Cory)
                    ItemsActuales += 1
                    If Seriales.Length > 90 Then
                        Cory += ALTURAGRID
                        ev.Graphics.DrawString(Mid(Seriales, 91, 90), dfont1, Brushes.Black, Plt_Opciones(35), Cory)
                        ItemsActuales += 1
                    End If
                End If
            End If
            ' ItemsImpresos advances once per grid row, while ItemsActuales has already been
            ' incremented for each extra line drawn above. Long rows therefore use up more of the
            ' per-page budget.
            ItemsImpresos += 1
            ItemsActuales += 1
            Cory += ALTURAGRID
        Loop
        ' Because it sits outside the last-page branch, the coupon text is drawn after the rows on
        ' every page.
        If CuponDesco.ToString <> "" Then
            ev.Graphics.DrawString(Strings.Left(CuponDesco.ToString, 90), dfont1, Brushes.Black, Plt_Opciones(35), Cory) : Cory += ALTURAGRID
        End If

        If ItemsImpresos > MaximoTotal Then
            ' Skips the unused row slots so the footer lands at the same height regardless of how
            ' many rows were printed. For example, with MaxItems 20, ItemsActuales 12 and
            ' ALTURAGRID 17, this adds 136. Math.Max keeps extra lines that overshot the budget
            ' from moving the footer up.
            Cory += Math.Max(0, MaxItems - ItemsActuales) * ALTURAGRID
            TituloSuperiorY = Cory - 1
            dfont.Dispose()
            dfont = New Font("Arial", 8, FontStyle.Bold)
            If Plt_Opciones(4) = 1 Then
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, dfont, Brushes.Black, Plt_Opciones(24), Cory)
            End If
            ' Writing into Plt_Opciones changes the shared option for every later use, not only
            ' for this page.
            If MyCodeCountry = 862 Then
                Plt_Opciones(55) = 0
            End If

            If Plt_Opciones(55) = 1 Then
                Cory += TextHeigh
                Dim IVATotal1 As Integer = Math.Abs(30 * Plt_Opciones(53))
            End If
            If FisMsgDynamic.ToString <> Nothing Then
                Cory += TextHeigh
                dfont.Dispose()
                dfont = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(FisMsgDynamic.ToString, dfont, Brushes.Black, Plt_Opciones(24), Cory)
            End If
            If mensajeNuevo1.ToString <> Nothing Then
                Cory += TextHeigh
                dfont.Dispose()
                dfont = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(mensajeNuevo1.ToString, dfont, Brushes.Black, Plt_Opciones(24), Cory)
            End If
            If MensajeEnFacturayNotas.ToString <> Nothing Then
                Dim AlturaAjuste As Integer = TextHeigh
                Cory += TextHeigh
                ' Messages over 100 characters get a box two grid rows tall, and wrap within its
                ' 760-unit width; shorter ones get one header line.
                If MensajeEnFacturayNotas.ToString.Length > 100 Then AlturaAjuste = ALTURAGRID * 2
                Dim rectMensaje As New Rectangle(Plt_Opciones(24), Cory, 760, AlturaAjuste)
                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString.ToUpper, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, rectMensaje, AjusteDescripcion1)
                Cory += AlturaAjuste
            End If
            Cory += TextHeigh
            ' This legend is always printed on the final page, whatever the option switches say.
            ev.Graphics.DrawString("¡Sin Derecho a Credito Fiscal!", New Font("Arial", 10, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)

            If MensajeINAlldocs.ToString() <> Nothing Then
                Dim AlturaAjuste As Integer = TextHeigh
                Cory += TextHeigh
                If MensajeINAlldocs.ToString.Length > 100 Then AlturaAjuste = ALTURAGRID * 2
                Dim rectMensajeAll As New Rectangle(Plt_Opciones(24), Cory, 760, AlturaAjuste)
                ev.Graphics.DrawString(MensajeINAlldocs.ToString.ToUpper, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, rectMensajeAll, AjusteDescripcion1)
                Cory += AlturaAjuste
            End If

            If NdetallesExtras.ToString() <> Nothing Then
                Cory += TextHeigh
                dfont.Dispose()
                dfont = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString("Importante: " & NdetallesExtras.ToString, dfont, Brushes.Black, Plt_Opciones(24), Cory)
            End If
            If Plt_Opciones(16) = 1 Then
                Try
                    Cory += TextHeigh
                    Dim barSize16 As Int16 = 100
                    Dim barSize16x As Int16 = 50
                    ' The barcode is centred in the margin width plus 60. For example, a width of
                    ' 650 gives 355 − 50 = 305, which is then offset by CorX.
                    Dim mtkCode As Integer = (ev.MarginBounds.Width + 60) / 2 - (barSize16 / 2)
                    ' Any exception from building or drawing the barcode is swallowed, so the page
                    ' still finishes without it.
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + mtkCode, Cory, barSize16, barSize16x)
                Catch ex As Exception

                End Try
            End If
            ' Resetting the counters and coordinates lets the next print job start again from row
            ' 0 at the top.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 0
            ev.HasMorePages = False
        Else
            If Plt_Opciones(4) = 1 Then
                Cory += TextHeigh
                ev.Graphics.DrawString("Items Impresos " & ItemsImpresos & ", " & " Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
            End If
            ' Only the per-page line count and Y are reset here. ItemsImpresos is kept so the next
            ' PrintPage call resumes at the next grid row.
            ItemsActuales = 0
            Cory = 0
            ' HasMorePages = True makes the print document raise PrintPage again, which re-enters
            ' this method for the following page.
            ev.HasMorePages = True
        End If
        ' Only the two reused fonts are disposed here; the earlier in-loop Dispose calls free each
        ' replaced instance before a new one is assigned.
        dfont1.Dispose()
        dfont.Dispose()
    End Sub
End Class
